
''' <summary>
''' ConversionLog.xml and the menus and Tools buttons of the main window.
''' </summary>
Public Class LogAndMenuTests
    Inherits ProgramTest

    <Fact>
    Public Sub FailedConversionIsLoggedWithItsErrorAndTheLogOpened()
        Dim gone As String = Input("TRAMgone.oni")
        Dim oni As String = Input("TRAMKONCOMidle.oni")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                ' A program that fills its error output before it ends its standard output, called
                ' first, so that the log is started with its non-ASCII text.
                Form1.GetProcessText("/bin/sh", "-c ""head -c 200000 /dev/zero | tr '\0' e >&2; echo done"" été", Root)
                Drop(main.tbFiles, gone)
                ' The file is gone before Convert, so OniSplit fails with "Input file not found",
                ' which the log keeps under StandardError.
                File.Delete(gone)
                main.btnConvert.PerformClick()
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
            End Sub)
        ' The newest entry is at the top.
        Assert.Equal(3, LogEntries().Length)
        ' Index 0 is the last conversion, 1 the failed one, 2 the sh call made first.
        Assert.Contains(oni, LogEntries()(0).Element("Arguments").Value)
        Assert.Contains("Input file not found", LogEntries()(1).Element("StandardError").Value)
        ' The arguments come back with their accents, and StandardError holds all 200000
        ' characters, so none of the error output was lost.
        Assert.Equal({"-c ""head -c 200000 /dev/zero | tr '\0' e >&2; echo done"" été", "200000"}, {LogEntries()(2).Element("Arguments").Value, CStr(LogEntries()(2).Element("StandardError").Value.Length)})
        ' Exactly one external launch is recorded, and its last field is
        ' AppLocation\ConversionLog.xml.
        Assert.EndsWith("|" & AppLocation & "\ConversionLog.xml", Calls().Single())
    End Sub

    <Fact>
    Public Sub DeletedOrBrokenLogIsStartedAfreshByTheNextConversion()
        Dim oni As String = Input("TRAMKONCOMidle.oni")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
                Assert.True(File.Exists(LogFile))
                ' After the menu deletes the log, the next conversion must start a new one holding
                ' a single entry.
                main.DeleteLogToolStripMenuItem.PerformClick()
                Assert.False(File.Exists(LogFile))
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
                Assert.Single(LogEntries())
                ' Text that is not XML makes the log unreadable; the next conversion replaces it
                ' instead of failing, again leaving one entry.
                File.WriteAllText(LogFile, "not a log")
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
            End Sub)
        Assert.Single(LogEntries())
    End Sub

    <Fact>
    Public Sub MenusOpenTheGameDataTheSettingsTheLogAndTheTemporaryFolder()
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                main.OpenAEGDFToolStripMenuItem.PerformClick()
                main.SettingsToolStripMenuItem.PerformClick()
                main.ShowLogToolStripMenuItem.PerformClick()
                main.TemporaryDataFolderToolStripMenuItem.PerformClick()
                main.HelpToolStripMenuItem.PerformClick()
                main.CreditsToolStripMenuItem.PerformClick()
            End Sub)
        ' Each recorded call is split on "|"; field 0 gives the program and field 2 the folder or
        ' file it opened.
        Dim opened = Calls(4).Select(Function(c) c.Split("|"c)(0) & " " & c.Split("|"c)(2))
        Dim expected = {"explorer.exe " & AE & "\GameDataFolder", "explorer.exe " & AppLocation & "\TemporaryData",
                        "notepad.exe " & AppLocation & "\ConversionLog.xml", "notepad.exe " & AppLocation & "\settings.xml"}
        ' Both sides are sorted, so the order in which the menu items launched programs does not
        ' matter.
        Assert.Equal(expected.OrderBy(Function(c) c), opened.OrderBy(Function(c) c))
        ' Help and Credits show message boxes rather than launching a program, so they are checked
        ' through Messages.
        Assert.Contains(Messages, Function(m) m.Contains("""Convert to:"""))
        Assert.Contains(Messages, Function(m) m.Contains("Thanks goes to:"))
    End Sub

    <Fact>
    Public Sub ToolsButtonsOpenTheXmlEditorAndTheBslEditorWhichCommentsOutLines()
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Click(main.btXmlEditor)
                Assert.True(Forms.xmlEditor.Visible)
                Assert.Equal("XML editor", Forms.xmlEditor.Text)

                Click(main.btBslScriptEditor)
                Dim editor = Forms.BslScriptEditor
                Assert.True(editor.Visible)
                editor.RichTextBox1.Text = "var int a = 0;" & vbLf & "a = 1;"
                editor.RichTextBox1.SelectAll()
                editor.CommentOutToolStripMenuItem.PerformClick()
                ' Comment out puts "#" at the start of every selected line, and Uncomment removes
                ' it, restoring the text exactly.
                Assert.Equal("#var int a = 0;" & vbLf & "#a = 1;", editor.RichTextBox1.Text)
                editor.RichTextBox1.SelectAll()
                editor.UncommentToolStripMenuItem.PerformClick()
                Assert.Equal("var int a = 0;" & vbLf & "a = 1;", editor.RichTextBox1.Text)

                ' A snippet goes in while the clipboard holds no text.
                Clipboard.Clear()
                editor.RichTextBox1.Text = ""
                editor.BoolToolStripMenuItem.PerformClick()
                ' StartsWith leaves room for whatever follows the snippet in the box.
                Assert.StartsWith("var bool vname = truefalse;", editor.RichTextBox1.Text)
                ' A document tab made from the "+" tab takes typing without a message.
                editor.tcBslDocuments.SelectedIndex = 1
                ' Clicking the selected "+" tab at index 1 adds a document tab before it, so three
                ' tabs result, "   +" still last.
                Raise(editor.tcBslDocuments, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Dim document = editor.tcBslDocuments.TabPages(1).Controls("RichTextBox1")
                document.Text = "ab"
                Raise(document, "OnKeyDown", New KeyEventArgs(Keys.B))
                ' Both document tabs carry "*" once their text has been changed.
                Assert.Equal({"NewDocument*", "NewDocument*", "   +"}, editor.tcBslDocuments.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
            End Sub)
        ' Messages must be empty: none of these steps, including the key press in the new tab, may
        ' show a message box.
        Assert.Empty(Messages)
    End Sub
End Class
