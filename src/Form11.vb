''' <summary>
''' Group filter of the Possible Acceptors list. Form2.12 fills ListBox1 with the group names and
''' disables Form2 while this window is open.
''' </summary>
Public Class Form11

End Class
