''' <summary>
''' Shows the chosen region of a plot. The "here" link of LinkLabel1 holds an NCBI BLASTn address
''' (set by Form2's chart clicks and Form7).
''' </summary>
Public Class Form5
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link data is the NCBI address; the default browser opens it.
        Process.Start(e.Link.LinkData.ToString)
    End Sub
End Class
