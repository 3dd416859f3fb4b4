Imports System.ComponentModel
Imports WindowsApplication11

''' <summary>
''' Where conversions go: the standard output folder and the level plugin folders, packed and run
''' as plugins.
''' </summary>
Public Class OutputTests
    Inherits ProgramTest

    <Fact>
    Public Sub CreationIntoALevelFolderIsPackedAndRunButAnExtractionIsNot()
        Dim level As String = Path.Combine(Root, "level0_Final")
        Directory.CreateDirectory(level)
        Dim xml As String = Input("BINACJBOCharacter.xml", "<Oni />")
        Dim oni As String = Input("TRAMKONCOMidle.oni")
        Dim plugin As String = Path.Combine(AE, "GameDataFolder", "level0_Final.dat")
        ' OutputToLevel0 is True and RecentLevel0Plugin names level0_Final, so conversions are
        ' written into that folder.
        WriteSettings("OutputToLevel0", "True", "RecentLevel0Plugin", level)
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, xml)
                main.btnConvert.PerformClick()
                Assert.True(File.Exists(Path.Combine(level, "BINACJBOCharacter.oni")))
                Assert.True(File.Exists(plugin))
                ' Creating an .oni packs level0_Final.dat and starts run_wind.bat once; the plugin
                ' is then deleted so that its absence at the end shows the extraction did not pack
                ' it again.
                Assert.Equal({"run_wind.bat|" & AE & "|"}, Calls())
                File.Delete(plugin)
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
            End Sub)
        ' The extraction also lands in the level folder, yet no plugin is made.
        Assert.True(File.Exists(Path.Combine(level, "TRAMKONCOMidle.xml")))
        Assert.False(File.Exists(plugin))
    End Sub

    <Fact>
    Public Sub RecursiveXmlExportFollowsItsBox()
        Dim oni As String = Input("TRAMKONCOMidle.oni")
        WriteSettings("RecursiveXmlExport", "True")
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
                Click(main.cbRecursiveXmlExport)
                Drop(main.tbFiles, oni)
                main.btnConvert.PerformClick()
            End Sub)
        ' The log lists the newest first: index 1 is the first conversion, recursive from the
        ' setting, and index 0 the one after the click cleared the box.
        Assert.DoesNotContain("-recursive", LogArguments()(0))
        Assert.Contains(""" -recursive """, LogArguments()(1))
    End Sub

    <Fact>
    Public Sub FolderDroppedOnLevelXBecomesTheOutput()
        Dim level As String = Path.Combine(Root, "level1_Mod")
        Directory.CreateDirectory(level)
        Dim xml As String = Input("BINACJBOCharacter.xml", "<Oni />")
        ' With CreatePlugin at 0, the only recorded call is the folder opened from the menu.
        WriteSettings("OutputToLevel0", "True", "CreatePlugin", "0")
        Run(Sub()
                Dim main = Start()
                Assert.True(RefusesText(main.tbLevel0) And RefusesText(main.tbLevelX))
                Drop(main.tbLevelX, level)
                Assert.Equal(level, main.tbLevelX.Text)
                ' Dropping on the level X box switches the choice from level 0 to level X,
                ' although OutputToLevel0 was True in the settings.
                Assert.False(main.cbCopyToLevel0.Checked)
                Assert.True(main.cbCopyToLevelX.Checked)
                Drop(main.tbFiles, xml)
                main.btnConvert.PerformClick()
                main.OpenDirectory2ToolStripMenuItem.PerformClick()
            End Sub)
        ' Setting is called for each name in order, so the three values line up with the three
        ' names.
        Assert.Equal({level, "True", "False"}, {"RecentLevelXPlugin", "OutputToLevelX", "OutputToLevel0"}.Select(AddressOf Setting))
        Assert.True(File.Exists(Path.Combine(level, "BINACJBOCharacter.oni")))
        Assert.EndsWith("|" & level, Calls().Single())
    End Sub

    <Fact>
    Public Sub Level0MenuIsDisabledWhileTheBoxIsEmptyAndBuildsAndRunsThePlugin()
        Dim level As String = Path.Combine(Root, "level0_Mod")
        Directory.CreateDirectory(level)
        File.WriteAllText(Path.Combine(level, "BINACJBOCharacter.oni"), "data")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                ' Raising OnOpening stands for opening the context menu; with the level 0 box
                ' empty both items are disabled.
                Raise(main.ctxTbLevel0plugin, "OnOpening", New CancelEventArgs())
                Assert.False(main.ctxtItemRestoreLevel0plugin.Enabled)
                Assert.False(main.OpenDirectoryToolStripMenuItem.Enabled)
                Drop(main.tbLevel0, level)
                Raise(main.ctxTbLevel0plugin, "OnOpening", New CancelEventArgs())
                Assert.True(main.ctxtItemRestoreLevel0plugin.Enabled)
                main.OpenDirectoryToolStripMenuItem.PerformClick()
                main.BuildAndRunOniToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal(level, Setting("RecentLevel0Plugin"))
        Assert.True(File.Exists(Path.Combine(AE, "GameDataFolder", "level0_Mod.dat")))
        ' Each call is cut to its program plus, for explorer, the part from its last "|" and
        ' otherwise everything from the first "|": "explorer.exe|a|b" gives "explorer.exe|b";
        ' sorting then puts explorer first.
        Assert.Equal({"explorer.exe|" & level, "run_wind.bat|" & AE & "|"}, Calls(2).Select(Function(c) c.Substring(0, c.IndexOf("|"c)) & If(c.StartsWith("explorer"), c.Substring(c.LastIndexOf("|"c)), c.Substring(c.IndexOf("|"c)))).OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub StandardOutputDropIsSavedAndRestoreBringsBackTheDefault()
        Dim other As String = Path.Combine(Root, "other")
        Directory.CreateDirectory(other)
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Assert.True(RefusesText(main.tbStandardOutput))
                Drop(main.tbStandardOutput, other)
                ' The dropped folder is saved as a setting at once, before Run ends.
                Assert.Equal(other, Setting("CustomizedStandardOutput"))
                main.RestoreDefaultFolderToolStripMenuItem.PerformClick()
                ' Restore puts the default Output back in the box; the setting and the folder
                ' opened by showOutputFolder must match it after Run.
                Assert.Equal(Output, main.tbStandardOutput.Text)
                main.showOutputFolder.PerformClick()
            End Sub)
        Assert.Equal(Output, Setting("CustomizedStandardOutput"))
        Assert.EndsWith("|" & Output, Calls().Single())
    End Sub
End Class
