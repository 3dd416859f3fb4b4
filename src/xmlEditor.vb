''' <summary>
''' Opened by the "XML editor" button of Form1's Tools group; nothing more of it is known.
''' </summary>
Public Class xmlEditor

End Class
