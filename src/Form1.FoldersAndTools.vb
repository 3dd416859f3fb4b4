' Event handlers behind the folder boxes, their context menus and the tool buttons on the main
' form. Clearing a level box blanks its entry in settings.xml and, when that level's copy box is
' checked, points the shared OutputFolderRoot at the default level folder under AEpath. Dropping a
' folder onto a level box makes that level the only checked output, and the Opening handlers grey
' out menu items while a box is empty. The build item imports the level 0 folder into a .dat file
' with the tool at OSpath, waits for it, then starts the game batch file.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub ctxtItemRestoreLevel0plugin_Click(sender As Object, e As EventArgs) Handles ctxtItemRestoreLevel0plugin.Click


        ' Uses the late-bound MSXML COM object, so member names are only checked at run time.
        Dim XDoc = CreateObject("Microsoft.XMLDOM")
        ' Synchronous loading means Load has finished before the node is edited and saved back.
        XDoc.Async = "False"
        Dim settingsFile As String = AppLocation + "\settings.xml"
        Call XDoc.Load(settingsFile)
        ' Expects the RecentLevel0Plugin node to exist under settings; with no match, item(0) has
        ' nothing to set text on.
        XDoc.selectNodes("settings/RecentLevel0Plugin").item(0).text = ""
        Call XDoc.Save(settingsFile)

        tbLevel0.Text = ""

        ' The box was just cleared, so the result comes from the level0_Alpha branches: that
        ' folder becomes OutputFolderRoot and is created first if missing.
        If cbCopyToLevel0.Checked Then
            If System.IO.Directory.Exists(tbLevel0.Text) And Len(tbLevel0.Text & "\") > 1 Then
                OutputFolderRoot = tbLevel0.Text

            ElseIf Not System.IO.Directory.Exists(AEpath + "\Tools\OutputFolder\level0_Alpha") Then
                OutputFolderRoot = AEpath + "\Tools\OutputFolder\level0_Alpha"
                System.IO.Directory.CreateDirectory(OutputFolderRoot)
            ElseIf System.IO.Directory.Exists(AEpath + "\Tools\OutputFolder\level0_Alpha") Then
                OutputFolderRoot = AEpath + "\Tools\OutputFolder\level0_Alpha"
            Else

                OutputFolderRoot = tbStandardOutput.Text

            End If
        End If
    End Sub

    Private Sub ctxtItemRestoreLevelXplugin_Click(sender As Object, e As EventArgs) Handles ctxtItemRestoreLevelXplugin.Click


        Dim XDoc = CreateObject("Microsoft.XMLDOM")
        XDoc.Async = "False"
        Dim settingsFile As String = AppLocation + "\settings.xml"
        Call XDoc.Load(settingsFile)
        ' Same steps as the level 0 restore, but for the RecentLevelXPlugin node.
        XDoc.selectNodes("settings/RecentLevelXPlugin").item(0).text = ""
        Call XDoc.Save(settingsFile)

        tbLevelX.Text = ""

        ' The fallback folder for this level is level1_Alpha, not level0_Alpha.
        If cbCopyToLevelX.Checked Then


            If System.IO.Directory.Exists(tbLevelX.Text) And Len(tbLevelX.Text & "\") > 1 Then
                OutputFolderRoot = tbLevelX.Text

            ElseIf Not System.IO.Directory.Exists(AEpath + "\Tools\OutputFolder\level1_Alpha") Then
                OutputFolderRoot = AEpath + "\Tools\OutputFolder\level1_Alpha"
                System.IO.Directory.CreateDirectory(OutputFolderRoot)

            ElseIf System.IO.Directory.Exists(AEpath + "\Tools\OutputFolder\level1_Alpha") Then
                OutputFolderRoot = AEpath + "\Tools\OutputFolder\level1_Alpha"
            Else

                OutputFolderRoot = tbStandardOutput.Text

            End If
        End If
    End Sub

    Private Sub ctxtOpenStandardOutput_Click(sender As Object, e As EventArgs) Handles ctxtOpenStandardOutput.Click
        If tbStandardOutput.Text <> "" Then
            ' Opens the folder the box shows.
            Process.Start("explorer.exe", Chr(34) & tbStandardOutput.Text & Chr(34))
        End If
    End Sub

    Private Sub OpenDirectoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDirectoryToolStripMenuItem.Click
        If tbLevel0.Text <> "" Then
            ' The path is wrapped in quote characters so a folder name with spaces reaches
            ' explorer as one argument.
            Process.Start("explorer.exe", Chr(34) & tbLevel0.Text & Chr(34))
        End If
    End Sub

    Private Sub OpenDirectory2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDirectory2ToolStripMenuItem.Click
        If tbLevelX.Text <> "" Then
            Process.Start("explorer.exe", Chr(34) & tbLevelX.Text & Chr(34))
        End If
    End Sub

    Private Sub RestoreDefaultFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreDefaultFolderToolStripMenuItem.Click
        ' Resets the shared output root to AEpath\Tools\OutputFolder and writes the same path into
        ' the box before changeSettings runs.
        OutputFolderRoot = AEpath & "\Tools\OutputFolder"
        If Not System.IO.Directory.Exists(OutputFolderRoot) Then System.IO.Directory.CreateDirectory(OutputFolderRoot)
        tbStandardOutput.Text = OutputFolderRoot
        changeSettings("tbStandardOutput", True)
    End Sub

    Private Sub LevelBoxes_DragEnter(sender As Object, e As DragEventArgs) Handles tbLevel0.DragEnter, tbLevelX.DragEnter
        ' Only file-drop data is accepted; any other drag shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' The first dropped folder becomes the box's text; changeSettings saves it and makes that
    ''' level the output, clearing the other.
    ''' </summary>
    Private Sub LevelBoxes_DragDrop(sender As Object, e As DragEventArgs) Handles tbLevel0.DragDrop, tbLevelX.DragDrop
        ' Only the first entry is used when several items are dropped together. sender is
        ' late-bound, so Text and Name are resolved at run time.
        Dim draggedFiles() As String = e.Data.GetData(DataFormats.FileDrop)
        sender.Text = draggedFiles(0)
        changeSettings(sender.Name, True)
        ' The two checks come from the same test, so exactly one copy box ends up checked.
        cbCopyToLevel0.Checked = sender Is tbLevel0
        cbCopyToLevelX.Checked = sender Is tbLevelX

        If sender Is tbLevel0 Then
            ' Turns back on the items that the Opening handler disabled while the box was empty.
            ctxtItemRestoreLevel0plugin.Enabled = True
            OpenDirectoryToolStripMenuItem.Enabled = True
        Else
            ctxtItemRestoreLevelXplugin.Enabled = True
            OpenDirectory2ToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub ctxTbLevel0plugin_Opening(sender As Object, e As CancelEventArgs) Handles ctxTbLevel0plugin.Opening
        ' Items are only disabled here; this handler never re-enables them.
        If tbLevel0.Text = "" Then
            ctxtItemRestoreLevel0plugin.Enabled = False
            OpenDirectoryToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub ctxTbLevelXplugin_Opening(sender As Object, e As CancelEventArgs) Handles ctxTbLevelXplugin.Opening
        If tbLevelX.Text = "" Then
            ctxtItemRestoreLevelXplugin.Enabled = False
            OpenDirectory2ToolStripMenuItem.Enabled = False
        End If
    End Sub


    Private Sub ctxtTbStandardOutput_Opening(sender As Object, e As CancelEventArgs) Handles ctxtTbStandardOutput.Opening

        If tbStandardOutput.Text = "" Then
            RestoreDefaultFolderToolStripMenuItem.Enabled = False
            ctxtOpenStandardOutput.Enabled = False
        End If

    End Sub

    Private Sub btTxmbCreator_Click(sender As Object, e As EventArgs) Handles btTxmbCreator.Click
        txmbCreator.Show()
    End Sub

    Private Sub btXmlEditor_Click(sender As Object, e As EventArgs) Handles btXmlEditor.Click
        xmlEditor.Show()
    End Sub

    Private Sub btBslScriptEditor_Click(sender As Object, e As EventArgs) Handles btBslScriptEditor.Click
        BslScriptEditor.Show()
    End Sub

    Private Sub BuildAndRunOniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuildAndRunOniToolStripMenuItem.Click

        Dim inputFolder = tbLevel0.Text
        ' Built from the box before the empty check. For example, C:\mods\level0_Final gives
        ' AEpath\GameDataFolder\level0_Final.dat.
        Dim outputFolder = AEpath + "\GameDataFolder\" + System.IO.Path.GetFileName(inputFolder) + ".dat"

        ' An empty box falls back to the default level0_Alpha folder and a level0_Alpha.dat
        ' target.
        If inputFolder = "" Then
            inputFolder = AEpath + "\Tools\OutputFolder\level0_Alpha"
            outputFolder = AEpath + "\GameDataFolder\level0_Alpha.dat"

        End If

        If System.IO.Directory.Exists(inputFolder) Then

            Dim proc As Process
            Try
                ' The whole argument string is "-import:nosep", then the input folder and the
                ' output file, each in quotes. WaitForExit blocks the UI until the import
                ' finishes, so the .dat is written before the game starts.
                proc = Process.Start(OSpath, "-import:nosep """ + inputFolder + """ """ + outputFolder + """")
                proc.WaitForExit()
                proc.Close()
            Catch
                ' Exit Sub stops the handler here, so a failed start never reaches the game
                ' launch.
                MessageBox.Show("Could not start processError")
                Exit Sub
            End Try

            ' The game launch runs only when the tool started.
            Dim startInfo = New ProcessStartInfo
            ' The batch file is found through AEpath as the working directory.
            startInfo.WorkingDirectory = AEpath
            startInfo.FileName = "run_wind.bat"
            Process.Start(startInfo)

        Else
            MsgBox("AE\Tools\OutputFolder\level0_Alpha doesn't exist")
        End If

    End Sub

    Private Sub TXMBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TXMBToolStripMenuItem.Click
        txmbCreator.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Per the IDisposable pattern, components are released only when disposing is true,
            ' and the base Dispose runs even if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
