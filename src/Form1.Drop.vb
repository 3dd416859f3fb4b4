' Handles files or folders dropped onto the form or onto tbFiles, and fills ComboBoxTypes with the
' target formats to offer. Form1_DragDrop writes each dropped path as one line of tbFiles and into
' the strPath/strName/strPreExt/strSufExt arrays. For several files it calls AnalyzeCombo, which
' reads tbFiles.Lines back to choose a combo mode and set envMapPath, M3GMfile, M3GMArg and the
' ONCCanimated arguments. A dropped folder goes to AnalyzeFolder instead, which records level
' folders in settings.xml. showOutputFolder_Click chooses OutputFolderRoot, which testWatch then
' uses as the folder it watches.
Imports System.Environment
Imports System.IO
Imports System.IO.Directory
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables"


#End Region

#Region "Controls"

#End Region

#Region "Combo"
    ''' <summary>
    ''' Reads tbFiles.Lines, filled by Form1_DragDrop, so it must run after that list is written.
    ''' Each block below may set combo and add an entry to ComboBoxTypes. The blocks do not exclude
    ''' one another, so combo keeps the value of the last block that matched, while SelectedIndex 0
    ''' stays on the first entry added.
    ''' </summary>
    Private Sub AnalyzeCombo()

        ' Only the all-TGA branch below turns the texture options back on.
        gbTex.Enabled = False

#Region "Booleans"


        Dim bIsXMLPresent As Boolean = False
        Dim bIsONIPresent As Boolean = False
        Dim bIsDAEPresent As Boolean = False
        Dim bIsMTLPresent As Boolean = False
#End Region

#Region "Dims"


        ' Each position is the tbFiles.Lines index of the last line with that extension, or -1 if
        ' there is none.
        Dim bOBJPos As Integer = -1
        Dim bTGAPos As Integer = -1
        Dim bPNGPos As Integer = -1
        Dim bJPGPos As Integer = -1
        Dim bDDSPos As Integer = -1
        Dim bMTLPos As Integer = -1

        Dim bTGACount As Integer = 0
        Dim bPNGCount As Integer = 0
        Dim bJPGCount As Integer = 0
        Dim bDDSCount As Integer = 0

        Dim bImgCount As Integer = 0

        Dim bOBJCount As Integer = 0

        Dim bONCCPos As Integer = -1
        Dim bONCCPos2 As Integer = -1
        Dim bTRBSPos As Integer = -1
        Dim bTRBSPos2 As Integer = -1

        ' Starts at -1 so that the first increment gives index 0. Empty lines are counted too, so
        ' every stored position indexes tbFiles.Lines directly, while bFilesNumber counts only the
        ' non-empty lines.
        Dim bFilesCount As Integer = -1
        Dim bFilesNumber As Integer = 0

        Dim bTRAMPos As Integer = -1
        Dim bTRAMPos2 As Integer = -1
        Dim bTRAMCount As Integer = 0
        Dim bTRAMCount2 As Integer = 0


#End Region

