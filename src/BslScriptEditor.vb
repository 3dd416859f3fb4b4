''' <summary>
''' A tabbed editor for script files: document tabs created here each hold a RichTextBox named
''' "RichTextbox1", and the last tab, titled "   +", is a marker that clicking turns into a new
''' document tab while a fresh marker is appended after it. Key presses report the caret's column
''' and line in the status bar, a context menu on a selection adds or strips "#" comment marks, and
''' menu items insert code snippets by pasting through the clipboard. Loading reads a .bsl file as
''' plain text into the selected tab's editor, converting the marker tab first, while saving shows
''' that editor's text in a message box. tempId is the one piece of shared state and counts the
''' marker tabs added.
''' </summary>
Public Class BslScriptEditor
    ''' <summary>
    ''' Raised once for each new marker tab, so their names run "TempId1", "TempId2" and so on and
    ''' never repeat; nothing resets it.
    ''' </summary>
    Dim tempId As Integer = 0
    Private Sub RichTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles RichTextBox1.KeyDown
        ' The column is the caret index minus the index of its line's first character: a caret at
        ' 25 on a line starting at 20 shows column 5. Lines and columns are zero-based. KeyDown
        ' runs before the key takes effect, so the values are those from before this key press.
        Dim Pos As Integer = RichTextBox1.SelectionStart
        Dim Line As Integer = RichTextBox1.GetLineFromCharIndex(Pos)
        Dim FirstCharAtLine = RichTextBox1.GetFirstCharIndexFromLine(Line)
        Dim PosAtLine = Pos - FirstCharAtLine
        PosToolStripStatusLabel.Text = PosAtLine
        LineToolStripStatusLabel.Text = Line
    End Sub

    Private Sub RichTextBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseUp
        ' The menu opens only on a right-button release over a non-empty selection, at the mouse's
        ' screen position.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If RichTextBox1.SelectedText.Count > 0 Then
                ctxtSelectionOptions.Show(New Point(Cursor.Position.X, Cursor.Position.Y))
            End If
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub CommentOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommentOutToolStripMenuItem.Click
        Try
            ' A "#" goes before the selection and after every line feed in it, so "a" & vbLf & "b"
            ' becomes "#a" & vbLf & "#b". Setting SelectedText replaces the selection. Any
            ' exception is swallowed.
            RichTextBox1.SelectedText = "#" & Replace(RichTextBox1.SelectedText, vbLf, vbLf & "#")
        Catch ex As Exception

        End Try
        For Each c In RichTextBox1.SelectedText
        Next
        For x = 0 To 0
            ' After the replacement the caret sits at the end of the inserted text, and only the
            ' column label is refreshed.
            Dim Pos As Integer = RichTextBox1.SelectionStart
            Dim Line As Integer = RichTextBox1.GetLineFromCharIndex(Pos)
            Dim FirstCharAtLine = RichTextBox1.GetFirstCharIndexFromLine(Line)
            Dim PosAtLine = Pos - FirstCharAtLine
            PosToolStripStatusLabel.Text = PosAtLine

        Next
    End Sub

    Private Sub UncommentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UncommentToolStripMenuItem.Click
        Try
            ' Every "#" in the selection is removed, wherever it sits in the line, so "x = ""#"""
            ' also loses the one inside the quotes.
            RichTextBox1.SelectedText = Replace(RichTextBox1.SelectedText, "#", "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BoolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BoolToolStripMenuItem.Click
        ' Snippets are inserted by pasting through the clipboard, which replaces any selection and
        ' leaves the caret after the snippet. Only the clipboard's text is saved and put back
        ' afterwards; a clipboard without text is left empty.
        Dim safepaste As String = My.Computer.Clipboard.GetText
        My.Computer.Clipboard.SetText("var bool vname = truefalse;" & vbCrLf & vbCrLf)
        Me.RichTextBox1.Paste()
        If safepaste = "" Then My.Computer.Clipboard.Clear() Else My.Computer.Clipboard.SetText(safepaste)
        RichTextBox1.Focus()
    End Sub

    Private Sub IntToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IntToolStripMenuItem.Click
        Dim safepaste As String = My.Computer.Clipboard.GetText
        My.Computer.Clipboard.SetText("var int name = 0;" & vbCrLf & vbCrLf)
        Me.RichTextBox1.Paste()
        If safepaste = "" Then My.Computer.Clipboard.Clear() Else My.Computer.Clipboard.SetText(safepaste)
        RichTextBox1.Focus()
    End Sub

    Private Sub StringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StringToolStripMenuItem.Click
        Dim safepaste As String = My.Computer.Clipboard.GetText
        My.Computer.Clipboard.SetText("var string name = """";" & vbCrLf & vbCrLf)
        Me.RichTextBox1.Paste()
        If safepaste = "" Then My.Computer.Clipboard.Clear() Else My.Computer.Clipboard.SetText(safepaste)
        RichTextBox1.Focus()
    End Sub

    Private Sub FloatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FloatToolStripMenuItem.Click
        Dim safepaste As String = My.Computer.Clipboard.GetText
        My.Computer.Clipboard.SetText("var float name = 0.0;" & vbCrLf & vbCrLf)
        Me.RichTextBox1.Paste()
        If safepaste = "" Then My.Computer.Clipboard.Clear() Else My.Computer.Clipboard.SetText(safepaste)
        RichTextBox1.Focus()
    End Sub

    Private Sub FuncToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FuncToolStripMenuItem.Click
        Dim safepaste As String = My.Computer.Clipboard.GetText
        ' The function skeleton has an empty body line holding one tab, between the braces.
        My.Computer.Clipboard.SetText("func void name ()" & vbCrLf & "{" & vbCrLf & vbTab & vbCrLf & "}" & vbCrLf & vbCrLf)
        Me.RichTextBox1.Paste()
        If safepaste = "" Then My.Computer.Clipboard.Clear() Else My.Computer.Clipboard.SetText(safepaste)
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.SelectionStart - 3
    End Sub

    Private Sub cbAssociateBSL_CheckedChanged(sender As Object, e As EventArgs) Handles cbAssociateBSL.CheckedChanged
        MsgBox("bsl")
    End Sub

    Private Sub BslScriptEditor_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub tcBslDocuments_Click(sender As Object, e As MouseEventArgs) Handles tcBslDocuments.Click
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click: the tab whose header rectangle contains the click point is selected and
            ' then acted on. Other tabs are not checked once one matches.
            For x = 0 To tcBslDocuments.TabCount - 1
                If tcBslDocuments.GetTabRect(x).Contains(e.Location) Then
                    tcBslDocuments.SelectedIndex = x
                    ' Right-clicking the marker turns it into a document, as a left click does.
                    ' Right-clicking a document tab disposes it only while more than two tabs
                    ' exist, so at least one document and the marker remain.
                    If tcBslDocuments.TabPages(x).Text = "   +" Then
                        If tcBslDocuments.SelectedTab.Text = "   +" Then
                            ' The marker is assumed to be the last tab, which holds because new
                            ' tabs are only appended. The marker becomes the new document, and a
                            ' new marker is added after it.
                            tcBslDocuments.TabPages(tcBslDocuments.TabCount - 1).Text = "NewDocument*"

                            Dim rtb2 = New RichTextBox
                            ' btLoad_Click and btSave_Click find the editor by this name, and
                            ' the key lookup ignores case.
                            rtb2.Name = "RichTextbox1"
                            rtb2.Size = New Size(823, 293)
                            rtb2.Location = New Point(6, 7)

                            tcBslDocuments.TabPages(tcBslDocuments.TabCount - 1).Controls.Add(rtb2)
                            Dim plusTab As New TabPage
                            plusTab.Text = "   +"
                            tempId += 1
                            plusTab.Name = "TempId" & tempId
                            tcBslDocuments.TabPages.Add(plusTab)
                        End If
                    Else
                        If tcBslDocuments.TabCount > 2 Then
                            tcBslDocuments.TabPages(x).Dispose()
                        End If
                    End If
                    Exit For
                End If
            Next
        Else
            ' Any non-right button lands here, including the synthetic left click from
            ' btLoad_Click, and it acts only when the selected tab is the marker.
            If tcBslDocuments.SelectedTab.Text = "   +" Then
                tcBslDocuments.TabPages(tcBslDocuments.TabCount - 1).Text = "NewDocument*"

                Dim rtb2 = New RichTextBox
                rtb2.Name = "RichTextbox1"
                rtb2.Size = New Size(823, 293)
                rtb2.Location = New Point(6, 7)

                tcBslDocuments.TabPages(tcBslDocuments.TabCount - 1).Controls.Add(rtb2)
                ' Handles clauses bind only the designer's RichTextBox1, so the new editor is
                ' wired by hand: its text changes go to the shared TextChanged handler, and its
                ' key presses go to trackinput.
                AddHandler rtb2.TextChanged, AddressOf RichTextBox1_TextChanged
                AddHandler rtb2.KeyDown, AddressOf trackinput

                Dim plusTab As New TabPage
                plusTab.Text = "   +"
                tempId += 1
                plusTab.Name = "TempId" & tempId
                tcBslDocuments.TabPages.Add(plusTab)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the caret's column and line in the status bar, as RichTextBox1_KeyDown does for the
    ''' first document.
    ''' </summary>
    Private Sub trackinput(sender As Object, e As KeyEventArgs)
        ' sender is typed Object, so these calls are late-bound and resolve on the RichTextBox at
        ' run time. The column uses the same subtraction as RichTextBox1_KeyDown.
        PosToolStripStatusLabel.Text = sender.SelectionStart - sender.GetFirstCharIndexFromLine(sender.GetLineFromCharIndex(sender.SelectionStart))
        LineToolStripStatusLabel.Text = sender.GetLineFromCharIndex(sender.SelectionStart)
    End Sub

    Private Sub onCheckedChanged(sender As Object, e As EventArgs)
        MsgBox(sender.text)

    End Sub

    Private Sub tcBslDocuments_Selected(sender As Object, e As TabControlEventArgs) Handles tcBslDocuments.Selected

    End Sub

    Public Sub btLoad_Click(sender As Object, e As EventArgs) Handles btLoad.Click
        Dim ofd As New OpenFileDialog
        Dim loadFromFolder = Form1.AEpath
        ' If Form1.AEpath has a GameDataFolder\IGMD subfolder, the dialog opens there; otherwise
        ' it opens at AEpath itself.
        If IO.Directory.Exists(loadFromFolder & "\GameDataFolder\IGMD\") Then
            loadFromFolder = loadFromFolder & "\GameDataFolder\IGMD\"
        End If
        ofd.InitialDirectory = loadFromFolder
        ofd.Filter = "BSL Files|*.bsl"
        ofd.Title = "Select a Bungie Script Language File"
        ' On cancel, nothing changes.
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The selected tab must hold a control named RichTextBox1. The marker tab holds none, so
            ' it is first made a document tab, as a left click on it does.
            If tcBslDocuments.SelectedTab.Text = "   +" Then tcBslDocuments_Click(tcBslDocuments, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ' Controls(...) is looked up by name within the selected tab only, and gives Nothing
            ' if that tab holds no such control.
            Dim rtb2 As RichTextBox = tcBslDocuments.TabPages(tcBslDocuments.SelectedIndex).Controls("RichTextBox1")

            ' PlainText reads the file as text rather than RTF and replaces the editor's whole
            ' content.
            rtb2.LoadFile(ofd.FileName, RichTextBoxStreamType.PlainText)
            ' The tab title becomes the file name without its folder, replacing "NewDocument*".
            tcBslDocuments.TabPages(tcBslDocuments.SelectedIndex).Text = IO.Path.GetFileName(ofd.FileName)

        End If
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' This only displays the selected document's text; nothing is written to disk.
        MsgBox(tcBslDocuments.TabPages(tcBslDocuments.SelectedIndex).Controls("RichTextBox1").Text)
    End Sub
End Class
