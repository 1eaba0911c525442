''' <summary>
''' Empty form class; Module1 reads text from its default instance.
''' </summary>
Public Class Form1

End Class
