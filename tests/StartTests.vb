Imports Microsoft.Win32
Imports WindowsApplication11

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub FirstStartAsksForTheAEFolderAndWritesSettings()
        ' A folder that is not named AE is refused and nothing is written.
        Answers.Enqueue(Root)
        ' Root is typed into the input box, but its last folder is named oni-test- plus a GUID
        ' rather than AE, so the start must warn and leave settings.xml absent, since the
        ' constructor deleted it.
        Run(Sub() Start())
        Assert.Contains(Messages, Function(m) m.Contains("AE not found. GUI not functional."))
        Assert.False(File.Exists(SettingsFile))

        ' A folder whose path is not plain ASCII.
        Dim chosen As String = Path.Combine(Root, "Spiele für Oni", "AE")
        ' The ü in the parent folder puts the path outside plain ASCII; the folder itself is named
        ' AE, so this answer is accepted.
        Directory.CreateDirectory(chosen)
        Answers.Enqueue(chosen)
        Run(Sub()
                Dim main = Start()
                Assert.True(main.cbFoundAE.Checked)
                ' The standard output is derived from the chosen folder plus \Tools\OutputFolder,
                ' and the start also creates that folder on disk.
                Assert.Equal(chosen & "\Tools\OutputFolder", main.tbStandardOutput.Text)
            End Sub)
        Assert.Equal(chosen, Setting("AE"))
        Assert.True(Directory.Exists(chosen & "\Tools\OutputFolder"))
    End Sub

    <Fact>
    Public Sub LaterStartRestoresTheOptionsAndFindsOniSplit()
        Dim levelX As String = Path.Combine(Root, "level1_Final")
        Directory.CreateDirectory(levelX)
        ' These values are written as False and True, while untouched elements keep the template's
        ' -1 and 0; RepairCharacterTextures stays -1 and is still expected ticked, so both
        ' spellings must read as booleans.
        WriteSettings("AutomaticCleanup", "False", "RecursiveXmlExport", "True", "OutputToLevelX", "True", "RecentLevelXPlugin", levelX)
        Run(Sub()
                Dim main = Start()
                Assert.False(main.CheckBoxCleanUp.Checked)
                Assert.True(main.CheckBoxRepairCharacterTextures.Checked)
                Assert.True(main.cbRecursiveXmlExport.Checked)
                Assert.Equal(levelX, main.tbLevelX.Text)
                ' With OutputToLevelX set, the shared output root is the recent level X folder.
                Assert.Equal(levelX, Form1.OutputFolderRoot)
                Assert.True(main.cbFoundOniSplit.Checked)
                ' OniSplit.exe is looked for beside the program, and the label shows v plus that
                ' file's version.
                Assert.Equal("v" & FileVersionInfo.GetVersionInfo(Path.Combine(AppLocation, "OniSplit.exe")).FileVersion, main.LabelOniSplitVersion.Text)
            End Sub)
        ' The constructor deleted TemporaryData, so its presence shows that the start recreates
        ' it.
        Assert.True(Directory.Exists(Path.Combine(AppLocation, "TemporaryData")))
    End Sub

    <Fact>
    Public Sub GoneAEFolderIsLookedUpInTheRegistryElseAskedFor()
        Const uninstall As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{B67333BB-1CF9-4EFD-A40B-E25B5CB4C8A7}}_is1"
        ' Without the registry's entry GetAE asks for the folder.
        WriteSettings("AE", Path.Combine(Root, "gone", "AE"))
        ' The settings point at a missing folder and no uninstall key exists, so the start falls
        ' back to the input box, which is answered with the test's AE folder.
        Answers.Enqueue(AE)
        Run(Sub() Assert.True(Start().cbFoundAE.Checked))
        Assert.Equal(AE, Setting("AE"))

        ' The first run saved the folder it found, so the missing one is written back before the
        ' registry is tried.
        WriteSettings("AE", Path.Combine(Root, "gone", "AE"))
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(uninstall)
            ' InstallLocation is Root with a trailing slash, and the AE folder beneath it is
            ' expected to be found.
            key.SetValue("InstallLocation", Root & "/")
        End Using
        Try
            Run(Sub() Assert.True(Start().cbFoundAE.Checked))
        Finally
            ' The key lives in the machine-wide registry, so it is removed even when the run
            ' fails.
            Registry.LocalMachine.DeleteSubKeyTree(uninstall)
        End Try
        Assert.Equal(AE, Setting("AE"))
        ' Messages accumulate across runs, so only the first run's input box may appear.
        Assert.Single(Messages)
    End Sub

    <Fact>
    Public Sub ClickedOptionsAreSavedAndRestoredOnTheNextStart()
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Click(main.CheckBoxCleanUp)
                Click(main.cbRecursiveXmlExport)
                Click(main.cbSmartOutput)
                Click(main.cbCopyToLevel0)
                ' Level 0 and level X are never both ticked.
                Click(main.cbCopyToLevelX)
                Assert.False(main.cbCopyToLevel0.Checked)
            End Sub)
        ' The defaults are cleanup -1 and the other four at 0; each click flips one option, and
        ' ticking level X clears level 0, which gives False, True, True, False, True.
        Assert.Equal({"False", "True", "True", "False", "True"}, {"AutomaticCleanup", "RecursiveXmlExport", "SmartOutput", "OutputToLevel0", "OutputToLevelX"}.Select(AddressOf Setting))
        Run(Sub()
                Dim main = Start()
                Assert.Equal({False, True, True, False, True}, {main.CheckBoxCleanUp, main.cbRecursiveXmlExport, main.cbSmartOutput, main.cbCopyToLevel0, main.cbCopyToLevelX}.Select(Function(box) box.Checked))
            End Sub)
    End Sub

    <Fact>
    Public Sub BasicDataFindsTheAEFolderAndSavesItWithTheAuthor()
        Dim found As String = Root & "\Oni\AE\"
        Directory.CreateDirectory(Path.Combine(Root, "Oni", "AE"))
        WriteSettings()
        ' Pointing SystemDrive at Root makes the search land on Root\Oni\AE\, trailing backslash
        ' included; the variable is process-wide, so it is cleared in Finally.
        Environment.SetEnvironmentVariable("SystemDrive", Root)
        Try
            Run(Sub()
                    Start().getBasicData()
                    Dim data = Forms.basicData
                    Assert.Equal(found, data.tbAePath.Text)
                    Assert.Equal(Environment.UserName, data.tbAuthorName.Text)
                    ' Closing with save writes both fields into settings.xml, which is read back
                    ' after the run.
                    data.btCloseAndSave.PerformClick()
                End Sub)
        Finally
            Environment.SetEnvironmentVariable("SystemDrive", Nothing)
        End Try
        Assert.Equal(found, Setting("AE"))
        Assert.Equal(Environment.UserName, Setting("Author"))
    End Sub
End Class
