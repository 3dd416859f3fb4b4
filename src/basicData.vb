''' <summary>
''' A settings window without a close button: a file dragged onto the path box fills it, and
''' confirming tells Form1.changeSettings which fields hold text before hiding the form.
''' </summary>
Public Class basicData
   
    Private Sub basicData_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    'removes x button from the window
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The CS_NOCLOSE class style disables the close button, so btCloseAndSave is the way
            ' out of this window.
            Const CS_NOCLOSE As Integer = &H200
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    'passes the dragged file path to the text box
    Private Sub tbAePath_TextChanged(sender As Object, e As EventArgs) Handles tbAePath.TextChanged

    End Sub

    Private Sub tbAePath_DragEnter(sender As Object, e As DragEventArgs) Handles tbAePath.DragEnter
        ' Accepting the offered effect is what lets DragDrop fire.
        e.Effect = e.AllowedEffect
    End Sub

    Private Sub tbAePath_DragDrop(sender As Object, e As DragEventArgs) Handles tbAePath.DragDrop
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)
        ' Drops with no file list leave the current text untouched; otherwise only the first
        ' dropped path is kept.
        If s Is Nothing OrElse s.Length = 0 Then Return
        tbAePath.ResetText()
        tbAePath.AppendText(s(0))
    End Sub

    'Confirms the settings, saves the values and hides this window
    Private Sub btCloseAndSave_Click(sender As Object, e As EventArgs) Handles btCloseAndSave.Click
        ' Empty fields are skipped, not reported as False.
        If Len(tbAePath.Text) > 0 Then
            Form1.changeSettings("AE", True)
        End If
        If Len(tbAuthorName.Text) > 0 Then
            Form1.changeSettings("Author", True)
        End If
        ' Hiding keeps the form instance and the values typed into it.
        Hide()
    End Sub
End Class