#Region "Cycle File"

        For Each bFile In tbFiles.Lines
            bFilesCount += 1
            If bFile = "" Then
            Else
                bFilesNumber += 1
                ' The extension is lower-cased, so "WALL.TGA" counts as ".tga" here.
                If LCase(System.IO.Path.GetExtension(bFile)) = ".xml" Then
                    bIsXMLPresent = True
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".oni" Then
                    bIsONIPresent = True
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".dae" Then
                    bIsDAEPresent = True
                End If

                If LCase(System.IO.Path.GetExtension(bFile)) = ".obj" Then
                    ' A later match overwrites an earlier one, so with two OBJ files the second
                    ' one is kept.
                    bOBJPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".mtl" Then
                    bMTLPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".tga" Then
                    bTGAPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".png" Then
                    bPNGPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".jpg" Then
                    bJPGPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".dds" Then
                    bDDSPos = bFilesCount
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".tga" Then
                    bTGACount += 1
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".png" Then
                    bPNGCount += 1
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".jpg" Then
                    bJPGCount += 1
                End If
                If LCase(System.IO.Path.GetExtension(bFile)) = ".dds" Then
                    bDDSCount += 1
                End If
                ' Unlike the checks above, these tests are case-sensitive on both prefix and
                ' extension: "ONCCkonoko.oni" matches, but "oncckonoko.oni" and "ONCCkonoko.ONI"
                ' do not.
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "ONCC" And System.IO.Path.GetExtension(bFile) = ".oni" Then
                    bONCCPos = bFilesCount
                End If
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "ONCC" And System.IO.Path.GetExtension(bFile) = ".xml" Then
                    bONCCPos2 = bFilesCount
                End If
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "TRBS" And System.IO.Path.GetExtension(bFile) = ".oni" Then
                    bTRBSPos = bFilesCount
                End If
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "TRBS" And System.IO.Path.GetExtension(bFile) = ".xml" Then
                    bTRBSPos2 = bFilesCount
                End If
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "TRAM" And System.IO.Path.GetExtension(bFile) = ".oni" Then
                    bTRAMPos = bFilesCount
                    bTRAMCount += 1
                End If
                If Strings.Left(System.IO.Path.GetFileName(bFile), 4) = "TRAM" And System.IO.Path.GetExtension(bFile) = ".xml" Then
                    bTRAMPos2 = bFilesCount
                    bTRAMCount2 += 1
                End If
            End If
        Next

#End Region

#Region "Animated Textures"
        ' RealFilesCount is the number of dropped files. When every file is DDS, PNG or JPG, no
        ' combo is set, so Form1_DragDrop falls back to the first file's extension and offers ONI.
        If (bDDSCount + bPNGCount + bJPGCount) = RealFilesCount And RealFilesCount > 0 Then

            MsgBox(bDDSCount & " " & bPNGCount & " " & bJPGCount & " " & bTGACount & " " & RealFilesCount)
            MsgBox("OniSplit only supports TGA images for animated textures." & vbNewLine _
                   & "Try batch conversion in Photoshop to quickly get TGAs.")

        End If

        ' Needs every dropped file to be a TGA and at least two of them; a single TGA is handled
        ' by the fallback in Form1_DragDrop.
        If bTGACount = RealFilesCount And RealFilesCount > 1 Then


            gbTex.Enabled = True

            cbTexNoUWarp.Checked = True
            cbTexNoVWarp.Checked = True

            combo = "TXMPanimated"


