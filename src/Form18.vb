Option Compare Text

''' <summary>
''' Help window. The topic tree is built in the designer, and this class maps each topic's display
''' text to a fixed description that it shows in the read-only pane.
''' </summary>
Public Class Form18

    ''' <summary>
    ''' This loop visits only the nine top-level nodes. TreeView1.Nodes does not enumerate child
    ''' nodes, so nested topics are never reached here.
    ''' </summary>
    Private Sub Form18_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        For Each nd As TreeNode In TreeView1.Nodes
            nd.Text = nd.Text
        Next

    End Sub

    ''' <summary>
    ''' AfterSelect is raised after the selection has changed, so SelectedNode is the node just
    ''' picked. Each topic has its own If block rather than an ElseIf chain, so every test runs on
    ''' each selection. All 25 node texts are distinct, so at most one block ever matches.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' A parent topic is expanded when it is selected, so its child topics show up without a
        ' separate click on the expander. A node that is already expanded is left alone. Nothing
        ' here ever collapses a node.
        If TreeView1.SelectedNode.IsExpanded = False Then
            ' Expand opens only the selected node, not its descendants, so a child that is itself
            ' a parent stays collapsed until it is selected as well. A leaf has no children to
            ' show, so calling Expand on it changes nothing visible. Expansion happens before the
            ' pane is updated, so any BeforeExpand or AfterExpand handlers on TreeView1 run before
            ' the description is written.
            TreeView1.SelectedNode.Expand()
        End If
        ' Topics are matched by their display text, not by Name, because the designer Names repeat
        ' across the tree (for example, "Node3" and "Node4" are each used more than once). If a
        ' node's Text is changed in the designer, its string must also be changed here. Otherwise
        ' selecting that node leaves the pane showing whatever was there before, which is the
        ' previous topic or the initial "T-RECS". The test is whole-string equality, so "Blast"
        ' does not match "Blast Tab".
        If TreeView1.SelectedNode.Text = "Pipeline Analysis" Then
            ' Inside a VB string literal, a doubled quote ("") produces one literal quote
            ' character. The button captions quoted in these descriptions rely on that.
            Dim description As String = "By clicking this option you will be able To perform an automated recombination analysis. You need to specify a Query file, a Database file and an Evolutionary Groups file (See Input Files section). As soon as you load these files you will also need to specify a directory of your choice where the output files will be exported. Then, the START button will be enabled and the analysis will begin When you click it. On the right side of this form you will be able to monitor the progress of the analysis." & vbNewLine & vbNewLine & _
            "The stages of the analysis are the following:" & vbNewLine & vbNewLine & _
            "• Searching for recombinations" & vbNewLine & _
            "On this first stage the software is performing a Blast Based Intergroup Recombination Analysis." & vbNewLine & vbNewLine & _
            "• Saving Results" & vbNewLine & _
            "When the first search for recombinations is finished the results will be saved on a plain text file to the directory that you have specified." & vbNewLine & vbNewLine & _
            "• Clustering Database Sequences" & vbNewLine & _
            "The sequences contained in the Database File are clustered by 99% identity" & vbNewLine & vbNewLine & _
            "• Searching for recombinations in clustered sequences" & vbNewLine & _
            "Another Blast Based Intergroup Recombination Analysis takes place using the clustered sequences as the Database File." & vbNewLine & vbNewLine & _
            "• Saving Results" & vbNewLine & _
            "The new results are saved in another plain text file" & vbNewLine & vbNewLine & _
            "When the analysis is done you will be able to view the rusults of the Blastbased Intergroup Recombination Analysis before and after clustering by clicking the ""Show results before clustering"" and ""Show reults after clustering"" buttons respectively." & vbNewLine & vbNewLine & _
            "You can then analyse the results as described on Blastbased Intergroup Recombination Analysis section."

            ' Every topic is rendered the same way: the node text, a blank line, then the
            ' description. vbNewLine is CR LF, so "Input Files" is shown as "Input Files", an
            ' empty line, and then the text. Assigning Text replaces the whole pane, so nothing
            ' from the previous topic is kept.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' Each If block declares its own local named description. A Dim inside an If block is
        ' scoped to that block, so the same name can be reused in every block without a conflict,
        ' and no text is carried from one block to the next.
        If TreeView1.SelectedNode.Text = "Manual Analysis" Then
            ' The analyses named here are the same ones that appear as top-level topics in the
            ' tree. The two tools mentioned at the end, Sequence Editor and Sequence Clustering,
            ' are also top-level topics.
            Dim description As String = "By clicking this option you will be able to perform manually any of the following types of analyses:" & vbNewLine & vbNewLine & "Blast Based Genotyping Tool" & vbNewLine & "Blast Based Intergroup Recombination Analysis" & vbNewLine & "Similarity Plot Analysis" & vbNewLine & vbNewLine & _
            "Manual analysis does also include the ""Sequence editor"" and the ""Sequence clustering"" tools."

            ' Both + and & concatenate here, because every operand is a String. + binds tighter
            ' than &, so the node text and the first vbNewLine are joined first and the rest is
            ' appended after. The result is the same as using & throughout, but a non-String
            ' operand added with + would no longer be treated as plain text joining.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' Option Compare Text applies to every test in this handler, not only the annotation one.
        ' So a node whose text differs only in letter case, such as "blast based intergroup
        ' recombination analysis", still selects this block. An extra space or a changed word
        ' stops the match.
        If TreeView1.SelectedNode.Text = "Blast Based Intergroup Recombination Analysis" Then
            ' The body contains no vbNewLine. The pane therefore shows the title, one empty line
            ' and a single paragraph, and any line wrapping of that paragraph is done by the
            ' RichTextBox, not by the string.
            Dim description As String = "This is the main recombination analysis that is performed by T-RECS. The software searches for possible recombination events throught the supplied Query sequence(s) using blast against the supplied Database sequence(s)."
            ' ReadOnly on a RichTextBox only stops the user from typing. Assigning Text from code
            ' still replaces the contents on every matching selection.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' The bullet character used in this and later descriptions is a non-ASCII character stored
        ' directly in the source. If the file is saved in an encoding that cannot hold it, every
        ' bullet heading in the help text changes with it.
        If TreeView1.SelectedNode.Text = "Blast" Then
            ' The three tabs listed here correspond to the three child nodes of "Blast" in the
            ' tree: Blast Tab, Sequence Tool Tab and Results Tab.
            Dim description As String = "This is the Blast window where you can change the parameters, the input files or load a results file. This window includes 3 Tabs: " & vbNewLine & vbNewLine & _
            "• Blast" & vbNewLine & vbNewLine & "• Sequence Tool" & vbNewLine & vbNewLine & "• Results"
            ' With this description the pane reads: "Blast", an empty line, the sentence ending "3
            ' Tabs: " with its trailing space, an empty line, "• Blast", an empty line, "•
            ' Sequence Tool", an empty line, "• Results". No newline follows the last bullet, so
            ' the pane ends on that line.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Blast Tab" Then
            ' Two kinds of break are mixed here. A single vbNewLine puts the next paragraph
            ' directly below, so the Window and Step explanations follow one another with no gap.
            ' vbNewLine & vbNewLine leaves an empty line, and that is used before each bullet
            ' heading such as "• Show Results Button". Keeping this pattern when editing keeps the
            ' layout consistent with the other topics.
            Dim description As String = "Here you can change the input files that you had previously loaded (in case you want to) and the parameters that will be used for the analysis." & vbNewLine & _
            "The two most important parameters you should always take into consideration are the ""Window"" and the ""Step"" parameters:" & vbNewLine & _
            "The window parameter represents the size of the fragments that each query sequence will be cut into. These fragments will be used as query sequences and will be blasted against the Database sequence(s). Ensure that you do not enter a window size larger than the size of the query sequence(s)." & vbNewLine & _
            "The step parameter indicates the step that will be used in order to split the query sequence(s) into fragments." & vbNewLine & vbNewLine & _
            "When you are ready to proceed click the Blast button (lower left corner) and the blast process will start. T-RECS will inform you about the progress of the analysis by showing the number of fragments that have already been blasted. However, this may increase the total time of the analysis. You have the option to disable/enable the viewing of the progress by unchecking/checking the ""Display Progress"" check box." & vbNewLine & _
            "You can cancel the process at any time by clicking the Cancel button." & vbNewLine & vbNewLine & _
            "Please note that the blast process may take a long time, according to your system performance and the size of the Query and Database files." & vbNewLine & vbNewLine & _
            "• Show Results Button" & vbNewLine & _
            "As soon as the blast process is completed, the Results Window will appear. If you accidentally close this window you can restore it by clicking the ""Show Results"" button." & vbNewLine & vbNewLine & _
            "• Load Results Button" & vbNewLine & _
            "If you have already performed a Blast Based Intergroup Recombination Analysis and you have saved your results, you can load the results file by clicking this button and specifying its location."
            ' Mentions of other windows and buttons in the description are plain text. Nothing in
            ' this handler turns them into links, so a reader must select the matching tree node
            ' to see that help.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' This text sends the reader to "the Input Files section". That reference only works while
        ' a node whose text equals "Input Files" exists and the block that tests for it below is
        ' kept.
        If TreeView1.SelectedNode.Text = "Sequence Tool Tab" Then
            ' The body has three paragraphs joined by double vbNewLine. So, beyond the empty line
            ' after the title, two more empty lines appear inside the text.
            Dim description As String = "On this tab you can view information about a sequence contained in a sequence file. You need to load a fasta sequence file by clicking the ""Load sequences file"" button and a file containing the IDs for each one of those sequences. For more information about the format of the files see the Input Files section." & vbNewLine & vbNewLine & _
            "After loading the required files you will be able to search for an ID by tiping its name in the ""ID to search"" text box and clicking the ""Search"" button. The sequence will appear on the top textbox. You can either view the whole sequence or specify a part of the sequence that will be shown. To specify a part of the sequence check the ""Show sequence from position:"" button and specify the starting and ending points of the part of the sequence that you want to view." & vbNewLine & vbNewLine & _
            "Additional sequence information is shown on the right side of this tab."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' The Results Tab text defers to the Output Files section. The column-by-column
        ' description lives in the "Results File" block near the end, so a change to the results
        ' format means updating both strings.
        If TreeView1.SelectedNode.Text = "Results Tab" Then
            Dim description As String = "On this tab you can view the Blast Based Intergroup Recombination Analysis results in text format (See the Output Files section for more information about the results file)." & vbNewLine & vbNewLine & _
            "As soon as the blast process is finished, this tab will be filled with the analysis results. You can save the results by clicking the ""Save"" button." & vbNewLine & vbNewLine & _
            "You can also search through the results for a keyword by defining a keyword and the column through which the keyword will be searched. To start the search click the ""Search"" button."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' The parts listed in this description are plain lines in one string. Selecting the list
        ' inside the pane does nothing; only the tree selection drives what is shown.
        If TreeView1.SelectedNode.Text = "Results Window" Then
            ' The three sections listed here correspond to the child nodes of "Results Window":
            ' Results Panel, Possible Acceptors list and Options Panel. The three tabs named for
            ' the Options Panel are that node's own children.
            Dim description As String = "This window appears after blast process is done. It consists of 3 sections: " & vbNewLine & vbNewLine & _
            "• Results Panel (Top panel)" & vbNewLine & vbNewLine & "• Possible Acceptors list (Lower left side)" & vbNewLine & vbNewLine & "• Options Panel (Bottom panel that contains 3 tabs: General, Similarity Plot, Annotation editor)" & vbNewLine & vbNewLine & _
            "Here you can view, edit and save the T-RECS results."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Results Panel" Then
            ' This is a single paragraph with no breaks. The display color, mouse tracking and
            ' right-click behaviour are described only in this string, so this is the text to
            ' update if those details are reworded.
            Dim description As String = "The selected possible acceptor's sequence is shown on the top of this panel whereas the blast results are visualised below this sequence. Above the query sequence, the major donor sequence will appear with pink color. Note that only the major donor's fragments which had the best blast hit will appear. By moving the mouse in the white area you can view the current location of the query sequence on the options panel. Additional information is shown on the options panel if you move the mouse over any displayed sequence. By right clicking on any of the visualised T-RECS results you can change their display color."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Possible Acceptors list" Then
            ' The third paragraph's literal begins with three quote characters. The first opens
            ' the literal and the following pair is an escaped quote, so the displayed line starts
            ' with a real quote mark before Filtering by group names.
            Dim description As String = "This list contains the accession numbers of every query sequence that was detected by T-RECS as a possible recombination event. Click any of the contained accession numbers to view the results." & vbNewLine & vbNewLine & _
            "If there are sequences in the query sequence file that you have loaded which have a unique evolutionary group name, they may also appear in the Possible Acceptors list. In this case, when you select one of those a red warning label will appear to indicate that this event could probably be a false positive event." & vbNewLine & vbNewLine & _
            """Filtering by group names"" check box will filter the Possible Acceptors list by a specified evolutionary group. If you check this box a list with all the available evolutionary groups (that are represented in the Possible Acceptors list) will appear. You will then be able to select one of them and the Possible Acceptors list will change so that only the accessions that correspond to this evolutionary group are shown. If you uncheck this box the Possible Acceptors list will be restored." & vbNewLine & vbNewLine & _
            "You can also search for a specific accession number through this list by typing it in the search box and clicking the ""Search"" button."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' Only a one-sentence body is shown for this topic. The detailed help for this panel is
        ' spread over the General Tab, Similarity Plot Tab and Annotation editor Tab blocks below,
        ' each matched separately.
        If TreeView1.SelectedNode.Text = "Options Panel" Then
            Dim description As String = "This panel offers a variety of options for viewing, editing and analysing the results."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "General Tab" Then
            ' Each of the four bullet headings is preceded by a double vbNewLine and followed by a
            ' single one. That leaves an empty line above each heading while keeping its
            ' explanation directly underneath it.
            Dim description As String = "On the top of this panel you will be able to view information of the sequence that you have the mouse pointer on the Results Panel." & vbNewLine & _
            "As you move the mouse pointer on the Results panel, the exact location of the query sequence will be displayed on the Query Position label. If the sequences are aligned and you have the mouse pointer over a possible donor sequence, the alignment position of the query wil be displayed on the Alignment Position label." & vbNewLine & vbNewLine & "• Smart Filtering by largest size" & vbNewLine & _
            "When this box is checked, the donor fragments (shown on the Results Panel) will be compared to each other. If there is a coverage among these fragments, only the one with the largest size will be shown on the results." & vbNewLine & vbNewLine & "• Export Image button" & vbNewLine & _
            "By clicking on this button you will be able to save the Results Panel as an image file. Annotation of the sequences will also be included on the image." & vbNewLine & vbNewLine & "• Save blast button" & vbNewLine & _
            "By clicking this button you will be able to save the T-RECS results in txt format." & vbNewLine & vbNewLine & "• Export Acceptors and Donors in fasta" & vbNewLine & _
            "With this option you can export a file for each possible acceptor contained in the list which will include: The possible acceptor sequence, the major donor sequence, each possible donor sequence and the sequence(s) from the same evolutionary group with the query sequence that were found as best blast hits after each possible donor."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' The "Note 1" and "Note 2" labels are ordinary lines, each followed by a single
        ' vbNewLine. They look like headings only because of the empty line before them.
        If TreeView1.SelectedNode.Text = "Similarity Plot Tab" Then
            ' The Note 2 paragraph and the closing sentence about the Help button are repeated
            ' word for word in the "Similarity Plot Analysis" block. A change to that wording must
            ' be made in both strings, or the two topics will disagree.
            Dim description As String = "Through this tab you are able to perform a similarity plot analysis of the displayed results. The sequences that will be used for the construction of the similarity plot are listed in the ""Sequences to be included"" list. When you click an event from the Possible Acceptors list, the ""Sequences to be included"" list is filled with the possible donors of this event. In addition, sequences that were found as the best blast hits of the same evolutionary group as the query for each possible recombination fragment, are also included. The query sequence is included for the construction of the similarity plot but it is not listed in that list." & vbNewLine & vbNewLine & _
            "You have the option to choose which of those sequences will be used for the construction of the similarity plot by simply checking or unchecking them. You can also add more sequences by clicking on the green cross button and entering the accession number of the desired sequence." & vbNewLine & vbNewLine & "Parameters:" & vbNewLine & vbNewLine & _
            "• Step" & vbNewLine & "The value of the step that will be used for the construction of the similarity plot" & vbNewLine & vbNewLine & "• Window" & vbNewLine & _
            "The value of the sliding window that will be used for the construction of the similarity plot" & vbNewLine & vbNewLine & "• Gap options" & vbNewLine & _
            "You can specify whether the score of a Gap to a Non-Gap point comparison will be considered as a match or a mismatch." & vbNewLine & vbNewLine & "• Ignore Gaps check box" & vbNewLine & _
            "When this box is checked, the Gap points will not be taken into account for the construction of the similarity plot." & vbNewLine & vbNewLine & _
            "• Run Similarity Plot" & vbNewLine & "By clicking this button the similarity plot construction process will begin." & vbNewLine & vbNewLine & _
            "Note 1" & vbNewLine & _
            "As soon as you click the Run Similarity Plot button, if your database file contains sequences of the same evolutionary group as the query that were not included in the ""Sequences to be included"" list, an option box will appear. On this box you will be informed about the number of those sequences and you will have the option to include as many of them as you like. You will also have the option to choose the similarity plot line color of the sequences that have the same evolutionary group with the query." & vbNewLine & vbNewLine & _
            "Note 2" & vbNewLine & _
            "You may be prompted to align the included sequences with muscle. This step is required for the proper construction of the similarity plot." & vbNewLine & vbNewLine & _
            "On the similarity plot that will appear click the ""Help"" button for more help on how to handle the similarity plot window."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' This string differs in case from the node text "Annotation Editor Tab". It still matches
        ' because Option Compare Text at the top of this file makes the = comparison
        ' case-insensitive. Removing that option would stop this topic from ever being shown.
        If TreeView1.SelectedNode.Text = "Annotation editor Tab" Then
            ' "Input Files/Annotation File" is plain text, and the slash means nothing to the
            ' code. It names the "Input Files" and "Annotation File" topics, whose blocks appear
            ' below, so renaming either node makes this pointer stale.
            Dim description As String = "On this tab you can create, load Or edit annotation which you can Then attach On a similarity plot (See Input Files/Annotation File For more information about the format Of the annotation)." & vbNewLine & vbNewLine & _
            "• Load button" & vbNewLine & "Click this button And specify an annotation file that you want To load." & vbNewLine & vbNewLine & _
            "• Clear button" & vbNewLine & "Click this button To clear the current annotation panel." & vbNewLine & vbNewLine & _
            "• Save button" & vbNewLine & "Click this button To save the current annotation panel In txt format." & vbNewLine & vbNewLine & _
            "• Annotate/Show Data button" & vbNewLine & "Click the Annotate button To visualise the annotation. Click the Show Data button To Return To the annotation panel. (This button Is visible only When you have clicked the Annotate Button)" & vbNewLine & vbNewLine & _
            "• Save image button" & vbNewLine & "Click this button To save an image Of the displayed annotation. (This button Is visible only When you have clicked the Annotate Button)" & vbNewLine & vbNewLine & _
            "• Search Next button" & vbNewLine & "Specify a keyword And a column through which this keyword will be searched And click this button To find the Next occurance Of the keyword." & vbNewLine & vbNewLine & _
            "• Show annotation On similarity plot button" & vbNewLine & "Before you click this button you should Select a similarity plot On which you want To pin the annotation image that you have created. You can specify the desired similarity plot from the drop list above this button." & vbNewLine & vbNewLine & _
            "• Only show query sequence On similarity plot check box" & vbNewLine & "Check this box If you want To exclude the possible donor sequence(s) from the annotation image that will be attached On the selected similarity plot."
            ' The heading comes from SelectedNode.Text, not from the literal in the If test. So
            ' the pane shows the tree's capitalisation rather than the lowercase spelling used in
            ' the comparison above.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' The path "Results Window --> Options Panel --> General Tab" in this text uses the same
        ' names as three topics in this handler. The saved file format it mentions is the one
        ' described in the "Evolutionary Groups File" block.
        If TreeView1.SelectedNode.Text = "Blast Based Genotyping Tool" Then
            ' The arrows are literal "-->" characters. Nothing parses them; they are shown exactly
            ' as typed.
            Dim description As String = "This tool provides the option to identify the possible evolutionary group of the query sequence(s) that you provide. The software uses a sliding window to break the provided Query sequence(s) into fragments and searches for the closest sequence for each fragment using blast against the provided Database sequence(s). When the process is finished T-RECS will visualise the results and will give you the option to save them as an evolutionary groups file." & vbNewLine & vbNewLine & _
            "The user interface of this tool is similar to the Blast Based Intergroup Recombination Analysis user interface (For more help on the user interface see Blast Based Intergroup Recombination Analysis section)." & vbNewLine & vbNewLine & _
            "The main user interface difference is that on the Results Window --> Options Panel --> General Tab, a Genotyping Results box is now visible. This box contains the genotyping results for the selected Query from the Query list. It shows the total coverage percentage for each genotyping group that is represented at least by one sequence in the blast results. You can save the genotyping results for all of the queries by clicking on the ""Save Genotyping Results"" button. The Genotyping Results will be saved as an evolutionary groups file."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Similarity Plot Analysis" Then
            ' The Annotation button paragraph points to the Annotation Editor Tab help by its
            ' path. Matching is by node text, so that topic stays reachable only while its node
            ' text still equals the string tested in that block, apart from letter case.
            Dim description As String = "This type of analysis gives you the option to construct similarity plots using sequences of a Query Sequences file that you provide. The user interface of this type of analysis provides a list where you can check/uncheck the accession numbers of the sequences that you want to include/exclude for the construction of the similarity plot." & vbNewLine & vbNewLine & _
            "• Search box" & vbNewLine & "In this box you can type an accession number which will be automatically searched through the list and will be highlighted if found." & vbNewLine & vbNewLine & _
            "• Select/Deselect All buttons" & vbNewLine & "Select or deselect all of the listed sequences by clicking on the corresponding button." & vbNewLine & vbNewLine & _
            "• OK button" & vbNewLine & "When you have selected the accession numbers of the sequences that you want to use for the construction of the similarity plot, click this button to lock your preference and enable the similarity plot parameters." & vbNewLine & vbNewLine & _
            "• Query list" & vbNewLine & "On this list you need to specify one of the included sequences to be used as the query sequence for the similarity plot." & vbNewLine & vbNewLine & _
            "• Step text box" & vbNewLine & "Enter a step value for the construction of the similarity plot." & vbNewLine & vbNewLine & _
            "• Window text box" & vbNewLine & "Enter a sliding window value for the construction of the similarity plot." & vbNewLine & vbNewLine & _
            "• Annotation button" & vbNewLine & "This button will be enabled after the construction of the similarity plot. Its function is to provide an annotation form for the similarity plot (For more information about the user interface of this annotation form see Blast Based Intergroup Recombination Analysis --> Results Window --> Options Panel --> Annotation Editor Tab section)." & vbNewLine & vbNewLine & _
            "• Ignore Gaps check box" & vbNewLine & "When this box is checked, the Gap points will not be taken into account for the construction of the similarity plot." & vbNewLine & vbNewLine & _
            "• Create Similarity Plot button" & vbNewLine & "By clicking this button the similarity plot construction process will begin." & vbNewLine & vbNewLine & _
            "Note 2" & vbNewLine & _
            "You may be prompted to align the included sequences with muscle. This step is required for the proper construction of the similarity plot." & vbNewLine & vbNewLine & _
            "On the similarity plot that will appear click the ""Help"" button for more help on how to handle the similarity plot window."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Sequence Editor" Then
            ' The before and after samples follow the rule stated in the text. The three sequence
            ' lines are joined, and every character other than A, T, G or C is dropped.
            ' "ACTAG----TACGWNWCAT" becomes "ACTAGTACGCAT", "CATCGTGTNN-N" becomes "CATCGTGT", and
            ' the third line is kept whole. Joined together, these give the single line shown
            ' after editing.
            Dim description As String = "This tool will help you to edit the fasta sequence(s) input file(s) so that they are compatible to run with T-RECS. The function of this tool is to trim any new line characters of the provided sequences so that they appear in one line. In addition you will have the option to remove invalid characters from the sequences." & vbNewLine & vbNewLine & _
            "First, you need to click on the ""Sequence Editor"" button. On the box that will appear you need to load the fasta file that you want to edit by clicking the ""Open file"" button. Once you do that, you have the option to enable/disable the invalid character filtering by checking/unchecking the corresponding check box. If this check box is checked, any sequence character other than A, T, G or C will be removed from the sequence. Note that in order for T-RECS to work properly, invalid sequence characters should be removed." & vbNewLine & vbNewLine & _
            "Example: Sequence before editing" & vbNewLine & vbNewLine & _
            ">ACCESSION_NUMBER" & vbNewLine & _
            "ACTAG----TACGWNWCAT" & vbNewLine & _
            "CATCGTGTNN-N" & vbNewLine & _
            "CATCGATCAGTGTCGATCGTAGGT" & vbNewLine & vbNewLine & _
            "Example: Sequence after editing" & vbNewLine & vbNewLine & _
            ">ACCESSION_NUMBER" & vbNewLine & _
            "ACTAGTACGCATCATCGTGTCATCGATCAGTGTCGATCGTAGGT"

            ' Counting the sample traced in the comment above: the first line keeps 12 of its 19
            ' characters, the second keeps 8 of 12, and the third keeps all 24. That gives the
            ' 44-character line shown after editing, so a change to any sample line also changes
            ' the expected result line.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Sequence Clustering" Then
            ' Per this text, the Centroids header counts clusters against loaded sequences. For
            ' example, 10 loaded sequences forming 3 clusters would read (3/10). The Export
            ' Annotation file option writes the same Evolutionary Groups format described further
            ' down, with cluster numbers as the groups.
            Dim description As String = "Through this tool you can cluster sequences contained into a fasta file based on a identity cutoff. First you have to load the fasta file. You can do this by loading the file through the ""Query File"" button on the main menu. In order to get extended information for the clusters that will be created you may also load an Evolutionary Groups file through the corresponding button on the main menu. Once you load the files, click on the ""Sequence Clustering"" button and on the panel that will appear define an Identity Threshold for the creation of the clusters. Then you can start the clustering process by pressing the start button." & vbNewLine & vbNewLine & _
            "Clustering Results Window" & vbNewLine & vbNewLine & _
            "When the clustering process is completed, a new window will appear containing the clustering results. It consists of 3 sections: Centroids (x/y), Cluster members and Cluster Information." & vbNewLine & vbNewLine & _
            "• Centroids (x/y)" & vbNewLine & "This section contains the centroid of each cluster. Inside the parenthesis, x stands for the number of centroids and y stands for the total number of the sequences that were loaded." & vbNewLine & vbNewLine & _
            "• Cluster members" & vbNewLine & "When you select a centroid from the Centroids section, the Cluster members section will list all of the members of the cluster that is represented by the selected centroid." & vbNewLine & vbNewLine & _
            "• Cluster Information" & vbNewLine & "This section includes various information for the selected cluster: Cluster number, Cluster size, Centroid size and a graph where the similarity of each cluster member with the centroid is illustrated." & vbNewLine & vbNewLine & _
            "On the bottom of this window more options are included:" & vbNewLine & vbNewLine & _
            "• Export Centroids Fasta button" & vbNewLine & "By clicking this button you will be able to save the sequences of each cluster in single fasta format files. You only need to specify the output directory." & vbNewLine & vbNewLine & _
            "• Export Annotation file button" & vbNewLine & "By clicking this button you will be able to create a new Evolutionary Groups file using as an evolutionary group the number of the cluster that each sequence is contained." & vbNewLine & vbNewLine & _
            "• Use Centroids as Query file check box" & vbNewLine & "If you check this box the Centroid sequences will be automatically loaded as a query file on the main menu." & vbNewLine & vbNewLine & _
            "• Use Centroids as Database file check box" & vbNewLine & "If you check this box the Centroid sequences will be automatically loaded as a Database file on the main menu." & vbNewLine & vbNewLine & _
            "• OK button" & vbNewLine & "Click this button to close the Clustering Results window."
            ' The empty line before End If has no effect. The pane text is complete once this
            ' assignment runs.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description

        End If
        ' This parent topic carries only a one-line introduction. The format details are in its
        ' four child topics.
        If TreeView1.SelectedNode.Text = "Input Files" Then
            Dim description As String = "On this section the format of the input files will be described."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Query File" Then
            ' The sample IDs 1234, 5678 and 9012345_Group1 are reused in the Database File,
            ' Evolutionary Groups File and Annotation File examples. Those examples only line up
            ' with each other while the IDs stay the same.
            Dim description As String = "The Query File should contain the sequences that you want to scan for recombination. You may include more than one sequence in this file." & vbNewLine & vbNewLine & _
            "Each sequence should not contain any other characters than A, T, G, C. In addition, each sequence should be in one line. You can apply these changes through the Sequence Editor tool which is provided by T-RECS." & vbNewLine & vbNewLine & _
            "Query Sequence File example:" & vbNewLine & vbNewLine & _
            ">1234" & vbNewLine & _
            "CATCGAAACCGCATCCAAGT" & vbNewLine & _
            ">5678" & vbNewLine & _
            "ACGATCGATCGCGTACACGT" & vbNewLine & _
            ">9012345_Group1" & vbNewLine & _
            "ACAAGCTCGGGATCGACTTA"
            ' The sample follows the rules stated in the text. Each header line is followed by
            ' exactly one 20-character line made only of A, T, G and C, so it shows no
            ' line-wrapped sequences and no other letters.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Database File" Then
            ' This example is the same as the Query File example, with the same IDs and sequences.
            Dim description As String = "Each of the sequences contained in this file will be compared to each of the sequence contained in the Query File during the recombination searching process. You may include more than one sequence in this file." & vbNewLine & vbNewLine & _
            "Each sequence should not contain any other characters than A, T, G, C. In addition, each sequence should be in one line. You can apply these changes through the Sequence Editor tool which is provided by T-RECS." & vbNewLine & vbNewLine & _
             "Database Sequence File example:" & vbNewLine & vbNewLine & _
            ">1234" & vbNewLine & _
            "CATCGAAACCGCATCCAAGT" & vbNewLine & _
            ">5678" & vbNewLine & _
            "ACGATCGATCGCGTACACGT" & vbNewLine & _
            ">9012345_Group1" & vbNewLine & _
            "ACAAGCTCGGGATCGACTTA"
            ' Only the first paragraph differs from the Query File topic. The rules paragraph and
            ' the sample are repeated verbatim, so a change to the sequence rules needs to be made
            ' in both blocks.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Evolutionary Groups File" Then
            ' Each example line is built with vbTab, so the displayed sample really has a TAB
            ' between the ID and the group, as the stated format requires. Using a space here
            ' would contradict the "no space characters" rule shown just above.
            Dim description As String = "This file should be a plain text file containing the sequence ID and the evolutionary group of each sequence that takes place in the analysis:" & vbNewLine & vbNewLine & _
            "For the Blast Based Intergroup Recombination Analysis you need to add the sequence IDs and the evolutionary groups for the Query AND the Database sequences." & vbNewLine & vbNewLine & _
            "For the Blast Based Genotyping you need to add the sequence IDs and the evolutionary groups only for the Database sequences." & vbNewLine & vbNewLine & _
            "Format:" & vbNewLine & vbNewLine & _
            "Each line should contain the sequence ID, then a TAB and then the corresponding evolutionary group. The sequence ID should be exactly as it is in the Query or Database file (without the > character)." & vbNewLine & vbNewLine & _
            "IMPORTANT: No space characters should be used." & vbNewLine & vbNewLine & _
            "Evolutionary Groups File example:" & vbNewLine & vbNewLine & _
            "1234" & vbTab & "Group_1" & vbNewLine & _
            "5678" & vbTab & "Group_2" & vbNewLine & _
            "9012345_Group1" & vbTab & "Group_1"
            ' The IDs in this sample appear without the ">" that starts each header in the Query
            ' File sample, as the text requires. For example, ">1234" there becomes "1234" here,
            ' followed by a tab and the group.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Annotation File" Then
            ' Each example row has six fields separated by vbTab, in the order the columns are
            ' listed: sequence ID, motif name, start, end, comment and reference sequence. For
            ' example, the first row annotates positions 1 to 10 of sequence 1234, using 1234
            ' itself as the reference.
            Dim description As String = "This file can be loaded in the Annotation Editor tab on the results window." & vbNewLine & vbNewLine & _
            "Annotation FIle Format:" & vbNewLine & vbNewLine & _
            "The file should be in plain text format containing 6 columns seperated by a TAB character. The 6 columns are described below:" & vbNewLine & vbNewLine & _
            "• Sequence ID" & vbNewLine & _
            "The ID of the sequence on which the annotation will be drawn. The sequence ID should be exactly as it is in the Query or Database file (without the > character)." & vbNewLine & vbNewLine & _
            "• Motif Name" & vbNewLine & _
            "The name of the annotation." & vbNewLine & vbNewLine & _
            "• Motif Start" & vbNewLine & _
            "The starting point of the annotation" & vbNewLine & vbNewLine & _
            "• Motif End" & vbNewLine & _
            "The ending point of the annotation" & vbNewLine & vbNewLine & _
            "• Comments" & vbNewLine & _
            "Text that will be displayed on the annotation" & vbNewLine & vbNewLine & _
            "• Sequence to use as reference point" & vbNewLine & _
            "The ID of the sequence that will be used as a reference point to calculate the starting and ending position of the annotation that will be created. The sequence ID should be exactly as it is in the Query or Database file (without the > character)." & vbNewLine & vbNewLine & _
            "Annotation File example:" & vbNewLine & vbNewLine & _
            "1234" & vbTab & "A1" & vbTab & "1" & vbTab & "10" & vbTab & "Region_1" & vbTab & "1234" & vbNewLine & _
            "5678" & vbTab & "A2" & vbTab & "11" & vbTab & "19" & vbTab & "Region_2" & vbTab & "5678" & vbNewLine & vbNewLine & _
            "This file can be created either on a text editor or through the Annotation Editor tab on the results window."
            ' A double vbNewLine after the second sample row leaves an empty line. That sets the
            ' rows apart from the closing note about creating the file in an editor or in the
            ' Annotation Editor tab.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        ' Like "Input Files", this parent topic shows only a short introduction. The format
        ' details are in its child topic, "Results File".
        If TreeView1.SelectedNode.Text = "Output Files" Then
            Dim description As String = "On this section the format of the output files will be described."
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
        If TreeView1.SelectedNode.Text = "Results File" Then
            ' The header described here has 14 columns, from Q-ORGANISM to PPOS. It is followed by
            ' 12 more columns that repeat everything from S-ORGANISM onward for the best
            ' same-group hit, making 26 columns in all. The section tags are written in angle
            ' brackets inside a plain string. The pane's Text is set directly rather than as RTF,
            ' so the tags are displayed as they are written.
            Dim description As String = "This is the T-RECS Blast Based Intergroup Recombination Analysis results file. It consists of 4 sections: The header, the <WARNINGS>, the <WINDOW_STEP> and the <MAJOR_DONORS>." & vbNewLine & vbNewLine & _
            "• Header section" & vbNewLine & _
            "This section contains the header for each column of the blast results. The headers and their meanings are:" & vbNewLine & vbNewLine & _
            "Q-ORGANISM: Query evolutionary group" & vbNewLine & _
            "Q-ACCESSION: Query sequence ID" & vbNewLine & _
            "S-ORGANISM: Subject evolutionary group" & vbNewLine & _
            "S-ACCESSION: Subject sequence ID" & vbNewLine & _
            "E-VALUE: Expect value" & vbNewLine & _
            "Q-START: Start of alignment in query" & vbNewLine & _
            "Q-END: End of alignment in query" & vbNewLine & _
            "S-START: Start of alignment in subject" & vbNewLine & _
            "S-END: End of alignment in subject" & vbNewLine & _
            "BITSCORE: Bit score" & vbNewLine & _
            "Q-LENGTH: Query sequence length" & vbNewLine & _
            "S-LENGTH: Subject sequence length" & vbNewLine & _
            "PIDENT: Percentage of identical matches" & vbNewLine & _
            "PPOS: Percentage of positive-scoring matches" & vbNewLine & vbNewLine & _
            "There are 12 more columns with the headers: S-ORGANISM, S-ACCESSION, E-VALUE, Q-START, Q-END, S-START, S-END, BITSCORE, Q-LENGTH, S-LENGTH, PIDENT and PPOS at the end of the Header section. These headers stand for the blast results for the best blast hit where the Query and the Subject have the same evolutionary group." & vbNewLine & vbNewLine & _
            "• <WARNINGS> section" & vbNewLine & _
            "This section is visible only when warnings for possible false positive results are present. It lists the sequence IDs for each false positive warning." & vbNewLine & vbNewLine & _
            "• <WINDOW_STEP> section" & vbNewLine & _
            "This section states the window and the step values that were used for this analysis." & vbNewLine & vbNewLine & _
            "• <MAJOR_DONORS> section" & vbNewLine & _
            "This section contains the major donor for each possible recombination event. Each line contains the Query sequence ID and the corresponding Major Donor sequence ID. It also contains the positions on which the Major Donor is the best blast hit on the blast results."
            ' This is the last block in the handler. A new topic needs its own If block, and it
            ' can go anywhere in the sequence, because each block is tested on its own. If two
            ' blocks ever test the same text, both run and the later assignment is the one left
            ' visible.
            Me.RichTextBox1.Text = TreeView1.SelectedNode.Text + vbNewLine & vbNewLine & description
        End If
    End Sub
End Class
