' Handles the form's option check boxes, path boxes that accept dropped files, and menu items that
' open the settings file, the log and folders in outside programs. Option clicks and the
' output-folder drop all pass through changeSettings, which loads settings.xml through the MSXML
' COM object, writes one node and saves the file back. createEnvMap builds an OniSplit command
' line and hands it to GetProcessText. retrieveFirstSubstring and findUnderscore derive a shared
' base name from a list of strings. The environment map box's text decides which texture format
' radio button is selected.
Imports System.IO
Imports System.IO.Compression
Imports System.Xml
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxEnvMap_DragEnter(sender As Object, e As DragEventArgs) Handles TextBoxEnvMap.DragEnter
        ' Any offered effect is accepted for dragged files; other data is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub
    ''' <summary>
    ''' Only the first dropped path is used: the box shows its bare name, while envMapPath keeps the
    ''' full path that a conversion would need.
    ''' </summary>
    Private Sub TextBoxEnvMap_DragDrop(sender As Object, e As DragEventArgs) Handles TextBoxEnvMap.DragDrop
        ' ResetText raises TextChanged with empty text and AppendText raises it again with the
        ' name, so the format radio buttons end on the alpha choice.
        TextBoxEnvMap.ResetText()
        Dim draggedFiles() As String
        ' GetData returns Object, and the late-bound assignment converts it to a String array.
        draggedFiles = e.Data.GetData(DataFormats.FileDrop)

        TextBoxEnvMap.AppendText(IO.Path.GetFileNameWithoutExtension(draggedFiles(0)))

        envMapPath = draggedFiles(0)
    End Sub
    ''' <summary>
    ''' Acts only on .tga, .jpg, .png and .dds, compared after LCase so "ENV.PNG" qualifies; any
    ''' other extension does nothing.
    ''' </summary>
    Public Sub createEnvMap(inputPath As String, hostTxmp As String)
        If LCase(Path.GetExtension(inputPath)) = ".tga" Or LCase(Path.GetExtension(inputPath)) = ".jpg" Or LCase(Path.GetExtension(inputPath)) = ".png" Or LCase(Path.GetExtension(inputPath)) = ".dds" Then
            Try
                ' OniSplit.exe -create:txmp OutputFolderRoot quality=... -gemipmaps PathToFile Tga,png+alpha,dds,bmp
                Dim tlist As String = "-gemipmaps" & " " & "-nouwrap -novwrap" & " " & "-format:bgr"
                ' Both paths are wrapped in quotes so spaces survive, e.g. -create:txmp "root"
                ' -gemipmaps -nouwrap -novwrap -format:bgr "C:\my maps\env.png".
                Dim argument As String = "-create:txmp " & """" & OutputFolderRoot & """" & " " & tlist & " " & """" & inputPath & """"
                ' OniSplit runs from its own folder.
                Dim workingDir As String = Path.GetDirectoryName(OSpath)

                GetProcessText(OSpath, argument, workingDir)
            Catch
                MessageBox.Show("Could not start processError")
            End Try
        Else
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    End Sub
    ''' <summary>
    ''' Returns the common leading text of the list, cut at the first mismatch or at a space, dot,
    ''' comma, hyphen or hash. Characters are collected only while the first string is compared with
    ''' the last. A one-item list returns "". For {"wall_01.tga","wall_02.tga"} the match stops at
    ''' "1" versus "2", giving "wall_0", which findUnderscore then trims.
    ''' </summary>
    Public Shared Function retrieveFirstSubstring(myArray As List(Of String)) As String
        Dim substring As String = ""
        Dim stop_chars() As Char = New Char() {" "c, "."c, ","c, "-"c, "#"c}

        ' -- Store the current string into an unambiguous alias.
        Dim current_string As String = myArray(0)

        ' -- Iterate from the second string (if any) to the last string.
        For i As Integer = 1 To myArray.Count - 1

            ' -- Compare character by character both strings up to the limit of
            '    the shorter one.
            For j As Integer = 0 To current_string.Length - 1
                ' -- If characters are different or a stop char was found, then
                '    there is no more common subtring.
                If (j <= myArray(i).Length - 1 AndAlso
                            current_string(j) = myArray(i)(j)) = False OrElse
                            stop_chars.Contains(current_string(j)) Then
                    ' Exit For leaves only the character loop; the outer loop goes on to the next
                    ' string.
                    Exit For
                Else
                    ' During earlier passes nothing is recorded, so only the final comparison
                    ' shapes the result.
                    If (i = myArray.Count - 1) Then
                        ' -- If we are comparing the last string, then add the matching value.
                        substring &= current_string(j)
                    End If
                End If
            Next
        Next

        ' Only text containing an underscore is trimmed.
        If (InStr(substring, "_") > 0) Then substring = findUnderscore(substring)

        Return substring
    End Function
    ''' <summary>
    ''' Strips a trailing "_number" group, then one trailing underscore. "wall_0": the last "_" is
    ''' at 5, the tail is "0", CInt succeeds, and Left keeps 6 - 2 = 4 characters, giving "wall".
    ''' </summary>
    Public Shared Function findUnderscore(substring) As String
        ' removes numbers and underscore sign and numbers
        Dim tmpTxt As String
        Dim tmp_i As Integer
        ' InStrRev finds the last underscore, so "a_b_12" keeps "a_b".
        tmp_i = InStrRev(substring, "_")
        tmpTxt = Microsoft.VisualBasic.Right(substring, Len(substring) - tmp_i)
        Dim newText = substring
        ' A tail that is not a whole number makes CInt throw. The empty Catch then leaves the text
        ' unchanged, so "wall_ab" comes back as it is.
        Try
            If IsNumeric(CInt(tmpTxt)) Then
                newText = Microsoft.VisualBasic.Left(substring, Len(substring) - (Len(tmpTxt) + 1))
            End If
        Catch ex As Exception
        End Try
        ' For "wall_" the tail is empty and CInt fails, but this step still removes the
        ' underscore, giving "wall".
        If Microsoft.VisualBasic.Right(newText, 1) = "_" Then
            newText = Microsoft.VisualBasic.Left(newText, Len(newText) - 1)
        End If
        Return newText
    End Function
    ''' <summary>
    ''' The control's Name is the key that changeSettings uses to choose the XML node, so renaming a
    ''' box breaks its setting.
    ''' </summary>
    Private Sub CheckBoxCopyToPlugin_Click(sender As Object, e As EventArgs) Handles CheckBoxCopyToPlugin.Click
        changeSettings(sender.Name, sender.Checked)
    End Sub
    Private Sub CheckBoxTestPlugin_Click(sender As Object, e As EventArgs) Handles CheckBoxTestPlugin.Click
        changeSettings(sender.Name, sender.Checked)
    End Sub
    Private Sub CheckBoxCleanUp_Click(sender As Object, e As EventArgs) Handles CheckBoxCleanUp.Click
        changeSettings(sender.Name, sender.Checked)
    End Sub
    ''' <summary>
    ''' Click fires only on user action, so a value restored from settings is not written back.
    ''' </summary>
    Private Sub OutputOptions_Click(sender As Object, e As EventArgs) Handles cbRecursiveXmlExport.Click, cbCopyToLevel0.Click, cbCopyToLevelX.Click, cbSmartOutput.Click
        changeSettings(sender.Name, sender.Checked)
    End Sub
    ''' <summary>
    ''' Also raised when Form1_Load restores the box from settings.xml. The value is appended to the
    ''' XML extractions, so it carries its own leading space.
    ''' </summary>
    Private Sub cbRecursiveXmlExport_CheckedChanged(sender As Object, e As EventArgs) Handles cbRecursiveXmlExport.CheckedChanged
        ' The Click handler stores the choice on disk, while this handler keeps the flag used at
        ' run time in step with the box.
        If cbRecursiveXmlExport.Checked Then
            recursiveXmlExport = " -recursive"
        Else
            recursiveXmlExport = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads settings.xml, sets the node that belongs to origin and saves the whole file. Origin is
    ''' a control name or the literal "Author" or "AE". Boolean state is written as its text, True
    ''' or False. Each branch expects its node to exist. An unmatched origin still saves the file
    ''' unchanged, and a missing file stops the call before anything is loaded.
    ''' </summary>
    Public Sub changeSettings(origin As String, state As Boolean)
        Dim filename = AppLocation & "\settings.xml"
        If Not System.IO.File.Exists(filename) Then
            MsgBox("Settings file not found.")
            Exit Sub
        End If

        Dim xmlDoc As Object
        ' A late-bound COM object, so its members are resolved only at run time.
        xmlDoc = CreateObject("Microsoft.XMLDOM")
        ' Synchronous loading makes Load finish before the nodes are queried.
        xmlDoc.Async = "False"
        xmlDoc.Load(filename)

        If origin = "CheckBoxCleanUp" Then
            xmlDoc.selectNodes("settings/AutomaticCleanup").item(0).text = state
        ElseIf origin = "CheckBoxRepairCharacterTextures" Then
            xmlDoc.selectNodes("settings/RepairCharacterTextures").item(0).text = state
        ElseIf origin = "CheckBoxCopyToPlugin" Then
            xmlDoc.selectNodes("settings/CreatePlugin").item(0).text = state
        ElseIf origin = "CheckBoxTestPlugin" Then
            xmlDoc.selectNodes("settings/TestPlugin").item(0).text = state
        ElseIf origin = "tbStandardOutput" Then
            xmlDoc.selectNodes("settings/CustomizedStandardOutput").item(0).text = tbStandardOutput.Text
        ElseIf origin = "Author" Then
            xmlDoc.selectNodes("settings/Author").item(0).text = basicData.tbAuthorName.Text
        ElseIf origin = "AE" Then
            xmlDoc.selectNodes("settings/AE").item(0).text = basicData.tbAePath.Text
        ElseIf origin = "cbSmartOutput" Then
            xmlDoc.selectNodes("settings/SmartOutput").item(0).text = state
        ElseIf origin = "cbRecursiveXmlExport" Then
            xmlDoc.selectNodes("settings/RecursiveXmlExport").item(0).text = state
        ElseIf origin = "cbCopyToLevel0" Then
            xmlDoc.selectNodes("settings/OutputToLevel0").item(0).text = state
            ' Level 0 and level X output are exclusive. Ticking one clears the other box and its
            ' node, and setting Checked in code raises no Click, so this does not loop back here.
            If cbCopyToLevel0.Checked = True And cbCopyToLevelX.Checked = True Then
                cbCopyToLevelX.Checked = False
                xmlDoc.selectNodes("settings/OutputToLevelX").item(0).text = False
            End If
        ElseIf origin = "cbCopyToLevelX" Then
            xmlDoc.selectNodes("settings/OutputToLevelX").item(0).text = state
            If cbCopyToLevel0.Checked = True And cbCopyToLevelX.Checked = True Then
                cbCopyToLevel0.Checked = False
                xmlDoc.selectNodes("settings/OutputToLevel0").item(0).text = False
            End If
        ElseIf origin = "tbLevel0" Then
            ' Picking a level 0 plugin folder also selects level 0 output and records the folder;
            ' the tbLevelX branch mirrors this.
            xmlDoc.selectNodes("settings/OutputToLevelX").item(0).text = False
            xmlDoc.selectNodes("settings/OutputToLevel0").item(0).text = True
            xmlDoc.selectNodes("settings/RecentLevel0Plugin").item(0).text = tbLevel0.Text
        ElseIf origin = "tbLevelX" Then
            xmlDoc.selectNodes("settings/OutputToLevelX").item(0).text = True
            xmlDoc.selectNodes("settings/OutputToLevel0").item(0).text = False
            xmlDoc.selectNodes("settings/RecentLevelXPlugin").item(0).text = tbLevelX.Text
        Else

        End If
        ' Saves over the file that was loaded, so other settings keep their values.
        xmlDoc.Save(filename)
    End Sub
    Private Sub btnSettings_Click(sender As Object, e As EventArgs)
        Try
            Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("notepad.exe", AppLocation & "\settings.xml")
            ' Close releases only this process handle, and Notepad stays open.
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process find notepad or settings file.")
        End Try
    End Sub
    Private Sub CheckBoxRepairCharacterTextures_Click(sender As Object, e As EventArgs) Handles CheckBoxRepairCharacterTextures.Click
        changeSettings(sender.Name, sender.Checked)
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' It only opens textureMaker when combo is "TXMPanimated".
    ''' </summary>
    Public Sub gbTex_Click(sender As Object, e As EventArgs) Handles gbTex.Click
        ' Any other combo value ignores the click.
        If combo = "TXMPanimated" Then
            textureMaker.WindowState = FormWindowState.Normal
            textureMaker.Show()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Text in the box means an environment map is set, so an alpha format is forced; empty text
    ''' moves the alpha formats back to BGR32. Other selections are left alone in both cases.
    ''' </summary>
    Private Sub TextBoxEnvMap_TextChanged(sender As Object, e As EventArgs) Handles TextBoxEnvMap.TextChanged
        ' Environment Map Tools
        If Len(TextBoxEnvMap.Text) > 0 Then
            ' Env Map is in text
            If radioTexBGR32.Checked = True Or radioTexBGR555.Checked = True Or radioDXT1.Checked = True Then
                ' Actual Useful Setting: Map With Alpha
                radioTexARGB32.Checked = True
            End If
        Else
            ' Env Map has no use for alpha
            If radioTexARGB32.Checked = True Or radioTexBGRA5551.Checked = True Or radioTexBGRA4444.Checked = True Then
                ' Actual Useful Setting: Render
                radioTexBGR32.Checked = True
            End If
        End If
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        Try
            ' The quotes keep Notepad from splitting a path that contains spaces.
            Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("notepad.exe", Chr(34) & AppLocation & "\settings.xml" & Chr(34))
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process find notepad or settings file.")
        End Try
    End Sub
    Private Sub ShowLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLogToolStripMenuItem.Click
        Try
            ' Opens the same log that DeleteLog removes.
            Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("notepad.exe", Chr(34) & AppLocation & "\ConversionLog.xml" & Chr(34))
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process find notepad or settings file.")
        End Try
    End Sub
    ''' <summary>
    ''' GetProcessText starts a new log at the next conversion.
    ''' </summary>
    Private Sub DeleteLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteLogToolStripMenuItem.Click
        ' File.Delete does not throw when the file is already gone.
        File.Delete(AppLocation & "\ConversionLog.xml")
    End Sub
    Private Sub OpenAEGDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenAEGDFToolStripMenuItem.Click
        ' Explorer opens the folder held in gdf.
        Process.Start("explorer.exe", Chr(34) & gdf & Chr(34))
    End Sub
    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        MsgBox("Drop files or a level folder onto the list at the top, pick the target under ""Convert to:"" and press Convert." & vbCrLf & vbCrLf &
               "The results go to the standard output folder, or, with ""output to plugin folder"" ticked, to the level 0 or level X plugin folder; drop a folder onto a box to change it, right-click it for more." & vbCrLf & vbCrLf &
               "Every OniSplit call is written to the log (Log > Show log), which opens by itself after an error.", 0, "Help")
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub CreditsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditsToolStripMenuItem.Click
        MsgBox("Thanks goes to:" & vbCrLf &
               "- HelperOne for helping me with the TXMP naming code" & vbCrLf &
               "- HelperTwo for troubleshooting tool installation via AEI and recieving online package information.", 0, "SampleUser")
    End Sub

    Private Sub TemporaryDataFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TemporaryDataFolderToolStripMenuItem.Click
        ' explorer.exe opens the folder.
        Process.Start("explorer.exe", Chr(34) & temporaryData & Chr(34))
    End Sub
    Private Sub tbStandardOutput_TextChanged(sender As Object, e As EventArgs) Handles tbStandardOutput.TextChanged

    End Sub
    Private Sub tbStandardOutput_DragEnter(sender As Object, e As DragEventArgs) Handles tbStandardOutput.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub
    ''' <summary>
    ''' Takes the first dropped path as the new output root. That is the folder createEnvMap passes
    ''' to OniSplit.
    ''' </summary>
    Private Sub tbStandardOutput_DragDrop(sender As Object, e As DragEventArgs) Handles tbStandardOutput.DragDrop
        tbStandardOutput.ResetText()
        Dim draggedFiles() As String = e.Data.GetData(DataFormats.FileDrop)

        tbStandardOutput.AppendText(draggedFiles(0))
        OutputFolderRoot = draggedFiles(0)

        ' The name "tbStandardOutput" makes changeSettings store the box text; the True value is
        ' not used by that branch.
        changeSettings(sender.name, True)

        ' Enable resetting button
        RestoreDefaultFolderToolStripMenuItem.Enabled = True
        ' These menu items only make sense once a custom folder has been set.
        ctxtOpenStandardOutput.Enabled = True
    End Sub
    Private Sub tbFiles_TextChanged(sender As Object, e As EventArgs) Handles tbFiles.TextChanged

    End Sub
    ''' <summary>
    ''' Uses the same rule as the other drop targets: only file drops are allowed.
    ''' </summary>
    Private Sub tbFiles_DragEnter(sender As Object, e As DragEventArgs) Handles tbFiles.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub
End Class
