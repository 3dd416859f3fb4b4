''' <summary>
''' Subscribes to the base class's Load event, but the handler runs no code.
''' </summary>
Public Class soundImporter

    Private Sub soundImporter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
