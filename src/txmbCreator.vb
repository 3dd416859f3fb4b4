Public Class txmbCreator
    Dim FN As String = "" 'input file
    Dim tgt As String = "" 'target path
    Dim imgPart = 0

    Private Sub btConvertTxmb_Click(sender As Object, e As EventArgs) Handles btConvertTxmb.Click
        ' CropBitmap builds its paths from tgt, so tgt must be set before the conversion runs.
        tgt = Form1.OutputFolderRoot
        convertTxmb()

    End Sub

    Private Sub preflightTxmb()
        ' Re-enabled on each check, so a JPEG chosen earlier does not leave the box locked.
        cbSaveWithAlpha.Enabled = True

        pbConversionStatus.Image = Nothing

        'check dimension
        Dim b As Bitmap = Bitmap.FromFile(tbInput.Text)
        ' The preview of an image chosen before is released with its file.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = b
        Dim w = b.Width
        Dim h = b.Height

        If w = 640 And h = 480 Then
            rb640.Checked = True
        ElseIf ((w = 1024) And (h = 768)) Then
            rb1024.Checked = True
        Else
            rbCustom.Checked = True
            tbX.Text = w
            tbY.Text = h
        End If

        'statistics
        lbWidth.Text = w
        lbHeight.Text = h
        lbColumns.Text = Math.Ceiling(w / 256)
        lbRows.Text = Math.Ceiling(h / 256)
        lbParts.Text = (Math.Ceiling(w / 256) * Math.Ceiling(h / 256))
        lbFileType.Text = LCase(System.IO.Path.GetExtension(tbInput.Text))

        'Size in kb
        Try
            ' If the file info cannot be read, the label keeps its old text. For example, 153600
            ' bytes shows as 150 KB.
            lbSizeInKb.Text = Math.Round(My.Computer.FileSystem.GetFileInfo(tbInput.Text).Length / 1024, 2) & " KB"
        Catch
        End Try

        ' A JPEG source has no alpha to keep.
        If lbFileType.Text = ".jpg" Then
            cbSaveWithAlpha.Checked = False
            cbSaveWithAlpha.Enabled = False
        End If
    End Sub

    Private Sub convertTxmb()
        'Exit the conversion early if the file isn't set
        If Not System.IO.File.Exists(tbInput.Text) Then
            Return
        End If

        ' Only these two sizes get past this check. A custom size stops here before any tile is
        ' written.
        If rb640.Checked = False And rb1024.Checked = False Then
            MsgBox("Image isn't 640x480 or 1024x768")
            Exit Sub
        End If

        ' Reset here so that each conversion starts its tile names at 0 again.
        imgPart = 0

        FN = tbInput.Text
        Dim b As Bitmap = Bitmap.FromFile(FN)
        Dim w = b.Width
        Dim h = b.Height
        Dim sx = 0 'source x
        Dim sy = 0 'source y
        Dim tx = 0 'target x
        Dim ty = 0 'target y
        ' Ceiling keeps a partial tile, e.g. 640 / 256 = 2.5 becomes 3. The loops below walk rows
        ' first and then columns, which fixes the order of the tile numbers.
        Dim cx As Integer = Math.Ceiling(w / 256) 'columns x
        Dim cy As Integer = Math.Ceiling(h / 256) 'columns y
        Dim progressBarX As Integer = 0
        Dim progressBarY As Integer = 0
        Dim tileCount As Integer = (cx * cy)
        Dim progressBarCounter As Integer = 0

        'number of parts
        For yy = 0 To cy - 1
            'at this point we're moving down 1 row
            ty = 256 * yy
            'get target height. If the picture is larger than any multiple of 256, then use the small dimension. The rest stays at 256
            sy = 256
            ' The bottom row takes the leftover height, e.g. 480 high gives 2 rows and the last
            ' one is 224. At 1024x768 every tile is a full 256.
            If (h - (yy * 256)) < 256 Then
                sy = h - (yy * 256)
            End If

            For xx = 0 To cx - 1
                'at this point we're moving to a new column
                'get target x
                tx = 256 * xx
                'get target width. If the picture is larger than any multiple of 256, then use the small dimension. The rest stays at 256
                sx = 256
                ' Edge tiles take the leftover width, e.g. 640 wide gives 3 columns and the last
                ' one is 640 - 512 = 128 pixels.
                If (w - (xx * 256)) < 256 Then
                    sx = w - (xx * 256)
                End If

                'do the actual cropping
                progressBarCounter += 1
                ' The bar's fill grows in proportion to the finished tiles. With 6 tiles and a
                ' 549-pixel bar, the first tile fills about 92 pixels.
                progressBarX = pbConversionStatus.ClientRectangle.Width / tileCount * progressBarCounter
                progressBarY = pbConversionStatus.ClientRectangle.Height
                'this fills the first bar
                'start drawing progress bar
                Dim bmp As Bitmap
                bmp = New Bitmap(pbConversionStatus.ClientRectangle.Width, progressBarY)

                For y As Integer = 1 To progressBarY - 1
                    For x As Integer = 1 To progressBarX - 1
                        bmp.SetPixel(x, y, Color.Blue)
                    Next
                Next

                If pbConversionStatus.Image IsNot Nothing Then pbConversionStatus.Image.Dispose()
                pbConversionStatus.Image = bmp
                'end drawing progress bar
                CropBitmap(b, tx, ty, sx, sy)

            Next xx
        Next yy
        b.Dispose()

        Dim fso = CreateObject("Scripting.FileSystemObject")
        ' Mode 2 opens the file for writing and replaces any earlier contents. True creates the
        ' file if it is missing, and -1 writes Unicode, as declared.
        Dim OutputFile = fso.OpenTextFile(tgt & "\" & tbTxmb.Text & ".xml", 2, True, -1)
        OutputFile.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
        OutputFile.WriteLine("<Oni>")
        OutputFile.WriteLine("  <TXMB id=""0"">")
        If rb640.Checked Then
            OutputFile.WriteLine("         <Width>640</Width>")
        ElseIf rb1024.Checked Then
            OutputFile.WriteLine("         <Width>1024</Width>")
        Else
            OutputFile.writeLine("         <Width>" & w & "</Width>")
        End If
        If rb640.Checked Then
            OutputFile.WriteLine("         <Height>480</Height>")
        ElseIf rb1024.Checked Then
            OutputFile.WriteLine("         <Height>768</Height>")
        Else
            OutputFile.writeLine("         <Height>" & h & "</Height>")
        End If

        OutputFile.WriteLine("         <Textures>")
        For i = 0 To imgPart - 1
            OutputFile.WriteLine("                <Link>" & tbTxmp.Text & "_" & i & "</Link>")
        Next i
        OutputFile.WriteLine("       </Textures>")
        OutputFile.WriteLine("  </TXMB>")
        OutputFile.WriteLine("</Oni>")
        OutputFile.Close()

        'end process if the option to create TXMBs is unchecked
        If cbCreateTxmb.Checked = False Or cbCreateTxmb.Enabled = False Then
            Exit Sub
        End If

        Try
            Dim OniSplitArguments As String = "-create """ & Form1.OutputFolderRoot & """ """ & tgt & "\" & tbTxmb.Text & ".xml"""
            Dim wkpath As String = System.IO.Path.GetDirectoryName(Form1.OSpath)
            Form1.GetProcessText(Form1.OSpath, OniSplitArguments, wkpath)
        Catch
            MessageBox.Show("Could not start processError")
        End Try

    End Sub

    Private Sub setStatus()
        'start drawing progress bar
        Dim bmp As Bitmap
        bmp = New Bitmap(pbConversionStatus.ClientRectangle.Width, pbConversionStatus.ClientRectangle.Height)

        For y As Integer = 1 To bmp.Height - 1
            For x As Integer = 1 To bmp.Width - 1
                bmp.SetPixel(x, y, Color.Blue)
            Next
        Next

        'end drawing progress bar
        pbConversionStatus.Image = bmp
    End Sub

    'crop out and save
    Private Function CropBitmap(ByRef bmp As Bitmap, ByVal cropX As Integer, ByVal cropY As Integer, ByVal cropWidth As Integer, ByVal cropHeight As Integer) As Bitmap
        Dim rect As New Rectangle(cropX, cropY, cropWidth, cropHeight)
        Dim cropped As Bitmap = bmp.Clone(rect, bmp.PixelFormat)
        ' This rewrites the text box itself. The XML is written after every tile is cropped, so
        ' its links carry the same TXMP prefix as the tile files.
        If InStr(tbTxmp.Text, "TXMP") <> 1 Then
            tbTxmp.Text = "TXMP" & tbTxmp.Text
        End If

        Dim outputFN As String = tbTxmp.Text
        Dim outEx As String = LCase(System.IO.Path.GetExtension(FN))
        ' Alpha is kept only for a PNG source with the box ticked. Every other case is saved as
        ' JPEG.
        If outEx = ".png" And cbSaveWithAlpha.Checked Then
            outEx = ".png"
        Else
            outEx = ".jpg"
        End If
        ' Rebuilding the folder from its directory and its name points back at tgt itself, so the
        ' tiles land inside it, e.g. "C:\out\data" gives "C:\out\data\TXMPintro1_0.jpg". Path.Combine
        ' joins with the system's separator, which Bitmap.Save needs under Mono.
        Dim imgTgt As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(tgt), System.IO.Path.GetFileNameWithoutExtension(tgt), outputFN & "_" & imgPart & outEx)

        ' The counter goes up only after the name is built, so tiles are numbered from 0. The XML
        ' links loop over 0 to imgPart - 1 and must use the same numbering.
        imgPart += 1

        ' Save cropped as a different file, ignoring the original filetype
        If outEx = ".jpg" Then
            cropped.Save(imgTgt, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf outEx = ".png" Then
            cropped.Save(imgTgt, System.Drawing.Imaging.ImageFormat.Png)
        End If
        cropped.Dispose()

        Try
            Dim OniSplitArguments As String = "-gemipmaps -nouwrap -novwrap "
            Dim txmpFormat As String = ""
            ' This must use the same test as the save format, so an RGBA texture is only asked for
            ' when the tile was saved as PNG.
            If outEx = ".png" And cbSaveWithAlpha.Checked Then
                txmpFormat = "-format:rgba "
            Else
                txmpFormat = "-format:bgr "
            End If
            OniSplitArguments += txmpFormat
            OniSplitArguments += "-large "

            Dim createArguments As String = "-create:txmp """ & Form1.OutputFolderRoot & """ " & OniSplitArguments & " """ & imgTgt & """"
            Dim wkpath As String = System.IO.Path.GetDirectoryName(Form1.OSpath)
            Form1.GetProcessText(Form1.OSpath, createArguments, wkpath)
        Catch
            MessageBox.Show("Could not start processError")
        End Try


    End Function

    Private Sub txmbCreator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbLevelNumber.Enabled = True
        If ComboBox1.Items.Count > 0 Then
            ' Index 3 is "level intro". Setting it raises SelectedIndexChanged, which fills in the
            ' names. If the index is already 3, no event fires and the names stay as they were.
            ComboBox1.SelectedIndex = 3
        End If

    End Sub

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim dialog As New OpenFileDialog()
        dialog.Filter = "jpg and png files (*.jpg, *.png)|*.jpg; *.png"
        dialog.Title = "Select an image file"

        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tbInput.Text = dialog.FileName
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 3
            End If

            preflightTxmb()
        End If

    End Sub

    Private Sub tbInput_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tbInput.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub tbInput_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tbInput.DragDrop
        tbInput.ResetText()
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)

        ' Only the first dropped item is used, and only when its attributes are exactly Archive or
        ' Normal (a plain file, as under Mono). A file that also has another flag set is ignored.
        If System.IO.File.GetAttributes(s(0)) = System.IO.FileAttributes.Archive Or System.IO.File.GetAttributes(s(0)) = System.IO.FileAttributes.Normal Then
            tbInput.Text = s(0)
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 3
            End If

            preflightTxmb()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub ComboBox1_SetPresetNames(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Indexes 3 to 6 are the level entries and "custom" in the designer's item order. The
        ' checks below depend on that order.
        If ComboBox1.SelectedIndex = 3 Or ComboBox1.SelectedIndex = 4 Or ComboBox1.SelectedIndex = 5 Or ComboBox1.SelectedIndex = 6 Then
            tbLevelNumber.Enabled = True
        Else
            tbLevelNumber.Enabled = False
        End If

        If ComboBox1.SelectedIndex = 6 Then
            'custom
            tbTxmb.Text = ""
            tbTxmp.Text = System.IO.Path.GetFileNameWithoutExtension(tbInput.Text)
        ElseIf ComboBox1.SelectedIndex = 5 Then
            'level outro lose
            tbTxmb.Text = "TXMBfail_splash_screen"
            ' The level number is read only when the selection changes.
            tbTxmp.Text = "TXMPfail" & tbLevelNumber.Text
        ElseIf ComboBox1.SelectedIndex = 4 Then
            'level outro win
            tbTxmb.Text = "TXMBwin_splash_screen"
            tbTxmp.Text = "TXMPwin" & tbLevelNumber.Text
        ElseIf ComboBox1.SelectedIndex = 3 Then
            'level intro
            tbTxmb.Text = "TXMBintro_splash_screen"
            tbTxmp.Text = "TXMPintro" & tbLevelNumber.Text
        ElseIf ComboBox1.SelectedIndex = 2 Then
            'options background
            tbTxmb.Text = "TXMBpict_options_background"
            tbTxmp.Text = "TXMPoptions"
        ElseIf ComboBox1.SelectedIndex = 1 Then
            'loadgame (i.e. savepoint) background
            tbTxmb.Text = "TXMBpict_loadgame_background"
            tbTxmp.Text = "TXMPoni_kanji"
        ElseIf ComboBox1.SelectedIndex = 0 Then
            'main menu background
            tbTxmb.Text = "TXMBpict_mainmenu"
            tbTxmp.Text = "TXMPOni_startup"
        End If
    End Sub

    Private Sub rb512_CheckedChanged(sender As Object, e As EventArgs) Handles rb512.CheckedChanged, rb256.CheckedChanged
        If rb512.Checked = True Then
            cbApplyToXSI.Enabled = True
        Else
            cbApplyToXSI.Enabled = False
        End If

    End Sub

    Private Sub tbInput_TextChanged(sender As Object, e As EventArgs) Handles tbInput.TextChanged

    End Sub

End Class
