' Starts the main form by checking a remote XML feed for a newer release, attaching hover
' tooltips, reading settings.xml through a late-bound MSXML document, and setting the class fields
' AEpath, gdf, OutputFolderRoot and temporaryData. OutputFolderRoot is reassigned several times in
' a row, and each later block can override the earlier ones, so the order of the blocks in
' Form1_Load decides the final output folder. getBasicData fills the basicData form and probes a
' fixed series of places for the AE folder, stopping at the first one found.
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.XPath
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The update check is best effort. Any failure, such as no network, a missing element or
        ' attribute, or an unparsable version string, ends in the empty Catch and leaves the title
        ' as it was.
        Try
            Dim xDoc As XDocument
            ' When the user name matches, no document is loaded, so the lookup below throws into
            ' the Catch and the check is skipped.
            If Not Environment.UserName = "ToolAuthor" Then xDoc = XDocument.Load("http://tools.example/programs/programs.xml")
            Dim ApplicationInfo = xDoc.XPathSelectElements("//simpleOniSplitGui")
            ' The axis property reads the version attribute of the first matching element, or
            ' gives Nothing if there is none, which then makes New Version throw.
            Dim ApplicationVersion As String = ApplicationInfo.@version
            ' The running version comes from the window title: "Simple OniSplit GUI v1.9" becomes
            ' "1.9".
            Dim ownVersion As String = Replace(Me.Text, "Simple OniSplit GUI v", "")
            Dim versions() As String = {ownVersion, ApplicationVersion}
            ' Versions are compared as version numbers, so the one that sorts last counts as newer:
            ' with "1.9" and "1.10", "1.10" ends up at index 1.
            Array.Sort(versions, Function(a, b) New Version(a).CompareTo(New Version(b)))
            ' The title is marked only when the remote version sorts last and differs from the
            ' running one, so equal versions add nothing.
            If versions(1) = ApplicationVersion And Not ownVersion = ApplicationVersion Then Me.Text += " (Update available: v" & ApplicationVersion & ")" Else
        Catch ex As Exception
        End Try

        AppLocation = Application.StartupPath
        ' Stops the first texture grid column from being re-sorted by header clicks.
        textureMaker.dgvTex.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Dim tt As New ToolTip()
        ' ShowAlways shows the tip even when the form is not active, and AutoPopDelay keeps it up
        ' for 30000 ms, which is 30 seconds. The same setup is repeated for each tooltip below.
        tt.ShowAlways = True
        tt.AutoPopDelay = 30000
        tt.SetToolTip(cbTexLarge, "TXMP is allowed to be saved with 512x512 pixels instead of 256x256 as maximum.")
        Dim tt2 As New ToolTip()
        tt2.ShowAlways = True
        tt2.AutoPopDelay = 30000
        tt2.SetToolTip(CheckBoxCopyToPlugin, "Dropped level folders and single oni files with ""output to plugin folder"" are converted to dat files.")
        Dim tt3 As New ToolTip()
        tt3.ShowAlways = True
        tt3.AutoPopDelay = 30000
        tt3.SetToolTip(CheckBoxRepairCharacterTextures, "Character DAE will be patched to have textures." & vbNewLine _
                & "Otherwise ONCC with non-native TRAM export will come without texutures." & vbNewLine _
               & "This doesn't work with TRAMs in combination with TRBS.")

        Dim tt4 As New ToolTip()
        tt4.ShowAlways = True
        tt4.AutoPopDelay = 30000
        tt4.SetToolTip(cbRecursiveXmlExport, "Exports all linked files as XML as well. Works only for pure XML conversions.")


        Dim xmldoc As Object
        ' A late-bound COM object, so the selectNodes, item and text calls below are resolved at
        ' run time.
        xmldoc = CreateObject("Microsoft.XMLDOM")
        xmldoc.Async = "False"
        Dim settingFilePath As String = AppLocation & "\settings.xml"
        ' A missing settings file is created first. If createSettings reports "notOk", the rest of
        ' loading is skipped, including the temporary folder and getOniSplit.
        If Not System.IO.File.Exists(settingFilePath) Then
            Dim notOk As String = createSettings()
            If notOk = "notOk" Then
                MsgBox("AE not found. GUI not functional.")
                Exit Sub
            End If
        End If
        xmldoc.Load(settingFilePath)

        Dim nodes As Object = xmldoc.selectNodes("settings/AE")
        ' The stored AE folder is the text of the first settings/AE node.
        Dim savedAE = nodes.item(0).text

        ' A saved AE folder that no longer exists falls through to GetAE instead of loading the
        ' other settings.
        If IO.Directory.Exists(savedAE) Then
            AEpath = savedAE
            gdf = savedAE & "\GameDataFolder"
            cbFoundAE.Checked = True
            OutputFolderRoot = AEpath & "\Tools\OutputFolder"
            If Not IO.Directory.Exists(OutputFolderRoot & "\") Then IO.Directory.CreateDirectory(OutputFolderRoot)
            ' The stored text is converted to Boolean at run time, so values such as "True" and
            ' "False" set the check boxes.
            CheckBoxCleanUp.Checked = xmldoc.selectNodes("settings/AutomaticCleanup").item(0).text
            CheckBoxRepairCharacterTextures.Checked = xmldoc.selectNodes("settings/RepairCharacterTextures").item(0).text
            CheckBoxCopyToPlugin.Checked = xmldoc.selectNodes("settings/CreatePlugin").item(0).text
            CheckBoxTestPlugin.Checked = xmldoc.selectNodes("settings/TestPlugin").item(0).text
            tbStandardOutput.Text = xmldoc.selectNodes("settings/CustomizedStandardOutput").item(0).text
            cbRecursiveXmlExport.Checked = xmldoc.selectNodes("settings/RecursiveXmlExport").item(0).text
            cbCopyToLevel0.Checked = xmldoc.selectNodes("settings/OutputToLevel0").item(0).text
            cbCopyToLevelX.Checked = xmldoc.selectNodes("settings/OutputToLevelX").item(0).text
            cbSmartOutput.Checked = xmldoc.selectNodes("settings/SmartOutput").item(0).text
            ' A custom output folder is used only if it exists. Otherwise the text box shows the
            ' default folder under AE.
            If IO.Directory.Exists(tbStandardOutput.Text & "\") Then
                OutputFolderRoot = tbStandardOutput.Text
            Else
                tbStandardOutput.Text = OutputFolderRoot
            End If
            ' Guards against an empty text box or root and restores the default AE output folder,
            ' creating it if needed.
            If tbStandardOutput.Text = "" Or OutputFolderRoot = "" Then
                OutputFolderRoot = AEpath & "\Tools\OutputFolder"
                If Not IO.Directory.Exists(OutputFolderRoot & "\") Then IO.Directory.CreateDirectory(OutputFolderRoot)
                tbStandardOutput.Text = OutputFolderRoot
            End If
            tbLevel0.Text = xmldoc.selectNodes("settings/RecentLevel0Plugin").item(0).text
            tbLevelX.Text = xmldoc.selectNodes("settings/RecentLevelXPlugin").item(0).text

        Else
            GetAE()

        End If
        ' The temporary folder always sits next to the executable, not under AE.
        temporaryData = AppLocation & "\TemporaryData"
        If Not IO.Directory.Exists(temporaryData) Then IO.Directory.CreateDirectory(temporaryData)
        getOniSplit()

        ' Re-checks the output text box after getOniSplit and falls back to the AE default folder
        ' if the path is gone.
        If Not AEpath = "" Then
            If Not IO.Directory.Exists(tbStandardOutput.Text) Then
                OutputFolderRoot = AEpath & "\Tools\OutputFolder"
                If Not IO.Directory.Exists(OutputFolderRoot & "\") Then IO.Directory.CreateDirectory(OutputFolderRoot)
            End If
        End If

        ' Last resort when no output folder exists, for example when AEpath is empty: use
        ' OutputFolder beside the executable.
        If Not IO.Directory.Exists(OutputFolderRoot) Then
            IO.Directory.CreateDirectory(AppLocation & "\OutputFolder")
            OutputFolderRoot = AppLocation & "\OutputFolder"
        End If
        If cbCopyToLevel0.Checked Then
            ' Appending "\" makes the length test true for any non-empty text. For example, ""
            ' gives Len("\") = 1 and fails, while "X" gives 2 and passes.
            If IO.Directory.Exists(tbLevel0.Text) And Len(tbLevel0.Text & "\") > 1 Then
                OutputFolderRoot = tbLevel0.Text
            Else
                ' A missing level0_Alpha folder is created and used. If it exists, the inner test
                ' on the next branch holds, so it is used as well.
                If Not IO.Directory.Exists(AEpath & "\Tools\OutputFolder\level0_Alpha") Then
                    OutputFolderRoot = AEpath & "\Tools\OutputFolder\level0_Alpha"
                    IO.Directory.CreateDirectory(OutputFolderRoot)
                Else
                    If IO.Directory.Exists(AEpath & "\Tools\OutputFolder\level0_Alpha") Then OutputFolderRoot = AEpath & "\Tools\OutputFolder\level0_Alpha" Else OutputFolderRoot = tbStandardOutput.Text
                End If
            End If
        End If


        ' Runs after the level 0 block, so when both boxes are checked the level X folder wins.
        If cbCopyToLevelX.Checked Then
            If IO.Directory.Exists(tbLevelX.Text) And Len(tbLevelX.Text & "\") > 1 Then
                OutputFolderRoot = tbLevelX.Text
            Else
                If Not IO.Directory.Exists(AEpath & "\Tools\OutputFolder\level1_Alpha") Then
                    OutputFolderRoot = AEpath & "\Tools\OutputFolder\level1_Alpha"
                    IO.Directory.CreateDirectory(OutputFolderRoot)
                Else
                    If IO.Directory.Exists(AEpath & "\Tools\OutputFolder\level1_Alpha") Then OutputFolderRoot = AEpath & "\Tools\OutputFolder\level1_Alpha" Else OutputFolderRoot = tbStandardOutput.Text
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows basicData on top, prefills the author name with the Windows user name, and fills the
    ''' AE path from GetInstallLocation. If that is empty, each later probe runs only while the path
    ''' is still empty, so the first hit wins.
    ''' </summary>
    Sub getBasicData()
        basicData.Show()
        basicData.TopMost = True
        basicData.tbAuthorName.Text = Environment.UserName
        basicData.tbAePath.Text = GetInstallLocation()
        If basicData.tbAePath.Text = "" Then
            Try
                ' The first Oni.lnk found anywhere under the all-users Start Menu is used. If none
                ' is found, indexing (0) throws and the empty Catch moves on to the next probe.
                Dim lnkf As String = My.Computer.FileSystem.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartMenu), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "Oni.lnk")(0)
                If IO.File.Exists(lnkf) Then
                    ' WshShell.CreateShortcut opens the existing shortcut so its target can be
                    ' read. A target of "C:\Oni\Oni.exe" yields "C:\Oni\AE\" when that folder
                    ' exists.
                    Dim WshShell As New IWshRuntimeLibrary.WshShell
                    Dim lnk As IWshRuntimeLibrary.WshShortcut = WshShell.CreateShortcut(lnkf)
                    If IO.Directory.Exists(IO.Path.GetDirectoryName(lnk.TargetPath) & "\AE\") Then
                        basicData.tbAePath.Text = IO.Path.GetDirectoryName(lnk.TargetPath) & "\AE\"
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                ' Same shortcut probe, in the current user's Start Menu.
                Dim lnkf As String = My.Computer.FileSystem.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "Oni.lnk")(0)
                If IO.File.Exists(lnkf) Then
                    Dim WshShell As New IWshRuntimeLibrary.WshShell
                    Dim lnk As IWshRuntimeLibrary.WshShortcut = WshShell.CreateShortcut(lnkf)
                    If IO.Directory.Exists(IO.Path.GetDirectoryName(lnk.TargetPath) & "\AE\") Then
                        basicData.tbAePath.Text = IO.Path.GetDirectoryName(lnk.TargetPath) & "\AE\"
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                ' SystemDrive is usually "C:", which gives "C:\Oni\AE\".
                If IO.Directory.Exists(Environment.GetEnvironmentVariable("SystemDrive") & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetEnvironmentVariable("SystemDrive") & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                ' The remaining probes try the fixed sub-path Oni\AE under the Desktop, Program
                ' Files, Program Files (x86), the Start Menu Programs folder and ProgramW6432, in
                ' that order.
                If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Programs) & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.Programs) & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
        If basicData.tbAePath.Text = "" Then
            Try
                If IO.Directory.Exists(Environment.GetEnvironmentVariable("ProgramW6432") & "\Oni\AE\") Then
                    basicData.tbAePath.Text = Environment.GetEnvironmentVariable("ProgramW6432") & "\Oni\AE\"
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
