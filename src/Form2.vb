' Declares the state of a Windows form: public hashtables and a list that other code can read or
' fill, private flags and counters, compiled regular expressions for parsing text lines, and
' sizing fields. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container before the base form.
Imports System.Text.RegularExpressions

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public colorhash As New Hashtable
    Public genbankexp_hash As New Hashtable
    Public hash As New Hashtable
    Public muscled As New Hashtable
    Public muscleseqhash As New Hashtable
    Public acceptorshash As New Hashtable
    Public bitscorehash As New Hashtable
    Public acceptorhash As New Hashtable
    Public fromstoshash As New Hashtable
    Public coverage_percent_hash As New Hashtable
    Public percentage_hash As New Hashtable
    Public list4 As New ArrayList

    Private bgw2 As Boolean = False
    Private passed_the_check As Boolean = False
    Private chkeydown As Boolean = False
    Private nowend As Boolean = False

    ''' <summary>
    ''' Captures three non-space tokens from a line shaped like "X1---Y2--&gt;Z3", giving X1, Y2 and
    ''' Z3. The pattern is the same as acceptor_regex.
    ''' </summary>
    Private datagrid_regex As New Regex("^(\S+)---(\S+)-->(\S+)")
    ''' <summary>
    ''' Splits on tabs and captures the first and eighth fields, so "A\tB\tC\tD\tE\tF\tG\tH" gives A
    ''' and H. The six fields between them must each be non-empty.
    ''' </summary>
    Private accession_and_bitscore_from_blastresults As New Regex("^(\S+)\t\S+\t\S+\t\S+\t\S+\t\S+\t\S+\t(\S+)")
    Private oneline_regex As New Regex("^>(\S+)")
    Private plot_id As New Regex("^(\S+) - ")     'the one that looks for just the plot_id for printoutSwimlane subrotuine
    ''' <summary>
    ''' Takes the first two tokens, which must be separated by exactly one space.
    ''' </summary>
    Private genotyping_regex As New Regex("^(\S+) (\S+)")
    Private checkedlistbox1_names As New Regex("^(\S+) - (\S+)")
    Private plot_id1 As New Regex("\((\S+) - ")
    Private query_for_ncbi As New Regex("Query sequence \((\S+) - ")
    ''' <summary>
    ''' From "Coverage: 10 - 250" it captures 10 and 250.
    ''' </summary>
    Private from_to As New Regex("Coverage: (\S+) - (\S+)")
    Private donoregex As New Regex("Possible donor: (\S+) -")
    Private major_donor_regex As New Regex("Major donor: (\S+)")
    Private scaler As Double = 1
    Private difflengths As Boolean = False
    Private sameseqslist As New List(Of String)

    Private plotcount As Integer = 0
    Private colorlist As New List(Of Color)
    Private colorcount As Integer = 0
    Private filteredarray As New List(Of String)
    Private samedonor As Regex = New Regex("^(\S+) -")
    Private formcounter As Integer = 0
    Private datagridviewcolumn As Integer = 0

    Private somethingfoundat As Integer = (-1)
    Private everythingok As Boolean = False
    Private newlabel3 As New Label
    Private annotated As Boolean = False
    Private gapvsgap As Integer = 0
    Private gapvsnongap As Integer = -1
    Private m_Rnd As New Random()
    Private acceptor_regex As New Regex("^(\S+)---(\S+)-->(\S+)")  'this is the one with the donors
    Private curtop As Double = 40#

    Private _originalSize As New Size
    Private _scale As Single = 0
    Private _scaleDelta As Single = 5

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only a managed dispose call with a container already created disposes the
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