#Region "TXMPanimated dgvTex"

            ' Rows from an earlier drop are cleared before the new list is added.
            textureMaker.dgvTex.Rows.Clear()


            textureMaker.Show()


            ' Lines end at Count - 2 because every line in tbFiles ends with a line break.
            ' Example: three files give four lines, and indexes 0 to 2 are read.
            Dim bList As New List(Of String)

            For i As Integer = 0 To tbFiles.Lines.Count - 2
                bList.Add(Path.GetFileNameWithoutExtension(tbFiles.Lines(i)))
            Next

            ' state stays True only when every path has the same length as the first.
            Dim state As Boolean = True
            Dim firstLength As Integer = Len(tbFiles.Lines(0))




            For i As Integer = 0 To tbFiles.Lines.Count - 2
                If firstLength = Len(tbFiles.Lines(i)) Then
                Else
                    state = False
                End If
                ' The grid has a single column, the path; a second value (the line index) is
                ' dropped by .NET and refused by Mono, so only the path is added.
                textureMaker.dgvTex.Rows.Add(tbFiles.Lines(i))
            Next

            ' Rows are sorted only when all lengths match. Then "tex_02" comes before "tex_10",
            ' just as the numbers do. With "tex_2" and "tex_10" the lengths differ, so the drop
            ' order is kept.
            If state = True Then
                textureMaker.dgvTex.Sort(textureMaker.dgvTex.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            End If


            ' Makes every grid column read-only, so rows cannot be edited in place.
            For Each dgvColumn As DataGridViewBand In textureMaker.dgvTex.Columns
                dgvColumn.ReadOnly = True
            Next


#End Region

            ' The file-name box is built from the extension-less names collected above.
            textureMaker.tbTexFileName.Text = retrieveFirstSubstring(bList)
            ComboBoxTypes.Items.Add("ONI")
            ComboBoxTypes.SelectedIndex = 0

        End If


#End Region

#Region "ONCC animated"
        ' Needs exactly two non-empty lines: a TRAM .oni and either an ONCC or a TRBS .oni. With
        ' only two files, just one of those two assignments can apply.
        If (bONCCPos > -1 Or bTRBSPos > -1) And bTRAMPos > -1 And bFilesNumber = 2 Then

            ComboBoxTypes.Items.Add("DAE")
            ComboBoxTypes.SelectedIndex = 0

            combo = "ONCCanimated"
            ONCCanimatedArg1 = tbFiles.Lines(bTRAMPos)
            If bONCCPos > -1 Then
                ONCCanimatedArg2 = tbFiles.Lines(bONCCPos)
            End If

            If bTRBSPos > -1 Then
                ONCCanimatedArg2 = tbFiles.Lines(bTRBSPos)
            End If

        ElseIf (bONCCPos > -1 Or bTRBSPos > -1) And bTRAMPos > -1 And bFilesNumber > 2 Then
            ' With more than two files, ONCC and TRBS can both be present. TRBS is assigned last,
            ' so it wins.
            combo = "ONCCanimated-merged"

            If bONCCPos > -1 Then
                ONCCanimatedArg2 = tbFiles.Lines(bONCCPos)
            End If

            If bTRBSPos > -1 Then
                ONCCanimatedArg2 = tbFiles.Lines(bTRBSPos)
            End If

            onccAnimMerge.dgvTex.Rows.Clear()

            onccAnimMerge.Show()

            ' Adds TRAM files to array

            Dim bList As New List(Of String)

            For i As Integer = 0 To tbFiles.Lines.Count - 2
                ' Matches any name that begins with TRAM, whatever its extension, so TRAM .xml
                ' files are listed here too.
                If InStr(Path.GetFileNameWithoutExtension(tbFiles.Lines(i)), "TRAM") = 1 Then
                    bList.Add(tbFiles.Lines(i))
                End If
            Next

            ' Sort the string by Length of the string (Lambda). then sort an array by ThenBy x (Lambda)


            Dim bSorted() As String = bList.OrderBy(Function(x) x.Length).ThenBy(Function(x) x).ToArray()

            ' Shorter paths come first, and equal lengths go alphabetically: "TRAMrun2.oni" comes
            ' before "TRAMrun10.oni", and "TRAMrun10.oni" before "TRAMrun11.oni".
            For Each bItem As String In bSorted
                onccAnimMerge.dgvTex.Rows.Add(bItem)
            Next

            For Each dgvColumn As DataGridViewBand In onccAnimMerge.dgvTex.Columns
                dgvColumn.ReadOnly = True
            Next

            ComboBoxTypes.Items.Add("DAE")
            ComboBoxTypes.SelectedIndex = 0


        End If
#End Region

#Region "M3GM"
        ' Needs an OBJ plus at least one image or MTL.
        If (bTGAPos > -1 Or bPNGPos > -1 Or bJPGPos > -1 Or bDDSPos > -1 _
            Or bMTLPos > -1) And bOBJPos > -1 Then
            ComboBoxTypes.Items.Add("ONI")
            ComboBoxTypes.SelectedIndex = 0

            combo = "M3GM"
            ComboBoxTypes.Enabled = True


            ' The assignments run in order, so when several image types are present DDS wins, then
            ' JPG, then PNG, then TGA.
            If bTGAPos > -1 Then
                envMapPath = tbFiles.Lines(bTGAPos)
            End If
            If bPNGPos > -1 Then
                envMapPath = tbFiles.Lines(bPNGPos)
            End If
            If bJPGPos > -1 Then
                envMapPath = tbFiles.Lines(bJPGPos)
            End If
            If bDDSPos > -1 Then
                envMapPath = tbFiles.Lines(bDDSPos)
            End If

            M3GMfile = tbFiles.Lines(bOBJPos)

            If bTGAPos > -1 Then
                M3GMArg = Path.GetFileNameWithoutExtension(tbFiles.Lines(bTGAPos))

            End If
            If bPNGPos > -1 Then
                M3GMArg = Path.GetFileNameWithoutExtension(tbFiles.Lines(bPNGPos))

            End If
            If bJPGPos > -1 Then
                M3GMArg = Path.GetFileNameWithoutExtension(tbFiles.Lines(bJPGPos))

            End If
            If bDDSPos > -1 Then
                M3GMArg = Path.GetFileNameWithoutExtension(tbFiles.Lines(bDDSPos))

            End If

            ' An MTL overrides the image name set above. M3GMArg briefly holds the MTL path so
            ' that its folder can serve as the base for the map_Kd path.
            If bMTLPos > -1 Then
                M3GMArg = tbFiles.Lines(bMTLPos)

                Dim bMTLFile As New IO.StreamReader(tbFiles.Lines(bMTLPos))

                Dim bIsMapKd As Boolean = False
                Dim bMapKdLine As String = ""
                Dim bMapKdString As String = ""
                ' Stops at the first line that begins with "map_Kd". The test is case-sensitive,
                ' and an indented line does not match.
                While bMTLFile.Peek <> -1 And bIsMapKd = False

                    bMapKdLine = bMTLFile.ReadLine

                    If InStr(bMapKdLine, "map_Kd") = 1 Then
                        bIsMapKd = True
                        bMapKdString = bMapKdLine
                    End If

                End While
                bMTLFile.Close()

                ' The extension is taken from the whole line, so "map_Kd wall.TGA" is accepted. If
                ' no map_Kd line was found, the string is empty and the Else branch runs.
                If LCase(Path.GetExtension(bMapKdString)) = ".tga" Or
                LCase(Path.GetExtension(bMapKdString)) = ".png" Or
                LCase(Path.GetExtension(bMapKdString)) = ".jpg" Or
                LCase(Path.GetExtension(bMapKdString)) = ".dds" Then
                    ' "map_Kd ." is removed before "map_Kd " so that a leading "./" loses only its
                    ' dot; the join below drops the slash that is left.
                    bMapKdString = Replace(bMapKdString, "map_Kd .", "")
                    bMapKdString = Replace(bMapKdString, "map_Kd ", "")
                    bMapKdString = Replace(bMapKdString, "/", "\")

                    ' Joins the MTL's folder with the map_Kd path. GetDirectoryName returns no
                    ' trailing backslash, so one goes between them. Example: "map_Kd
                    ' ./tex/wall.tga" becomes "\tex\wall.tga" and "map_Kd wall.tga" stays "wall.tga";
                    ' with M3GMArg "C:\m\box.mtl" the results are "C:\m\tex\wall.tga" and "C:\m\wall.tga".
                    bMapKdString = Path.GetDirectoryName(M3GMArg) & "\" & bMapKdString.TrimStart("\"c)
                    ' envMapPath changes only when the texture exists; otherwise it keeps the
                    ' image chosen from the drop, if there was one.
                    If File.Exists(bMapKdString) Then
                        envMapPath = bMapKdString
                    End If
                    ' A texture that is not there still gives the model its name.
                    M3GMArg = Path.GetFileNameWithoutExtension(bMapKdString)


                Else
                    ' With no usable map_Kd, both values are cleared, even when an image was
                    ' dropped alongside.
                    M3GMArg = ""
                    envMapPath = ""
                End If
            End If
        End If

        If bIsDAEPresent Then


        End If

#End Region

    End Sub

#End Region

#Region "Form"
    ''' <summary>
    ''' A dropped folder goes to AnalyzeFolder. Dropped files replace the list, one path a line,
    ''' each at the same index in strPath, strName, strPreExt and strSufExt; several files may form
    ''' a combination (AnalyzeCombo), otherwise the first file's conversions are offered.
    ''' </summary>
    Private Sub Form1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, tbFiles.DragDrop
        Dim draggedFiles() As String = e.Data.GetData(DataFormats.FileDrop)

        ' Entries and combo from the previous drop are cleared, so only this drop decides what is
        ' offered.
        ComboBoxTypes.Items.Clear()
        combo = ""

        ' Only the first dropped item is checked. If it is a folder, the other items are ignored.
        If Directory.Exists(draggedFiles(0)) Then
            AnalyzeFolder(draggedFiles(0))
            Exit Sub
        End If

        tbFiles.ResetText()
        RealFilesCount = draggedFiles.Length
        ' The arrays are resized to exactly the number of dropped files, so entries from a larger
        ' earlier drop are discarded.
        ReDim Preserve strPath(RealFilesCount - 1)
        ReDim Preserve strName(RealFilesCount - 1)
        ReDim Preserve strPreExt(RealFilesCount - 1)
        ReDim Preserve strSufExt(RealFilesCount - 1)
        For i As Integer = 0 To RealFilesCount - 1
            ' Every line ends with a line break, so the last line of tbFiles is empty.
            tbFiles.AppendText(draggedFiles(i) & vbNewLine)
            strPath(i) = draggedFiles(i)
            strName(i) = Path.GetFileName(draggedFiles(i))
            strPreExt(i) = Path.GetFileNameWithoutExtension(draggedFiles(i))
            strSufExt(i) = Path.GetExtension(draggedFiles(i))
        Next

        ' A single file skips AnalyzeCombo, so combo stays empty.
        If RealFilesCount > 1 Then AnalyzeCombo()

        ' The entries btnConvert_Click handles for the first file's extension, in its order.
        If ComboBoxTypes.Items.Count = 0 Then
            ' ".oni", ".dat", ".xml" and ".txt" are compared case-sensitively, while the image
            ' extensions are lower-cased first.
            If strSufExt(0) = ".oni" Then
                ComboBoxTypes.Items.AddRange({"XML", "TGA + XML", "TGA", "DDS", "PNG", "JPG", "WAV_for_PC", "AIF_for_MAC", "TXT", "DAE", "OBJ"})
            ElseIf strSufExt(0) = ".dat" Then
                ComboBoxTypes.Items.AddRange({"XML", "ONI", "XML+DAE+TGA", "ONI+XML+DAE+TGA"})
            ElseIf strSufExt(0) = ".xml" Or strSufExt(0) = ".txt" Then
                ComboBoxTypes.Items.Add("ONI")
            ElseIf LCase(strSufExt(0)) = ".tga" Or LCase(strSufExt(0)) = ".dds" Or LCase(strSufExt(0)) = ".png" Or LCase(strSufExt(0)) = ".jpg" Then
                ComboBoxTypes.Items.Add("ONI")
                gbTex.Enabled = True
            End If
        End If
        If ComboBoxTypes.Items.Count > 0 Then ComboBoxTypes.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Sorts a dropped folder by its name. "level0…" and "level" followed by a digit are stored as
    ''' level plugin folders, and XML and ONI are offered with ONI selected. Any other "level…" name
    ''' leaves without adding entries. A folder whose name does not start with "level" gets the same
    ''' entries and then a message.
    ''' </summary>
    Public Sub AnalyzeFolder(url As String)

        Dim strfile As String
        Dim di As DirectoryInfo = New DirectoryInfo(url)

        strfile = di.Name

        If InStr(strfile, "level") = 1 Then 'if the name of the dropped folder has the first 5 characters = "level" following code executes

            ' Removing index 0 once per original item empties the list.
            If Not ComboBoxTypes.Items.Count = 0 Then

                For i As Integer = 0 To ComboBoxTypes.Items.Count - 1
                    ComboBoxTypes.Items.RemoveAt(0)
                Next

            End If


            Dim RecentXML As String


            If InStr(strfile, "level0") = 1 Then 'if the name of the dropped folder has the first 6 characters = "level0" following code executes

                tbLevel0.Text = url

                ' settings.xml sits in AppLocation. When it is missing, the folder is still used,
                ' but it is not saved and the menu items stay disabled.
                RecentXML = AppLocation + "\settings.xml"

                If File.Exists(RecentXML) Then

                    ' Late-bound MSXML DOM. Async is set to False so that Load finishes before
                    ' selectNodes reads the document.
                    Dim xmlFile = CreateObject("Microsoft.XMLDOM")

                    xmlFile.Async = "False"
                    xmlFile.Load(RecentXML)
                    ' Only the first RecentLevel0Plugin node is overwritten, so the element must
                    ' already exist in the file.
                    xmlFile.selectNodes("settings/RecentLevel0Plugin").item(0).text = url
                    xmlFile.Save(RecentXML)


                    OpenDirectoryToolStripMenuItem.Enabled = True
                    ctxtItemRestoreLevel0plugin.Enabled = True

                End If

                tbFiles.Text = url

                ' Clears the first file's extension so that a previous drop's type no longer
                ' applies. This assumes strSufExt has at least one element.
                strSufExt(0) = ""

                ComboBoxTypes.Items.Add("XML")
                ComboBoxTypes.Items.Add("ONI")

                ' Index 1 selects "ONI".
                ComboBoxTypes.SelectedIndex = 1

            ElseIf InStr(strfile, "level") = 1 And IsNumeric(Mid(strfile, 6, 1)) Then 'level not 0. if the name of the dropped folder has the first 6 characters = "level*" following code executes

                RecentXML = AppLocation + "\settings.xml"

                If File.Exists(RecentXML) Then

                    Dim xmlFile = CreateObject("Microsoft.XMLDOM")

                    xmlFile.Async = "False"
                    xmlFile.Load(RecentXML)
                    xmlFile.selectNodes("settings/RecentLevelXPlugin").item(0).text = url
                    xmlFile.Save(RecentXML)


                    OpenDirectory2ToolStripMenuItem.Enabled = True
                    ctxtItemRestoreLevelXplugin.Enabled = True


                End If

                tbLevelX.Text = url

                tbFiles.Text = url

                strSufExt(0) = ""

                ComboBoxTypes.Items.Add("XML")
                ComboBoxTypes.Items.Add("ONI")
                ComboBoxTypes.SelectedIndex = 1

            Else
                ' Reached for names such as "levelA" or plain "level", where Mid returns "A" or ""
                ' and IsNumeric is False. Items have already been cleared, so nothing is offered.
                Exit Sub
            End If

        Else
            ' A folder whose name does not start with "level" still gets XML and ONI, but tbFiles
            ' is not updated.
            strSufExt(0) = ""

            ComboBoxTypes.Items.Add("XML")
            ComboBoxTypes.Items.Add("ONI")
            ComboBoxTypes.SelectedIndex = 1

            MsgBox("normal batch folder - processing Not implemented")

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Returns the file list, the texture options, the per-file arrays and combo to their start
    ''' state. The entries in ComboBoxTypes are left as they are.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' reset all
        tbFiles.ResetText()

        gbTex.Enabled = False

        radioTexBGR32.Checked = True
        cbTexMipMaps.Checked = True
        cbTexNoUWarp.Checked = False
        cbTexNoVWarp.Checked = False
        cbTexLarge.Checked = True
        TextBoxEnvMap.Text = ""

        ' One-element arrays keep index 0 addressable for later writes such as strSufExt(0) in
        ' AnalyzeFolder.
        strPath = New Object(0) {}
        strName = New Object(0) {}
        strPreExt = New Object(0) {}
        strSufExt = New Object(0) {}

        combo = ""

        ComboBoxTypes.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets OutputFolderRoot from the level checkboxes and opens it in Explorer. When neither box
    ''' is checked, the value left from earlier is opened.
    ''' </summary>
    Private Sub showOutputFolder_Click(sender As Object, e As EventArgs) Handles showOutputFolder.Click

        ' Reads root level and checks if ONCCpath exists. For each it decides in which folder it will

        If cbCopyToLevel0.Checked Then

            ' Len(text & "\") > 1 holds only when the text box is not empty.
            If System.IO.Directory.Exists(tbLevel0.Text) And Len(tbLevel0.Text & "\") > 1 Then
                OutputFolderRoot = tbLevel0.Text

            Else
                ' Falls back to a level0_Alpha folder under AEpath, creating it on first use.
                If Not Directory.Exists(AEpath + "\Tools\OutputFolder\level0_Alpha") Then
                    OutputFolderRoot = AEpath + "\Tools\OutputFolder\level0_Alpha"
                    System.IO.Directory.CreateDirectory(OutputFolderRoot)
                Else

                    If Directory.Exists(AEpath + "\Tools\OutputFolder\level0_Alpha") Then
                        OutputFolderRoot = AEpath + "\Tools\OutputFolder\level0_Alpha"
                    Else
                        OutputFolderRoot = tbStandardOutput.Text
                    End If
                End If
            End If
        End If

        ' Runs after the level0 check, so when both boxes are checked the levelX folder wins.
        If cbCopyToLevelX.Checked Then

            If System.IO.Directory.Exists(tbLevelX.Text) And Len(tbLevelX.Text & "\") > 1 Then
                OutputFolderRoot = tbLevelX.Text
            Else
                If Not Directory.Exists(AEpath + "\Tools\OutputFolder\level1_Alpha") Then
                    OutputFolderRoot = AEpath + "\Tools\OutputFolder\level1_Alpha"
                    System.IO.Directory.CreateDirectory(OutputFolderRoot)
                Else
                    If Directory.Exists(AEpath + "\Tools\OutputFolder\level1_Alpha") Then
                        OutputFolderRoot = AEpath + "\Tools\OutputFolder\level1_Alpha"
                    Else
                        OutputFolderRoot = tbStandardOutput.Text
                    End If
                End If
            End If


        End If

        ' The path is quoted so that Explorer receives folders with spaces as one argument.
        System.Diagnostics.Process.Start("explorer.exe", Chr(34) & OutputFolderRoot & Chr(34))
    End Sub

    ''' <summary>
    ''' Starts watching OutputFolderRoot, so it must run after that value is set. Each call builds a
    ''' new watcher.
    ''' </summary>
    Private Sub testWatch()

        watchfolder = New System.IO.FileSystemWatcher
        watchfolder.Path = OutputFolderRoot & "\"
        ' With these flags, creating, deleting or renaming a file or folder, or changing its
        ' attributes, raises events. LastWrite is not included, so writing to a file alone may not
        ' raise Changed.
        watchfolder.NotifyFilter = NotifyFilters.DirectoryName
        watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.FileName
        watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.Attributes

        AddHandler watchfolder.Changed, AddressOf logchange
        AddHandler watchfolder.Created, AddressOf logchange
        AddHandler watchfolder.Deleted, AddressOf logchange
        AddHandler watchfolder.Renamed, AddressOf logrename
        ' Events begin only once this is set, after all handlers are attached.
        watchfolder.EnableRaisingEvents = True

    End Sub

    ''' <summary>
    ''' Shared by the Changed, Created and Deleted events. The ChangeType decides which message is
    ''' shown.
    ''' </summary>
    Private Sub logchange(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        If e.ChangeType = IO.WatcherChangeTypes.Changed Then
            MsgBox("File " & e.FullPath & " has been modified" & vbNewLine)
        End If
        If e.ChangeType = IO.WatcherChangeTypes.Created Then
            MsgBox("File " & e.FullPath & " has been created" & vbNewLine)
        End If
        If e.ChangeType = IO.WatcherChangeTypes.Deleted Then
            MsgBox("File " & e.FullPath & " has been deleted" & vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Renamed events carry both the old and the new name, so they have their own handler.
    ''' </summary>
    Public Sub logrename(ByVal source As Object, ByVal e As IO.RenamedEventArgs)
        MsgBox("File" & e.OldName & " has been renamed to " & e.Name & vbNewLine)
    End Sub

#End Region

#Region "Handle Folders"
#End Region

End Class
