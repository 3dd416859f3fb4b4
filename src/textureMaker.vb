' A Windows Forms dialog collects texture animation options and an ordered list of file names from
' a grid. The ready button copies the option controls into TexData and the first-column grid
' values into TexFiles, then hides the form so a caller can still read both public arrays. The up
' and down buttons reorder entries by swapping first-cell values between neighbouring rows and
' moving the selection with them.
Imports System.ComponentModel

Public Class textureMaker
    ''' <summary>
    ''' Boolean Checked values are stored as their string form; indices 0 to 2 hold the radio
    ''' options, 3 to 5 the check boxes, 6 the speed text and 7 the file name text.
    ''' </summary>
    Public TexData(7) As String
    Public TexFiles() As String
    Public Sub btTexReady_Click(sender As Object, e As EventArgs) Handles btTexReady.Click
        TexData(0) = radioTexLoopNormally.Checked
        TexData(1) = radioTexAnimBackToBack.Checked
        TexData(2) = radioTexRandomOrder.Checked
        TexData(3) = cbTexUseLocalTime.Checked
        TexData(4) = cbTexIgnoreGlobalTime.Checked
        TexData(5) = cbTexAdditiveBlend.Checked
        TexData(6) = tbTexSpeed.Text
        TexData(7) = tbTexFileName.Text

        ' ReDim discards earlier contents and sizes the array to the row count, so 3 rows give
        ' indices 0 to 2.
        ReDim TexFiles(dgvTex.RowCount - 1)
        For item = 0 To dgvTex.RowCount - 1
            TexFiles(item) = dgvTex.Rows(item).Cells(0).Value
        Next
        ' Hiding instead of closing keeps this instance, and therefore TexData and TexFiles,
        ' available.
        Me.Hide()
    End Sub

    Private Sub btTexUp_Click(sender As Object, e As EventArgs) Handles btTexUp.Click
        If dgvTex.SelectedRows.Count = 0 Then Exit Sub
        ' Only the first selected row is moved.
        Dim idx As Integer = dgvTex.SelectedRows.Item(0).Index
        If idx - 1 < 0 Then
            Exit Sub
        Else
            Dim current As String = CStr(dgvTex.Rows(idx).Cells(0).Value)
            Dim up As String = CStr(dgvTex.Rows(idx - 1).Cells(0).Value)

            ' Only column 0 is swapped; any other cells in these rows stay where they are.
            dgvTex.Rows(idx).Cells(0).Value = up
            dgvTex.Rows(idx - 1).Cells(0).Value = current

            ' The selection follows the moved value, so repeated clicks keep moving the same
            ' entry, for example from row 2 to row 1.
            dgvTex.ClearSelection()
            dgvTex.Rows(idx - 1).Selected = True

        End If
    End Sub

    Private Sub btTexDown_Click(sender As Object, e As EventArgs) Handles btTexDown.Click
        If dgvTex.SelectedRows.Count = 0 Then Exit Sub
        Dim idx As Integer = dgvTex.SelectedRows.Item(0).Index

        ' The last index is RowCount - 1, so with 4 rows a selected row 3 cannot move down.
        If idx + 1 > dgvTex.RowCount - 1 Then
            Exit Sub
        Else
            Dim current As String = CStr(dgvTex.Rows(idx).Cells(0).Value)
            Dim down As String = CStr(dgvTex.Rows(idx + 1).Cells(0).Value)

            dgvTex.Rows(idx).Cells(0).Value = down
            dgvTex.Rows(idx + 1).Cells(0).Value = current

            dgvTex.ClearSelection()
            dgvTex.Rows(idx + 1).Selected = True

        End If
    End Sub

    Private Sub btTexTop_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btTexBottom_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub textureMaker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Public Sub textureMaker_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        TexData(0) = radioTexLoopNormally.Checked
        MsgBox(TexData(0))
        TexData(1) = radioTexAnimBackToBack.Checked
        TexData(2) = radioTexRandomOrder.Checked
        TexData(3) = cbTexUseLocalTime.Checked
        TexData(4) = cbTexIgnoreGlobalTime.Checked
        TexData(5) = cbTexAdditiveBlend.Checked
        TexData(6) = tbTexSpeed.Text
        TexData(7) = tbTexFileName.Text

        ReDim TexFiles(dgvTex.ColumnCount - 1)
        For item = 0 To dgvTex.RowCount - 1
        Next

    End Sub

    Private Sub textureMaker_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            'disables close button
            Dim p As CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Integer = &H200
            ' The Or keeps every class style from the base form and only adds this one.
            p.ClassStyle = p.ClassStyle Or CS_NOCLOSE
            Return p
        End Get
    End Property
End Class
