''' <summary>
''' Lets the user reorder the first-column values of the dgvTex grid with up and down buttons. Each
''' move swaps the values of two neighbouring rows and then reselects the moved value. The window's
''' close box is disabled, so the ready button, which only hides the form, is the way to dismiss it.
''' </summary>
Public Class onccAnimMerge
    Private Sub btTexReady_Click(sender As System.Object, e As System.EventArgs) Handles btTexReady.Click
        ' Hiding rather than closing keeps the form instance and its grid values intact.
        Me.Hide()

    End Sub

    Private Sub btTexUp_Click(sender As System.Object, e As System.EventArgs) Handles btTexUp.Click
        ' Only the first selected row moves, if any. The grid uses full-row selection.
        If dgvTex.SelectedRows.Count = 0 Then Exit Sub
        Dim index As Integer = dgvTex.SelectedRows(0).Index
        ' The top row (index 0) has nothing above it, so nothing moves.
        If index - 1 < 0 Then Exit Sub
        Dim rowvalue As String = CStr(dgvTex.Rows(index).Cells(0).Value)
        Dim rowvaluenew As String = CStr(dgvTex.Rows(index - 1).Cells(0).Value)
        dgvTex.Rows(index).Cells(0).Value = rowvaluenew
        dgvTex.Rows(index - 1).Cells(0).Value = rowvalue
        ' Selecting the new position lets repeated clicks keep moving the same value.
        dgvTex.ClearSelection()
        dgvTex.Rows(index - 1).Selected = True

    End Sub

    Private Sub btTexDown_Click(sender As System.Object, e As System.EventArgs) Handles btTexDown.Click
        If dgvTex.SelectedRows.Count = 0 Then Exit Sub
        Dim index As Integer = dgvTex.SelectedRows(0).Index
        ' With 5 rows the last index is 4, so a selected index of 4 gives 5 > 4 and exits.
        If index + 1 > dgvTex.RowCount - 1 Then Exit Sub
        Dim rowvalue As String = CStr(dgvTex.Rows(index).Cells(0).Value)
        Dim rowvaluenew As String = CStr(dgvTex.Rows(index + 1).Cells(0).Value)
        dgvTex.Rows(index).Cells(0).Value = rowvaluenew
        dgvTex.Rows(index + 1).Cells(0).Value = rowvalue
        dgvTex.ClearSelection()
        dgvTex.Rows(index + 1).Selected = True

    End Sub

    Private Sub onccAnimMerge_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' This class-style bit disables the window's close box and the Close item on its
            ' system menu.
            Const CS_NOCLOSE As Integer = &H200
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property
End Class
