' Turns the current selection into runs of the external tool at OSpath. A click reads shared
' fields filled by other parts of the form: tbFiles, combo, strPath, strName, strSufExt and the
' ONCC and M3GM arguments. It then picks an output root, builds one command line per conversion
' step and hands each to GetProcessText, with the tool's own folder as working directory. Animated
' textures first get an XML description written to disk, and animated characters can have two
' COLLADA files merged with System.Xml and MSXML. After creation steps, outputToPlugin may pack
' the output folder into a .dat and start the game, folder inputs get their own copy-and-pack
' path, and optional cleanup then clears the shared selection.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "convert"

    ''' <summary>
    ''' Dispatches on two shared values: combo for multi-file jobs (animated textures, characters,
    ''' M3GM), and the extension in strSufExt(0) for single inputs, where an empty extension means
    ''' tbFiles.Lines(0) is a folder. Every extension block requires combo to be empty and each
    ''' tests a different extension, so at most one conversion block runs per click. The
    ''' folder/plugin step, cleanup and log check after them run on every click that gets past the
    ''' empty check.
    ''' </summary>
    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click


        ' An empty text box yields zero lines, so the method returns before any output folder is
        ' chosen or any state is changed.
        If tbFiles.Lines.Count = 0 Then
            MsgBox("There's nothing to convert.")
            Exit Sub
        End If

        ' With level0 ticked, output goes to the folder typed in tbLevel0 if it exists, otherwise
        ' to AEpath\Tools\OutputFolder\level0_Alpha, which is created on first use and reused
        ' afterwards. With neither level box ticked, OutputFolderRoot keeps the value it already
        ' held.
        If cbCopyToLevel0.Checked = True Then
            ' Len(text & "\") is 1 only for an empty box, so this test also requires some text to
            ' be typed.
            If My.Computer.FileSystem.DirectoryExists(tbLevel0.Text) = True And Len(tbLevel0.Text & "\") > 1 Then
                OutputFolderRoot = tbLevel0.Text
            Else
                If My.Computer.FileSystem.DirectoryExists(AEpath & "\Tools\OutputFolder\level0_Alpha") = False Then
                    OutputFolderRoot = AEpath & "\Tools\OutputFolder\level0_Alpha"
                    My.Computer.FileSystem.CreateDirectory(OutputFolderRoot)
                Else
                    If My.Computer.FileSystem.DirectoryExists(AEpath & "\Tools\OutputFolder\level0_Alpha") = True Then
                        OutputFolderRoot = AEpath & "\Tools\OutputFolder\level0_Alpha"
                    Else
                        OutputFolderRoot = tbStandardOutput.Text
                    End If
                End If
            End If
        End If

        ' Runs after the level0 block, so when both boxes are ticked the LevelX folder, or the
        ' level1_Alpha default, is the one used.
        If cbCopyToLevelX.Checked = True Then
            If My.Computer.FileSystem.DirectoryExists(tbLevelX.Text) = True And Len(tbLevelX.Text & "\") > 1 Then
                OutputFolderRoot = tbLevelX.Text
            Else
                If My.Computer.FileSystem.DirectoryExists(AEpath & "\Tools\OutputFolder\level1_Alpha") = False Then
                    OutputFolderRoot = AEpath & "\Tools\OutputFolder\level1_Alpha"
                    My.Computer.FileSystem.CreateDirectory(OutputFolderRoot)
                Else
                    If My.Computer.FileSystem.DirectoryExists(AEpath & "\Tools\OutputFolder\level1_Alpha") = True Then
                        OutputFolderRoot = AEpath & "\Tools\OutputFolder\level1_Alpha"
                    Else
                        OutputFolderRoot = tbStandardOutput.Text
                    End If
                End If
            End If
        End If

        ' Created on every click but used only by the TXMPanimated block to write its XML
        ' description.
        Dim fso = CreateObject("Scripting.FileSystemObject")

        ' No combo and no extension: the input line is treated as a folder, and the tool reads
        ' from and writes into that same folder rather than OutputFolderRoot.
        If combo = "" And strSufExt(0) = "" Then
            If ComboBoxTypes.SelectedItem = "XML" Then
                Try
                    ' For a folder C:\in this gives -extract:xml "C:\in", then recursiveXmlExport
                    ' directly after the closing quote, then "C:\in\*.oni", so the XML lands
                    ' beside the .oni files.
                    Dim argument As String = "-extract:xml " & Chr(34) & tbFiles.Lines(0) & Chr(34) & recursiveXmlExport & " " & Chr(34) & tbFiles.Lines(0) & "\*.oni" & Chr(34)
                    ' Every call in this method uses the tool's own folder as working directory,
                    ' taken from the full tool path.
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If

            If ComboBoxTypes.SelectedItem = "ONI" Then
                Try
                    ' The reverse direction: every .xml file in the folder is built back into .oni
                    ' files written into the same folder.
                    Dim argument As String = "-create " & Chr(34) & tbFiles.Lines(0) & Chr(34) & " " & Chr(34) & tbFiles.Lines(0) & "\*.xml" & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If
        End If

        ' A .dat input is written by the ONI and multi-format choices into a subfolder named after
        ' the file, e.g. sample.dat goes to OutputFolderRoot\sample; the XML choice writes
        ' straight into OutputFolderRoot.
        If combo = "" And strSufExt(0) = ".dat" Then
            If ComboBoxTypes.SelectedItem = "XML" Then
                Try
                    ' Unlike the other switches this one has no leading dash; output folder first,
                    ' then the input path, as everywhere else.
                    Dim argument As String = "film2xml " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "ONI" Then
                Try
                    Dim argument As String = "-export " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "XML+DAE+TGA" Then
                ' Two runs against the same subfolder, XML first, then DAE. They share one Try, so
                ' if the first call throws, the second is skipped.
                Try
                    Dim argument As String = "-extract:xml " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                    argument = "-extract:dae " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "ONI+XML+DAE+TGA" Then
                ' Three runs in order (export, XML, DAE) into the same subfolder; an exception in
                ' any of them skips the ones after it.
                Try
                    Dim argument As String = "-export " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                    argument = "-extract:xml " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    GetProcessText(OSpath, argument, dirPath)
                    argument = "-extract:dae " & Chr(34) & OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(strName(0)) & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try

            End If


        End If
        ' Single .oni input: the chosen type only picks the -extract switch, and every result goes
        ' straight into OutputFolderRoot.
        If combo = "" And strSufExt(0) = ".oni" Then
            If ComboBoxTypes.SelectedItem = "XML" Then
                Try
                    ' Only this choice appends recursiveXmlExport; the "TGA + XML" choice below
                    ' passes the plain switch.
                    Dim argument As String = "-extract:xml " & Chr(34) & OutputFolderRoot & Chr(34) & recursiveXmlExport & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "TGA + XML" Then
                Try
                    Dim argument As String = "-extract:xml " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "TGA" Then
                Try
                    ' The remaining choices differ only in the -extract:<format> switch; the
                    ' argument layout is the same.
                    Dim argument As String = "-extract:tga " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "DDS" Then
                Try
                    Dim argument As String = "-extract:dds " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "PNG" Then
                Try
                    Dim argument As String = "-extract:png " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "JPG" Then
                Try
                    Dim argument As String = "-extract:jpg " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "WAV_for_PC" Then
                Try
                    Dim argument As String = "-extract:wav " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "AIF_for_MAC" Then
                Try
                    Dim argument As String = "-extract:aif " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "TXT" Then
                Try
                    Dim argument As String = "-extract:txt " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "DAE" Then
                Try
                    Dim argument As String = "-extract:dae " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            ElseIf ComboBoxTypes.SelectedItem = "OBJ" Then
                Try
                    Dim argument As String = "-extract:obj " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If
            ' Kind 0 makes outputToPlugin return at once, so an extraction never packs a plugin.
            outputToPlugin(0)
        End If

        ' An .xml input is built into .oni in OutputFolderRoot with -create. outputToPlugin(1) is
        ' called whatever type is selected, so the output folder may be packed afterwards.
        If combo = "" And strSufExt(0) = ".xml" Then
            If ComboBoxTypes.SelectedItem = "ONI" Then
                Try
                    Dim argument As String = "-create " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If
            outputToPlugin(1)
        End If

        If combo = "" And strSufExt(0) = ".txt" Then
            If ComboBoxTypes.SelectedItem = "ONI" Then
                Try
                    ' A .txt input is built with -create:subt; the same plugin step with kind 1
                    ' follows.
                    Dim argument As String = "-create:subt " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If
            outputToPlugin(1)
        End If

        ' LCase lets the image test accept upper-case extensions such as .TGA or .PNG.
        If combo = "" And (LCase(strSufExt(0)) = ".tga" Or LCase(strSufExt(0)) = ".dds" Or LCase(strSufExt(0)) = ".png" Or LCase(strSufExt(0)) = ".jpg") Then
            If ComboBoxTypes.SelectedItem = "ONI" Then
                Try
                    ' Option switches are gathered first, each ending in a space; the output
                    ' folder and input path are wrapped around them at the end.
                    Dim argument As String


                    ' Switch order is fixed: wrap and mip map switches, then format, env map, and
                    ' -large last.
                    If cbTexMipMaps.Checked = True Then
                        argument = argument & "-gemipmaps "
                    End If

                    If cbTexNoUWarp.Checked = True Then
                        argument = argument & "-nouwrap "
                    End If

                    If cbTexNoVWarp.Checked = True Then
                        argument = argument & "-novwrap "
                    End If


                    Dim formatArgument As String
                    ' Select Case True takes the first checked radio button. If none is checked,
                    ' formatArgument stays Nothing and no -format switch is added.
                    Select Case True
                        Case radioTexBGR32.Checked
                            formatArgument = "-format:bgr "
                        Case radioTexARGB32.Checked
                            formatArgument = "-format:rgba "
                        Case radioTexBGR555.Checked
                            formatArgument = "-format:bgr555 "
                        Case radioTexBGRA5551.Checked
                            formatArgument = "-format:bgra5551 "
                        Case radioTexBGRA4444.Checked
                            formatArgument = "-format:bgra4444 "
                        Case radioDXT1.Checked
                            formatArgument = "-format:dxt1 "


                    End Select

                    argument = argument & formatArgument

                    ' A non-empty env map name adds -envmap:<name> without quotes, and
                    ' createEnvMap is called with envMapPath before the tool runs.
                    If Len(TextBoxEnvMap.Text) > 0 Then
                        argument = argument & "-envmap:" & TextBoxEnvMap.Text & " "
                        Call createEnvMap(envMapPath, "")

                    End If

                    If cbTexLarge.Checked = True Then
                        argument = argument & "-large "
                    End If


                    ' Example: mip maps ticked and DXT1 chosen give -create:txmp "out" -gemipmaps
                    ' -format:dxt1 followed by the quoted input path, which always comes last.
                    argument = "-create:txmp " & Chr(34) & OutputFolderRoot & Chr(34) & " " & argument & " " & Chr(34) & strPath(0) & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)
                Catch
                    MessageBox.Show("Could not start processError")
                End Try
            End If
            outputToPlugin(1)
        End If

        ' Animated texture: the frame list from textureMaker is written as an XML description in
        ' temporaryData, and that file, not the images, is passed to -create.
        If combo = "TXMPanimated" Then

            Dim TXMPname As String = textureMaker.tbTexFileName.Text
            ' A TXMP prefix is added only if "TXMP" appears nowhere in the name: fire becomes
            ' TXMPfire, while myTXMPfire is kept as is.
            If InStr(TXMPname, "TXMP") = 0 Then
                TXMPname = "TXMP" & TXMPname
            End If

            ' The XML is named after the texture, e.g. temporaryData\TXMPfire.xml, and is
            ' rewritten each time the same name is converted.
            Dim FilePath = temporaryData & "\" & TXMPname & ".xml"

            ' For the FileSystemObject, mode 2 opens for writing and replaces existing content,
            ' True creates a missing file, and format -1 writes Unicode, as declared below.
            Dim f = fso.OpenTextFile(FilePath, 2, True, -1)

            ' Flag words are collected space-separated, each with a trailing space that is trimmed
            ' once all are added.
            Dim argExtra As String = ""


            If cbTexMipMaps.Checked = True Then
                argExtra = argExtra & "HasMipMaps "
            End If

            If cbTexNoUWarp.Checked = True Then
                argExtra = argExtra & "DisableUWrap "
            End If

            If cbTexNoVWarp.Checked = True Then
                argExtra = argExtra & "DisableVWrap "
            End If

            If textureMaker.cbTexAdditiveBlend.Checked = True Then
                argExtra = argExtra & "AdditiveBlend "
            End If

            If textureMaker.cbTexUseLocalTime.Checked = True Then
                argExtra = argExtra & "AnimUseLocalTime "
            End If

            If textureMaker.cbTexIgnoreGlobalTime.Checked = True Then
                argExtra = argExtra & "AnimIgnoreGlobalTime "
            End If

            ' Loop normally adds no word; only back-to-back and random order add a flag.
            If textureMaker.radioTexLoopNormally.Checked = True Then
                argExtra = argExtra & ""
            End If

            If textureMaker.radioTexAnimBackToBack.Checked = True Then
                argExtra = argExtra & "AnimBackToBack "
            End If

            If textureMaker.radioTexRandomOrder.Checked = True Then
                argExtra = argExtra & "AnimRandom "
            End If

            ' E.g. mip maps plus additive blend give "HasMipMaps AdditiveBlend " and end as
            ' "HasMipMaps AdditiveBlend". With no flags the string stays empty and is left
            ' untrimmed, since Left would get a length of -1.
            If Len(argExtra) > 0 Then
                argExtra = Strings.Left(argExtra, Len(argExtra) - 1)
            End If

            ' BGR is the default, kept when the BGR32 button or no listed button is checked; as
            ' above, the first checked button wins.
            Dim argFormat As String = "BGR"

            Select Case True
                Case radioTexARGB32.Checked
                    argFormat = "RGBA"
                Case radioTexBGR555.Checked
                    argFormat = "BGR555"
                Case radioTexBGRA5551.Checked
                    argFormat = "BGRA5551"
                Case radioTexBGRA4444.Checked
                    argFormat = "BGRA4444"
                Case radioDXT1.Checked
                    argFormat = "DXT1"
            End Select

            ' Speed is 1 when the box is empty; otherwise the text is converted implicitly to
            ' Integer, so it needs to be a number.
            Dim argSpeed As Integer = 1

            If Len(textureMaker.tbTexSpeed.Text) > 0 Then
                argSpeed = textureMaker.tbTexSpeed.Text
            End If

            ' The declaration says utf-16 to match the Unicode mode the file was opened with.
            f.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
            f.WriteLine("<Oni>")
            f.WriteLine("    <Texture>")
            f.WriteLine("        <Flags>" & argExtra & "</Flags>")
            f.WriteLine("        <Format>" & argFormat & "</Format>")
            f.WriteLine("        <Speed>" & argSpeed & "</Speed>")

            ' One Image element per frame, in TexFiles order, with each entry written exactly as
            ' stored.
            For Each texFile As String In textureMaker.TexFiles
                f.WriteLine("        <Image>" & texFile & "</Image>")
            Next
            f.WriteLine("    </Texture>")
            f.WriteLine("</Oni>")

            ' Closing before the tool runs flushes the text, so -create reads the complete file.
            f.Close()

            Try
                Dim argument As String = "-create " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & FilePath & Chr(34)
                Dim dirPath As String = Path.GetDirectoryName(OSpath)
                GetProcessText(OSpath, argument, dirPath)
            Catch
                MessageBox.Show("Could not start processError")
            End Try

            outputToPlugin(1)

        End If

        ' Merged animated character: every row of onccAnimMerge's grid is an input, with
        ' -anim-merge, and ONCCanimatedArg2 is passed through -anim-body.
        If combo = "ONCCanimated-merged" Then
            Try

                Dim mergeArgument As String = ""
                ' Each path is quoted and followed by a space, e.g. rows a and b give "a" "b" once
                ' the trailing space is trimmed. With no rows, the trim gets a length of -1,
                ' Strings.Left throws and the Catch shows the message.
                For Each row In onccAnimMerge.dgvTex.Rows
                    mergeArgument = mergeArgument & Chr(34) & row.Cells(0).Value & Chr(34) & " "
                Next

                mergeArgument = Strings.Left(mergeArgument, Len(mergeArgument) - 1)

                Dim argument As String = "-extract:xml " & Chr(34) & OutputFolderRoot & Chr(34) & " " & mergeArgument & " -anim-merge -anim-body:" & Chr(34) & ONCCanimatedArg2 & Chr(34)
                Dim dirPath As String = Path.GetDirectoryName(OSpath)
                GetProcessText(OSpath, argument, dirPath)

            Catch
                MessageBox.Show("Could not start processError")
            End Try


            ' Texture repair: the body file is extracted to DAE in AppLocation\TemporaryData. Its
            ' image, effect, material and scene sections are then moved into the DAE extracted for
            ' the first grid row, if that file has no images.
            If CheckBoxRepairCharacterTextures.Checked = True Then
                'New way
                Dim temporaryDaeFiles As String = AppLocation & "\" & "TemporaryData"
                Try
                    If My.Computer.FileSystem.DirectoryExists(temporaryDaeFiles) = False Then
                        My.Computer.FileSystem.CreateDirectory(temporaryDaeFiles)

                    End If


                    ' The body file name without extension is used below to locate the temporary
                    ' DAE.
                    Dim fileName As String = Path.GetFileNameWithoutExtension(ONCCanimatedArg2)


                    ' Extracting into a separate temporary folder keeps the body's DAE and images
                    ' from mixing with the character output until the merge decides what to copy.
                    Dim argument As String = "-extract:dae " & Chr(34) & temporaryDaeFiles & Chr(34) & " " & Chr(34) & ONCCanimatedArg2 & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)


                    'create merged ONCV
                    Dim daeMT As String = OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(onccAnimMerge.dgvTex.Rows(0).Cells(0).Value) & ".dae"

                    ' The temporary DAE is named after the body file with "ONCC" removed, e.g.
                    ' ONCCsample.oni gives TemporaryData\sample.dae.
                    Dim daeAnim As String = temporaryDaeFiles & "\" & Replace(fileName, "ONCC", "") & ".dae"


                    ' With XmlResolver set to Nothing, Load does not fetch any external DTD or
                    ' entity the DAE refers to.
                    Dim xDocMT As New XmlDocument()
                    xDocMT.XmlResolver = Nothing
                    xDocMT.Load(daeMT)

                    Dim xDocAnim As New XmlDocument()
                    xDocAnim.XmlResolver = Nothing
                    xDocAnim.Load(daeAnim)

                    Dim imgAnim As XmlNode
                    Dim effectAnim As XmlNode
                    Dim matAnim As XmlNode
                    Dim sceneAnim As XmlNode
                    Dim sceneAnim2 As XmlNode

                    Dim newImg As XmlNode
                    Dim newEffect As XmlNode
                    Dim newMat As XmlNode
                    Dim newScene As XmlNode
                    Dim newScene2 As XmlNode

                    ' A second MSXML load of each file is used only to count library_images
                    ' elements under the COLLADA root. Async set to False makes Load finish before
                    ' selectNodes runs.
                    Dim XMLdaeMT = CreateObject("Microsoft.XMLDOM")
                    XMLdaeMT.Async = "False"
                    XMLdaeMT.resolveExternals = False
                    XMLdaeMT.Load(daeMT)

                    Dim NumImageMT As Integer = XMLdaeMT.selectNodes("COLLADA/library_images").length '0 or 1

                    Dim XMLdaeAnim = CreateObject("Microsoft.XMLDOM")
                    XMLdaeAnim.Async = "False"
                    XMLdaeAnim.resolveExternals = False
                    XMLdaeAnim.Load(daeAnim)

                    Dim NumImageAnim As Integer = XMLdaeAnim.selectNodes("COLLADA/library_images").length '0 or 1

                    ' The merge runs only when the character DAE has no images and the body DAE
                    ' has them. Otherwise both files stay as extracted and TemporaryData is not
                    ' emptied.
                    If NumImageMT = 0 And NumImageAnim = 1 Then
                        imgAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_images")(0)
                        effectAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_effects")(0)
                        matAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_materials")(0)
                        sceneAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_visual_scenes")(0)
                        sceneAnim2 = xDocAnim.DocumentElement.GetElementsByTagName("scene")(0)


                        ' ImportNode with deep True copies each section and all its children into
                        ' xDocMT, which is needed before they can be inserted into that document.
                        newImg = xDocMT.ImportNode(imgAnim, True)
                        newEffect = xDocMT.ImportNode(effectAnim, True)
                        newMat = xDocMT.ImportNode(matAnim, True)
                        newScene = xDocMT.ImportNode(sceneAnim, True)
                        newScene2 = xDocMT.ImportNode(sceneAnim2, True)


                        ' Each insert goes directly after the asset element, so inserting
                        ' material, then effect, then image leaves the order asset, images,
                        ' effects, materials.
                        xDocMT.DocumentElement.InsertAfter(newMat, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))
                        xDocMT.DocumentElement.InsertAfter(newEffect, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))
                        xDocMT.DocumentElement.InsertAfter(newImg, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))

                        ' The character's own visual scenes and scene elements are replaced by the
                        ' body's imported copies, not kept beside them.
                        xDocMT.DocumentElement.ReplaceChild(newScene, xDocMT.DocumentElement.GetElementsByTagName("library_visual_scenes")(0))
                        xDocMT.DocumentElement.ReplaceChild(newScene2, xDocMT.DocumentElement.GetElementsByTagName("scene")(0))


                        ' Overwrites the character DAE in the output folder with the merged
                        ' document.
                        Call xDocMT.Save(daeMT)

                        ' With overwrite True, textures already in the output images folder are
                        ' replaced by the body's textures of the same name.
                        My.Computer.FileSystem.CopyDirectory(temporaryDaeFiles & "\images", OutputFolderRoot & "\images", True)

                        ' Empties TemporaryData, subfolders first and then loose files, but keeps
                        ' the folder itself for the next run.
                        If My.Computer.FileSystem.DirectoryExists(temporaryDaeFiles) = True Then
                            Dim strDirectories As String() = Directory.GetDirectories(temporaryDaeFiles)
                            For Each dir As String In strDirectories
                                Directory.Delete(dir, True)
                            Next


                            Dim strFiles() As String = Directory.GetFiles(temporaryDaeFiles)
                            For Each filePath As String In strFiles
                                File.Delete(filePath)
                            Next


                        End If
                    End If

                Catch
                    MessageBox.Show("Could not start processError")
                End Try

            End If

            ' Kind 0: no packing after a character extraction.
            outputToPlugin(0)
        End If

        ' Single animated character: like the merged case but with one input, ONCCanimatedArg1,
        ' and no -anim-merge; the repair step merges into that file's DAE.
        If combo = "ONCCanimated" Then
            Try
                Dim argument As String = "-extract:xml " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & ONCCanimatedArg1 & Chr(34) & " -anim-body:" & Chr(34) & ONCCanimatedArg2 & Chr(34)
                Dim dirPath As String = Path.GetDirectoryName(OSpath)
                GetProcessText(OSpath, argument, dirPath)

            Catch
                MessageBox.Show("Could not start processError")
            End Try


            If CheckBoxRepairCharacterTextures.Checked = True Then
                Try
                    'New way
                    Dim temporaryDaeFiles As String = AppLocation & "\" & "TemporaryData"


                    If My.Computer.FileSystem.DirectoryExists(temporaryDaeFiles) = False Then
                        My.Computer.FileSystem.CreateDirectory(temporaryDaeFiles)

                    End If

                    Dim fileName As String = Path.GetFileNameWithoutExtension(ONCCanimatedArg2)


                    Dim argument As String = "-extract:dae " & Chr(34) & temporaryDaeFiles & Chr(34) & " " & Chr(34) & ONCCanimatedArg2 & Chr(34)
                    Dim dirPath As String = Path.GetDirectoryName(OSpath)
                    GetProcessText(OSpath, argument, dirPath)

                    'create merged ONCV
                    Dim daeMT As String = OutputFolderRoot & "\" & Path.GetFileNameWithoutExtension(ONCCanimatedArg1) & ".dae"
                    Dim daeAnim As String = temporaryDaeFiles & "\" & Replace(fileName, "ONCC", "") & ".dae"


                    Dim xDocMT As New XmlDocument()
                    xDocMT.XmlResolver = Nothing
                    xDocMT.Load(daeMT)

                    Dim xDocAnim As New XmlDocument()
                    xDocAnim.XmlResolver = Nothing
                    xDocAnim.Load(daeAnim)

                    Dim imgAnim As XmlNode
                    Dim effectAnim As XmlNode
                    Dim matAnim As XmlNode
                    Dim sceneAnim As XmlNode
                    Dim sceneAnim2 As XmlNode

                    Dim newImg As XmlNode
                    Dim newEffect As XmlNode
                    Dim newMat As XmlNode
                    Dim newScene As XmlNode
                    Dim newScene2 As XmlNode

                    Dim XMLdaeMT = CreateObject("Microsoft.XMLDOM")
                    XMLdaeMT.Async = "False"
                    XMLdaeMT.resolveExternals = False
                    XMLdaeMT.Load(daeMT)

                    Dim NumImageMT As Integer = XMLdaeMT.selectNodes("COLLADA/library_images").length '0 or 1

                    Dim XMLdaeAnim = CreateObject("Microsoft.XMLDOM")
                    XMLdaeAnim.Async = "False"
                    XMLdaeAnim.resolveExternals = False
                    XMLdaeAnim.Load(daeAnim)

                    Dim NumImageAnim As Integer = XMLdaeAnim.selectNodes("COLLADA/library_images").length '0 or 1

                    ' The same rule as the merged case: images are moved only from a body DAE that
                    ' has them into a character DAE that has none.
                    If NumImageMT = 0 And NumImageAnim = 1 Then
                        imgAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_images")(0)
                        effectAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_effects")(0)
                        matAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_materials")(0)
                        sceneAnim = xDocAnim.DocumentElement.GetElementsByTagName("library_visual_scenes")(0)
                        sceneAnim2 = xDocAnim.DocumentElement.GetElementsByTagName("scene")(0)


                        newImg = xDocMT.ImportNode(imgAnim, True)
                        newEffect = xDocMT.ImportNode(effectAnim, True)
                        newMat = xDocMT.ImportNode(matAnim, True)
                        newScene = xDocMT.ImportNode(sceneAnim, True)
                        newScene2 = xDocMT.ImportNode(sceneAnim2, True)


                        xDocMT.DocumentElement.InsertAfter(newMat, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))
                        xDocMT.DocumentElement.InsertAfter(newEffect, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))
                        xDocMT.DocumentElement.InsertAfter(newImg, xDocMT.DocumentElement.GetElementsByTagName("asset")(0))

                        xDocMT.DocumentElement.ReplaceChild(newScene, xDocMT.DocumentElement.GetElementsByTagName("library_visual_scenes")(0))
                        xDocMT.DocumentElement.ReplaceChild(newScene2, xDocMT.DocumentElement.GetElementsByTagName("scene")(0))


                        Call xDocMT.Save(daeMT)

                        My.Computer.FileSystem.CopyDirectory(temporaryDaeFiles & "\images", OutputFolderRoot & "\images", True)

                        If My.Computer.FileSystem.DirectoryExists(temporaryDaeFiles) = True Then
                            Dim strDirectories As String() = Directory.GetDirectories(temporaryDaeFiles)
                            For Each dir As String In strDirectories
                                Directory.Delete(dir, True)
                            Next


                            Dim strFiles() As String = Directory.GetFiles(temporaryDaeFiles)
                            For Each filePath As String In strFiles
                                File.Delete(filePath)
                            Next


                        End If
                    End If

                Catch
                    MessageBox.Show("Could not start processError")
                End Try

            End If

            outputToPlugin(0)
        End If

        ' M3GMArg follows -tex: without quotes. createEnvMap runs only after the tool has been
        ' called, and kind 1 lets outputToPlugin pack the result.
        If combo = "M3GM" Then
            '-create:m3gm "input" -tex:HEAD *.TXMP 
            Try
                Dim argument As String = "-create:m3gm " & Chr(34) & OutputFolderRoot & Chr(34) & " -tex:" & M3GMArg & " " & Chr(34) & M3GMfile & Chr(34)
                Dim dirPath As String = Path.GetDirectoryName(OSpath)
                GetProcessText(OSpath, argument, dirPath)
                Call createEnvMap(envMapPath, "")

            Catch
                MessageBox.Show("Could not start processError")
            End Try
            outputToPlugin(1)
        End If

        ' Folder inputs finish here: the folder is opened in Explorer unless the plugin is about
        ' to be tested, and with a level path typed its .oni files can be copied and packed into
        ' gdf.
        If strSufExt(0) = "" Then
            If tbLevel0.Text = "" And tbLevelX.Text = "" Then
                If CheckBoxTestPlugin.Checked <> True Then
                    ' The folder path is quoted so Explorer receives it as one argument even when
                    ' it contains spaces.
                    System.Diagnostics.Process.Start("explorer.exe", Chr(34) & tbFiles.Lines(0) & Chr(34))
                End If

                If ComboBoxTypes.SelectedItem = "ONI" Then
                    If CheckBoxCopyToPlugin.Checked = True Then
                    End If
                End If

                If ComboBoxTypes.SelectedItem = "ONI" Then
                    If CheckBoxTestPlugin.Checked = True Then
                    End If
                End If
            Else
                ' The folder's own name, e.g. C:\mods\myplugin gives myplugin, names both the
                ' plugin folder and the .dat under gdf.
                Dim inputDir As New System.IO.DirectoryInfo(tbFiles.Lines(0))
                Dim selectedName As String = inputDir.Name

                If CheckBoxTestPlugin.Checked <> True Then
                    System.Diagnostics.Process.Start("explorer.exe", Chr(34) & tbFiles.Lines(0) & Chr(34))
                End If

                If ComboBoxTypes.SelectedItem = "ONI" Then
                    If CheckBoxCopyToPlugin.Checked = True Then
                        Dim PluginFolder As String = gdf & "\" & selectedName & "\"
                        If Not System.IO.Directory.Exists(PluginFolder) Then System.IO.Directory.CreateDirectory(PluginFolder)

                        ' If gdf is the input folder's parent, PluginFolder is the input folder
                        ' itself, so the copy is skipped rather than copying files onto
                        ' themselves.
                        If gdf <> Path.GetDirectoryName(tbFiles.Lines(0)) Then
                            ' All .oni files in the folder tree are copied flat into PluginFolder
                            ' with overwrite, so same-named files from different subfolders end as
                            ' whichever is copied last.
                            For Each tFile As String In Directory.GetFiles(tbFiles.Lines(0), "*.oni", SearchOption.AllDirectories)
                                If File.Exists(tFile) Then
                                    File.Copy(tFile, Path.Combine(PluginFolder, Path.GetFileName(tFile)), True)
                                End If
                            Next
                        End If
                    End If
                End If

                ' The folder gdf\<name> is packed into gdf\<name>.dat. Waiting for the tool to
                ' exit ensures the .dat exists before run_wind.bat starts the game.
                Dim PackedPluginFolder As String = gdf & "\" & (New System.IO.DirectoryInfo(tbFiles.Lines(0))).Name
                If ComboBoxTypes.SelectedItem = "ONI" Then
                    If CheckBoxTestPlugin.Checked = True Then
                        Try
                            Dim openProcess As Process
                            openProcess = System.Diagnostics.Process.Start(OSpath, "-import:nosep " & Chr(34) & PackedPluginFolder & Chr(34) & " " & Chr(34) & PackedPluginFolder & ".dat" & Chr(34))
                            openProcess.WaitForExit()
                            openProcess.Close()
                        Catch
                            MessageBox.Show("Could not start processError")
                        End Try


                        ' The batch file is started from AEpath without waiting, even if packing
                        ' threw.
                        Dim wind As New ProcessStartInfo
                        wind.WorkingDirectory = AEpath
                        wind.FileName = "run_wind.bat"
                        System.Diagnostics.Process.Start(wind)

                    End If
                End If

            End If
            ' Only folder inputs clear the file box here; file inputs keep it unless cleanup is
            ' ticked.
            tbFiles.Clear()
        Else

            Dim skip As Boolean = False
            If skip = True Then
                Dim msg As String = ""

                Dim Fn As String = UCase(System.IO.Path.GetFileName(tbFiles.Lines(0)))
                Select Case True
                    Case InStr(Fn, "BINAEINO") = 1
                        msg = "L0"
                    Case InStr(Fn, "BINA3RAP") = 1
                        msg = "L0"
                    Case InStr(Fn, "BINADBAS") = 1
                        msg = "L0"
                    Case InStr(Fn, "BINADBMT") = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("BINACJBOCharacter")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOCombat")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("BINACJBOConsole")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBODoor")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOConsole")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOFlag")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOFurniture")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOMelee")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("BINACJBONeutral")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOParticle")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOPatrol")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOPowerUp")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOSound")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOTrigger Volumes")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINAJCBOTrigger")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOTurret")) = 1
                        msg = "LX"
                    Case InStr(Fn, UCase("BINACJBOWeapon")) = 1
                        msg = "LX"
                    Case InStr(Fn, "AISA") = 1
                        msg = "LX"
                    Case InStr(Fn, "AKEV") = 1
                        msg = "LX"
                    Case InStr(Fn, "CONS") = 1
                        msg = "L0"
                    Case InStr(Fn, "DOOR") = 1
                        msg = "L0"
                    Case InStr(Fn, "DPGE") = 1
                        msg = "L0"
                    Case InStr(Fn, "FILM") = 1
                        msg = "LX"
                    Case InStr(Fn, "HPGE") = 1
                        msg = "L0"
                    Case InStr(Fn, "IGHH") = 1
                        msg = "L0"
                    Case InStr(Fn, "IMPT") = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("IPgeammo_ballistic")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("IPgeammo_energy")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("IPgehypo")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("IPgeshield")) = 1
                        msg = "L0"
                    Case InStr(Fn, UCase("IPgeinvisibility")) = 1
                        msg = "L0"
                    Case InStr(Fn, "IPGE") = 1
                        msg = "LX"
                    Case InStr(Fn, "M3GM") = 1
                        msg = "L0"
                    Case InStr(Fn, "MTRL") = 1
                        msg = "L0"
                    Case InStr(Fn, "OBAN") = 1
                        msg = "L0"
                    Case InStr(Fn, "OFGA") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONCC") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONCV") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONGS") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONLD") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONLV") = 1
                        msg = "LX"
                    Case InStr(Fn, "ONSK") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONVL") = 1
                        msg = "L0"
                    Case InStr(Fn, "ONWC") = 1
                        msg = "L0"
                    Case InStr(Fn, "OPGE") = 1
                        msg = "LX"
                    Case InStr(Fn, "OSBD") = 1
                        msg = "L0"
                    Case InStr(Fn, "PSPC") = 1
                        msg = "L0"
                    Case InStr(Fn, "PSpL") = 1
                        msg = "L0"
                    Case InStr(Fn, "PSUI") = 1
                        msg = "L0"
                    Case InStr(Fn, "STNA") = 1
                        msg = "L0"
                    Case InStr(Fn, "SUBT") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRAC") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRAM") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRAS") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRBS") = 1
                        msg = "L0"
                    Case InStr(Fn, "TREG") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRIG") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRMA") = 1
                        msg = "L0"
                    Case InStr(Fn, "TRSC") = 1
                        msg = "L0"
                    Case InStr(Fn, "TURR") = 1
                        msg = "L0"
                    Case InStr(Fn, "TXMB") = 1
                        msg = "L0X"
                    Case InStr(Fn, "TXMP") = 1
                        msg = "L0X"
                    Case InStr(Fn, "TXTC") = 1
                        msg = "LX"
                    Case InStr(Fn, "WMCL") = 1
                        msg = "L0"
                    Case InStr(Fn, "WMDD") = 1
                        msg = "L0"
                    Case InStr(Fn, "WMM") = 1
                        msg = "L0"
                    Case InStr(Fn, "WPGE") = 1
                        msg = "L0"
                    Case Else
                        MsgBox("plugin/package folder chooser: hex inspection not implemented")
                End Select

                MsgBox(msg)

                System.Diagnostics.Process.Start("explorer.exe", OutputFolderRoot)
            End If

        End If

        ' Cleanup resets the shared selection so the next drop starts from nothing. ReDim to (0)
        ' keeps one element, so later reads of index 0 still work.
        If CheckBoxCleanUp.Checked = True Then
            tbFiles.ResetText()

            ReDim strPath(0)
            ReDim strName(0)
            ReDim strPreExt(0)
            ReDim strSufExt(0)
            combo = ""
            ONCCanimatedArg1 = ""
            ONCCanimatedArg2 = ""
            M3GMfile = ""
            M3GMArg = ""
        End If

        ' The log opens in Notepad when the error flag is set. Close releases the process handle
        ' without waiting for Notepad to exit.
        If OniSplitErrorOccurred = True Then
            Try
                Dim openProcess As Process
                openProcess = System.Diagnostics.Process.Start("notepad.exe", Chr(34) & AppLocation & "\ConversionLog.xml" & Chr(34))
                openProcess.Close()
            Catch
                MessageBox.Show("Could not start process find notepad or settings file.")

            End Try
        End If

        ' Reset after every click, so an error from one run does not reopen the log on the next.
        OniSplitErrorOccurred = False

    End Sub

    ''' <summary>
    ''' Called with 0 after an extraction, which packs nothing, and with 1 after a creation. When
    ''' the output went to a level plugin folder and "DnD level dir. => plugin" is ticked, that
    ''' folder is packed into GameDataFolder\&lt;folder name&gt;.dat, and with "Run Oni with plugin"
    ''' the game is started, as BuildAndRunOniToolStripMenuItem_Click does.
    ''' </summary>
    Private Sub outputToPlugin(kind As Integer)
        ' Or evaluates every operand. The method returns unless kind is 1, a level box is ticked
        ' and copy-to-plugin is ticked.
        If kind = 0 Or Not (cbCopyToLevel0.Checked Or cbCopyToLevelX.Checked) Or Not CheckBoxCopyToPlugin.Checked Then Exit Sub

        Try
            ' The .dat is named after the last segment of OutputFolderRoot, e.g. ...\level0_Alpha
            ' packs into AEpath\GameDataFolder\level0_Alpha.dat. Waiting for exit lets packing
            ' finish before the game starts.
            Dim proc As Process = Process.Start(OSpath, "-import:nosep " & Chr(34) & OutputFolderRoot & Chr(34) & " " & Chr(34) & AEpath & "\GameDataFolder\" & Path.GetFileName(OutputFolderRoot) & ".dat" & Chr(34))
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not start processError")
        End Try

        ' Reached even when packing threw, since the Catch only shows a message.
        If CheckBoxTestPlugin.Checked Then
            Dim startInfo = New ProcessStartInfo
            startInfo.WorkingDirectory = AEpath
            startInfo.FileName = "run_wind.bat"
            Process.Start(startInfo)
        End If
    End Sub

#End Region

End Class
