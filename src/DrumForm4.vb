''' <summary>
''' Text Messages: the window that DrumForm1 writes its messages to, through TextBox1.
''' </summary>
Public Class DrumForm4

End Class
