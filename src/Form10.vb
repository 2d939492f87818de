''' <summary>
''' Tools window. Form8_MouseMove sets the labels, disables the buttons and shows the "found"
''' marks of muscle (PictureBox7), blastn (PictureBox1) and makeblastdb (PictureBox2).
''' </summary>
Public Class Form10

End Class
