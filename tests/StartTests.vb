Imports Microsoft.Win32
Imports WindowsApplication11

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub FirstStartAsksForTheAEFolderAndWritesSettings()
        ' A folder that is not named AE is refused and nothing is written.
        Answers.Enqueue(Root)
        Run(Sub() Start())
        Assert.Contains(Messages, Function(m) m.Contains("AE not found. GUI not functional."))
        Assert.False(File.Exists(SettingsFile))

        Answers.Enqueue(AE)
        Run(Sub()
                Dim main = Start()
                Assert.True(main.cbFoundAE.Checked)
                Assert.Equal(Output, main.tbStandardOutput.Text)
            End Sub)
        Assert.Equal(AE, Setting("AE"))
        Assert.True(Directory.Exists(Output))
    End Sub

    <Fact>
    Public Sub LaterStartRestoresTheOptionsAndFindsOniSplit()
        Dim levelX As String = Path.Combine(Root, "level1_Final")
        Directory.CreateDirectory(levelX)
        WriteSettings("AutomaticCleanup", "False", "RecursiveXmlExport", "True", "OutputToLevelX", "True", "RecentLevelXPlugin", levelX)
        Run(Sub()
                Dim main = Start()
                Assert.False(main.CheckBoxCleanUp.Checked)
                Assert.True(main.CheckBoxRepairCharacterTextures.Checked)
                Assert.True(main.cbRecursiveXmlExport.Checked)
                Assert.Equal(levelX, main.tbLevelX.Text)
                Assert.Equal(levelX, Form1.OutputFolderRoot)
                Assert.True(main.cbFoundOniSplit.Checked)
                Assert.Equal("v" & FileVersionInfo.GetVersionInfo(Path.Combine(AppLocation, "OniSplit.exe")).FileVersion, main.LabelOniSplitVersion.Text)
            End Sub)
        Assert.True(Directory.Exists(Path.Combine(AppLocation, "TemporaryData")))
    End Sub
End Class
