Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Xml.Linq

''' <summary>
''' Images made into textures: one image with the texture options and an env map, and the TXMB
''' creator's tiles.
''' </summary>
Public Class TextureTests
    Inherits ProgramTest

    ''' <summary>
    ''' A blank PNG of the given size overwrites the placeholder text that Input writes under
    ''' Root\in, so only the dimensions differ between images.
    ''' </summary>
    Private Function Image(name As String, width As Integer, height As Integer) As String
        Dim file As String = Input(name)
        Using picture As New Bitmap(width, height)
            picture.Save(file, ImageFormat.Png)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub ImageBecomesATextureWithTheOptionsAndTheEnvMapDroppedOnItsBox()
        Dim wall As String = Image("wall.png", 8, 8)
        ' The env map's content is Input's placeholder text, not image data.
        Dim shine As String = Input("shine.tga")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                Drop(main.tbFiles, wall)
                Assert.True(RefusesText(main.TextBoxEnvMap))
                Drop(main.TextBoxEnvMap, shine)
                ' The drop shows only the file name, without its folder or extension.
                Assert.Equal("shine", main.TextBoxEnvMap.Text)
                Assert.True(main.radioTexARGB32.Checked)
                main.btnConvert.PerformClick()
            End Sub)
        ' format:rgba matches the ARGB32 choice and envmap:shine matches the box's text; the
        ' image's quoted path comes last, and And evaluates all three checks.
        Assert.Contains(LogArguments(), Function(a) a.StartsWith("-create:txmp") And a.Contains("-gemipmaps -format:rgba -envmap:shine -large") And a.EndsWith("""" & wall & """"))
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TXMPwall.oni")))
        ' The dropped env map gets its own TXMP file beside the wall texture.
        Assert.True(File.Exists(Path.Combine(AE, "Tools", "OutputFolder", "TXMPshine.oni")))
    End Sub

    <Fact>
    Public Sub TxmbCreatorCutsADroppedSplashScreenIntoTiles()
        Dim intro As String = Image("intro.png", 640, 480)
        Dim small As String = Image("small.png", 300, 200)
        Dim output As String = Path.Combine(AE, "Tools", "OutputFolder")
        WriteSettings()
        Run(Sub()
                Dim main = Start()
                main.TXMBToolStripMenuItem.PerformClick()
                Dim creator = Forms.txmbCreator
                Assert.True(RefusesText(creator.tbInput))
                Drop(creator.tbInput, small)
                ' Converting the 300x200 image raises the size message that is asserted after the
                ' run; the next drop replaces the input.
                creator.btConvertTxmb.PerformClick()
                Drop(creator.tbInput, intro)
                ' The 640x480 drop selects the 640 size and names the TXMB after the file plus
                ' _splash_screen.
                Assert.True(creator.rb640.Checked)
                Assert.Equal("TXMBintro_splash_screen", creator.tbTxmb.Text)
                creator.btConvertTxmb.PerformClick()
            End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Image isn't 640x480 or 1024x768"))
        ' The 640x480 image is expected as six tiles, TXMPintro1_0 to TXMPintro1_5, each present
        ' as both .jpg and .oni.
        Dim tiles = Enumerable.Range(0, 6).Select(Function(i) "TXMPintro1_" & i)
        Assert.All(tiles, Sub(tile) Assert.True(File.Exists(Path.Combine(output, tile & ".jpg")) And File.Exists(Path.Combine(output, tile & ".oni")), tile))
        Dim txmb = XDocument.Load(Path.Combine(output, "TXMBintro_splash_screen.xml")).Root.Element("TXMB")
        Assert.Equal({"640", "480"}, {txmb.Element("Width").Value, txmb.Element("Height").Value})
        ' The links must list the tiles in index order, because Assert.Equal compares the
        ' sequences element by element.
        Assert.Equal(tiles, txmb.Descendants("Link").Select(Function(l) l.Value))
        Assert.True(File.Exists(Path.Combine(output, "TXMBintro_splash_screen.oni")))
    End Sub
End Class
