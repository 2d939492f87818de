<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form18
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Node1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pipeline Analysis")
        Dim Node2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Manual Analysis")
        Dim Node3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blast Tab")
        Dim Node4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sequence Tool Tab")
        Dim Node5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results Tab")
        Dim Node6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blast", New System.Windows.Forms.TreeNode() {Node3, Node4, Node5})
        Dim Node7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results Panel")
        Dim Node8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Possible Acceptors list")
        Dim Node9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Tab")
        Dim Node10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Similarity Plot Tab")
        Dim Node11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Annotation Editor Tab")
        Dim Node12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Options Panel", New System.Windows.Forms.TreeNode() {Node9, Node10, Node11})
        Dim Node13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results Window", New System.Windows.Forms.TreeNode() {Node7, Node8, Node12})
        Dim Node14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blast Based Intergroup Recombination Analysis", New System.Windows.Forms.TreeNode() {Node6, Node13})
        Dim Node15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Blast Based Genotyping Tool")
        Dim Node16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Similarity Plot Analysis")
        Dim Node17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sequence Editor")
        Dim Node18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sequence Clustering")
        Dim Node19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Query File")
        Dim Node20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Database File")
        Dim Node21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Evolutionary Groups File")
        Dim Node22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Annotation File")
        Dim Node23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Input Files", New System.Windows.Forms.TreeNode() {Node19, Node20, Node21, Node22})
        Dim Node24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results File")
        Dim Node25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Output Files", New System.Windows.Forms.TreeNode() {Node24})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form18))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1063, 636)
        Me.SplitContainer1.SplitterDistance = 423
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ForeColor = System.Drawing.Color.White
        Me.TreeView1.LineColor = System.Drawing.Color.Silver
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Node1.Name = "Node1"
        Node1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node1.Text = "Pipeline Analysis"
        Node2.Name = "Node4"
        Node2.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node2.Text = "Manual Analysis"
        Node3.Name = "Node2"
        Node3.Text = "Blast Tab"
        Node4.Name = "Node3"
        Node4.Text = "Sequence Tool Tab"
        Node5.Name = "Node4"
        Node5.Text = "Results Tab"
        Node6.Name = "Node3"
        Node6.Text = "Blast"
        Node7.Name = "Node5"
        Node7.Text = "Results Panel"
        Node8.Name = "Node6"
        Node8.Text = "Possible Acceptors list"
        Node9.Name = "Node0"
        Node9.Text = "General Tab"
        Node10.Name = "Node1"
        Node10.Text = "Similarity Plot Tab"
        Node11.Name = "Node2"
        Node11.Text = "Annotation Editor Tab"
        Node12.Name = "Node7"
        Node12.Text = "Options Panel"
        Node13.Name = "Node9"
        Node13.Text = "Results Window"
        Node14.Name = "Node5"
        Node14.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node14.Text = "Blast Based Intergroup Recombination Analysis"
        Node15.Name = "Node6"
        Node15.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node15.Text = "Blast Based Genotyping Tool"
        Node16.Name = "Node7"
        Node16.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node16.Text = "Similarity Plot Analysis"
        Node17.Name = "Node9"
        Node17.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node17.Text = "Sequence Editor"
        Node18.Name = "Node10"
        Node18.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node18.Text = "Sequence Clustering"
        Node19.Name = "Node1"
        Node19.Text = "Query File"
        Node20.Name = "Node3"
        Node20.Text = "Database File"
        Node21.Name = "Node4"
        Node21.Text = "Evolutionary Groups File"
        Node22.Name = "Node0"
        Node22.Text = "Annotation File"
        Node23.Name = "Node0"
        Node23.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Node23.Text = "Input Files"
        Node24.Name = "Node1"
        Node24.Text = "Results File"
        Node25.Name = "Node5"
        Node25.Text = "Output Files"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node1, Node2, Node14, Node15, Node16, Node17, Node18, Node23, Node25})
        Me.TreeView1.Size = New System.Drawing.Size(423, 636)
        Me.TreeView1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.Panel2.Controls.Add(Me.RichTextBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(636, 636)
        Me.Panel2.TabIndex = 1
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.White
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(636, 636)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = "T-RECS"
        '
        'Form18
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1063, 636)
        Me.Controls.Add(Me.SplitContainer1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form18"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
