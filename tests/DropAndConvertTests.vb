Imports System.Xml.Linq
Imports WindowsApplication11

''' <summary>
''' Files or a folder dropped onto the file list, then Convert through the OniSplit stand-in.
''' </summary>
Public Class DropAndConvertTests
    Inherits ProgramTest

    ''' <summary>
    ''' Reads the conversion choices the main form offers in list order, so the assertions compare
    ''' order as well as content; Cast(Of String) throws if an item is not a string.
    ''' </summary>
    Private Function Entries(main As Form1) As String()
        Return main.ComboBoxTypes.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' Two drops and two conversions run in one session, each with the type chosen just before its
    ''' Convert, so "TGA + XML" must yield both TXMPfloor.xml and TXMPfloor.tga and "WAV_for_PC"
    ''' must yield SNDDshot.wav.
    ''' </summary>
    <Fact>
    Public Sub OniFileOffersItsConversionsAndExtractsXml()
        Dim oni As String = Input("TXMPfloor.oni")
        Dim sound As String = Input("SNDDshot.oni")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, oni)
                ' A dropped file is listed followed by a Windows line break, so one drop gives
                ' exactly the path plus CR LF.
                Assert.Equal(oni & vbCrLf, main.tbFiles.Text)
                Assert.Equal({"XML", "TGA + XML", "TGA", "DDS", "PNG", "JPG", "WAV_for_PC", "AIF_for_MAC", "TXT", "DAE", "OBJ"}, Entries(main))
                Assert.Equal("XML", main.ComboBoxTypes.SelectedItem)
                main.ComboBoxTypes.SelectedItem = "TGA + XML"
                main.btnConvert.PerformClick()
                Drop(main.tbFiles, sound)
                main.ComboBoxTypes.SelectedItem = "WAV_for_PC"
                main.btnConvert.PerformClick()
            End Sub)
        ' Results are checked after Run returns, in Tools\OutputFolder under AE.
        Dim output As String = Path.Combine(AE, "Tools", "OutputFolder")
        Assert.True(File.Exists(Path.Combine(output, "TXMPfloor.xml")))
        Assert.True(File.Exists(Path.Combine(output, "TXMPfloor.tga")))
        Assert.True(File.Exists(Path.Combine(output, "SNDDshot.wav")))
    End Sub

    <Fact>
    Public Sub EachKindOfSingleFileOffersWhatConvertHandles()
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                ' And rather than AndAlso makes both RefusesText calls run even when the first
                ' gives False.
                Assert.True(RefusesText(main) And RefusesText(main.tbFiles))
                Drop(main.tbFiles, Input("level1.dat"))
                Assert.Equal({"XML", "ONI", "XML+DAE+TGA", "ONI+XML+DAE+TGA"}, Entries(main))
                Drop(main.tbFiles, Input("subtitles.txt"))
                Assert.Equal({"ONI"}, Entries(main))
                ' gbTex follows the kind of the last file dropped: it is disabled after the .txt
                ' and enabled after the .PNG.
                Assert.False(main.gbTex.Enabled)
                Drop(main.tbFiles, Input("wall.PNG"))
                Assert.Equal({"ONI"}, Entries(main))
                Assert.True(main.gbTex.Enabled)
                ' A file of another kind offers nothing; after Reset, Convert has nothing to convert.
                Drop(main.tbFiles, Input("notes.doc"))
                ' An unknown extension leaves the list empty rather than keeping the PNG's entries
                ' from the drop before.
                Assert.Empty(Entries(main))
                main.btnReset.PerformClick()
                main.btnConvert.PerformClick()
            End Sub)
        ' Checked after Run, this only requires the message to be among those recorded, not to be
        ' the last.
        Assert.Contains(Messages, Function(m) m.Contains("There's nothing to convert."))
    End Sub

    <Fact>
    Public Sub TwoTgasMakeAnAnimatedTextureInTheOrderChosen()
        ' The frames lie in a folder with an accented name, and their full paths must still come
        ' back unchanged in the Image elements.
        Dim first As String = Input(Path.Combine("flammé", "fire_01.tga"), "one")
        Dim second As String = Input(Path.Combine("flammé", "fire_02.tga"), "two")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, first, second)
                Assert.Equal({"ONI"}, Entries(main))
                Dim maker = Forms.textureMaker
                Assert.True(maker.Visible)
                ' The texture name is the shared stem: "fire_01" and "fire_02" give "fire", which
                ' also names TXMPfire.xml and TXMPfire.oni below.
                Assert.Equal("fire", maker.tbTexFileName.Text)
                ' The second frame is moved to the top.
                maker.dgvTex.Rows(1).Selected = True
                ' With row 1 selected, Up swaps the two frames, so the order becomes second,
                ' first.
                maker.btTexUp.PerformClick()
                maker.btTexReady.PerformClick()
                main.btnConvert.PerformClick()
            End Sub)
        ' TXMPfire.xml must still exist in TemporaryData once Run ends; its Image elements give
        ' the frames in their order in the file.
        Dim images = XDocument.Load(Path.Combine(AppLocation, "TemporaryData", "TXMPfire.xml")).Descendants("Image").Select(Function(i) i.Value)
        Assert.Equal({second, first}, images)
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TXMPfire.oni")))
    End Sub

    <Fact>
    Public Sub TramWithOnccExportsADaeWithTheCharacterTextures()
        Dim tram As String = Input("TRAMKONCOMidle.oni")
        Dim body As String = Input("ONCCkonoko.oni")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, tram, body)
                Assert.Equal({"DAE"}, Entries(main))
                main.btnConvert.PerformClick()
            End Sub)
        Dim dae = XDocument.Load(Path.Combine(AE, "Tools", "OutputFolder", "TRAMKONCOMidle.dae")).Root
        ' The DAE's top-level elements must appear in exactly this order, and none may be missing
        ' or added.
        Assert.Equal({"asset", "library_images", "library_effects", "library_materials", "library_animations", "library_visual_scenes", "scene"}, dae.Elements().Select(Function(e) e.Name.LocalName))
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "images", "konoko.tga")))
        ' TemporaryData must be empty afterwards, unlike the texture case above, whose
        ' TXMPfire.xml stays.
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(AppLocation, "TemporaryData")))
    End Sub

    <Fact>
    Public Sub SeveralTramsWithOnccAreMergedInTheOrderChosen()
        Dim run1 As String = Input("TRAMKONCOMrun1.oni")
        Dim run2 As String = Input("TRAMKONCOMrun2.oni")
        Dim body As String = Input("ONCCkonoko.oni")
        ' WriteSettings takes name and value pairs; here RepairCharacterTextures is set to 0.
        WriteSettings("RepairCharacterTextures", "0")
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, run1, run2, body)
                Assert.Equal({"DAE"}, Entries(main))
                Dim merge = Forms.onccAnimMerge
                ' The merge window lists only the TRAMs, in drop order; the ONCC is not a row.
                Assert.Equal({run1, run2}, merge.dgvTex.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                ' Up and Down do nothing while no row is selected.
                merge.dgvTex.ClearSelection()
                merge.btTexUp.PerformClick()
                merge.btTexDown.PerformClick()
                merge.dgvTex.Rows(0).Selected = True
                ' Moving row 0 down swaps run1 and run2, so run2 leads the command line.
                merge.btTexDown.PerformClick()
                merge.btTexReady.PerformClick()
                main.btnConvert.PerformClick()
            End Sub)
        ' The single OniSplit call ends with the TRAMs quoted in the chosen order, then
        ' -anim-merge and the body; the DAE is named after the first of them, TRAMKONCOMrun2.
        Assert.EndsWith("""" & run2 & """ """ & run1 & """ -anim-merge -anim-body:""" & body & """", LogArguments().Single())
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TRAMKONCOMrun2.dae")))
    End Sub

    <Fact>
    Public Sub ObjWithAnMtlBecomesAModelWithItsTexture()
        Dim obj As String = Input("box.obj", "v 0 0 0")
        ' map_Kd names ./tex/wall.tga relative to the MTL's folder; the next line creates that
        ' file.
        Dim mtl As String = Input("box.mtl", "newmtl box" & vbLf & "map_Kd ./tex/wall.tga" & vbLf)
        Input(Path.Combine("tex", "wall.tga"))
        ' A texture named without "./" lies beside the MTL; one that is missing still gives its name.
        Dim plain As String = Input(Path.Combine("plain", "box.mtl"), "map_Kd stone.tga" & vbLf)
        Input(Path.Combine("plain", "stone.tga"))
        Dim missing As String = Input(Path.Combine("missing", "box.mtl"), "map_Kd ./rust.tga" & vbLf)
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, obj, mtl)
                Assert.Equal({"ONI"}, Entries(main))
                main.btnConvert.PerformClick()
                ' The same OBJ is paired with each other MTL in turn, giving three model creations
                ' in all.
                For Each other In {plain, missing}
                    Drop(main.tbFiles, obj, other)
                    main.btnConvert.PerformClick()
                Next
            End Sub)
        ' For each -create:m3gm call this takes the word after " -tex:" up to the next space, so
        ' "... -tex:wall x" gives "wall".
        Dim models = LogArguments().Where(Function(a) a.Contains("-create:m3gm")).Select(Function(a) a.Split({" -tex:"}, StringSplitOptions.None)(1).Split(" "c)(0))
        ' The runs were wall, stone, rust; the log lists the newest first, so they read back as
        ' rust, stone, wall.
        Assert.Equal({"rust", "stone", "wall"}, models)
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "M3GMbox.oni")))
        ' No TXMP is expected for the missing rust.tga, yet its name still reached -tex: above.
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TXMPwall.oni")))
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TXMPstone.oni")))
    End Sub

    <Fact>
    Public Sub Level0FolderIsRecordedConvertedPackedAndRun()
        Dim level As String = Path.Combine(Root, "mods", "level0_Test")
        Directory.CreateDirectory(level)
        File.WriteAllText(Path.Combine(level, "BINACJBOCharacter.xml"), "<Oni />")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, level)
                ' Dropping a folder on the file box also fills the level 0 box with it.
                Assert.Equal(level, main.tbLevel0.Text)
                Assert.Equal({"XML", "ONI"}, Entries(main))
                ' For a folder ONI is preselected, not XML as for a single .oni file.
                Assert.Equal("ONI", main.ComboBoxTypes.SelectedItem)
                main.btnConvert.PerformClick()
            End Sub)
        Assert.Equal(level, Setting("RecentLevel0Plugin"))
        Assert.True(File.Exists(Path.Combine(level, "BINACJBOCharacter.oni")))
        Assert.True(File.Exists(Path.Combine(AE, "GameDataFolder", "level0_Test", "BINACJBOCharacter.oni")))
        Assert.True(File.Exists(Path.Combine(AE, "GameDataFolder", "level0_Test.dat")))
        ' The first recorded call is run_wind.bat with AE in the next field, after the level was
        ' packed into level0_Test.dat.
        Assert.Contains("run_wind.bat|" & AE & "|", Calls()(0))
    End Sub
End Class
