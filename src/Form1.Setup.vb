' Locates the game's AE folder and the OniSplit tool, stores them in form-wide state (AEpath, gdf,
' OutputFolderRoot, OSpath) and writes a default settings.xml next to the application. GetAE reads
' the install location through ReadRegStr, using the 64- or 32-bit registry view. If that read
' throws, it asks the user for the path instead; createSettings always asks. Each way requires the
' folder to exist and be named "ae" in any case. getOniSplit falls back to a path under AEpath, so
' AEpath should be set before it runs.
Imports System.IO
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the string "ok" only after the entered folder passes both checks and settings.xml is
    ''' fully written; any other outcome returns "notOk". The return type is Object because there is
    ''' no As clause, so callers compare against these strings.
    ''' </summary>
    Private Function createSettings()
        'sets ae path
        Dim AE As String = InputBox("AE wasn't found in the registry. Please copy the path into the input field." & vbNewLine & vbNewLine & _
                              "It should something look like this:" & vbNewLine & _
                              "C:\Oni\AE", _
                              "Path to Aniversary Edition", "")
        ' A trailing separator must go because Path.GetFileName of "C:\Oni\AE\" is empty, which
        ' would fail the name check below. With it removed, "C:\Oni\AE" yields "AE".
        If VB.Right(AE, 1) = "\" Then


            AE = VB.Left(AE, VB.Len(AE) - 1) 'remove "\" at the end
        End If


        Dim setExists As String = "notOk"
        If Directory.Exists(AE) Then
            ' The comparison ignores case, so "C:\Oni\Ae" passes, but "C:\Oni\AE2" and "C:\Oni"
            ' fail.
            If LCase(Path.GetFileName(AE)) = "ae" Then

                AEpath = AE 'sets global path for AE

                ' The file lives beside the application, not under AE, and is overwritten on every
                ' successful run.
                Dim settings As String = AppLocation & "\settings.xml"
                Dim fs = VB.CreateObject("Scripting.FileSystemObject")

                ' Mode 2 opens for writing and truncates any existing file, True creates the file if
                ' it is missing, and -1 writes Unicode, as the declaration says.
                Dim OutputFile = fs.OpenTextFile(settings, 2, True, -1)

                'Creates XML Object
                OutputFile.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
                OutputFile.WriteLine("<settings>")
                ' Escape replaces <, >, &, quotes and apostrophes with entities, so an author name
                ' or path containing them still gives well-formed XML.
                OutputFile.WriteLine("  <Author>" & System.Security.SecurityElement.Escape(Author) & "</Author>")
                OutputFile.WriteLine("  <AE>" & System.Security.SecurityElement.Escape(AE) & "</AE>")
                ' Flags are stored as -1 and 0, the integer forms of Visual Basic True and False,
                ' so the first four options default to on.
                OutputFile.WriteLine("  <AutomaticCleanup>-1</AutomaticCleanup>")
                OutputFile.WriteLine("  <RepairCharacterTextures>-1</RepairCharacterTextures>")
                OutputFile.WriteLine("  <CreatePlugin>-1</CreatePlugin>")
                OutputFile.WriteLine("  <TestPlugin>-1</TestPlugin>")
                OutputFile.WriteLine("  <RecursiveXmlExport>0</RecursiveXmlExport>")
                OutputFile.WriteLine("  <CustomizedStandardOutput>0</CustomizedStandardOutput>")
                OutputFile.WriteLine("  <RecentLevel0Plugin></RecentLevel0Plugin>")
                OutputFile.WriteLine("  <RecentLevelXPlugin></RecentLevelXPlugin>")
                OutputFile.WriteLine("  <OutputToLevel0>0</OutputToLevel0>")
                OutputFile.WriteLine("  <OutputToLevelX>0</OutputToLevelX>")
                OutputFile.WriteLine("  <RecentLevel0Package></RecentLevel0Package>")
                OutputFile.WriteLine("  <RecentLevelXPackage></RecentLevelXPackage>")
                OutputFile.WriteLine("  <OutputToPackage0>0</OutputToPackage0>")
                OutputFile.WriteLine("  <OutputToPackageX>0</OutputToPackageX>")
                OutputFile.WriteLine("  <SmartOutput>0</SmartOutput>")
                OutputFile.WriteLine("</settings>")
                OutputFile.Close()


                ' This is set only after Close succeeds, so an exception while writing never
                ' yields "ok".
                setExists = "ok"
            End If

        End If

        Return setExists
    End Function

    ''' <summary>
    ''' Returns the raw InstallLocation value, without "AE" appended, or the empty start value if
    ''' the registry read throws. No dialog, state change or file write happens here.
    ''' </summary>
    Private Function GetInstallLocation()
        Dim AE As String = ""
        Dim WshShell As Object
        Dim RegType As Integer
        WshShell = VB.CreateObject("WScript.Shell")
        ' The 64-bit view is chosen whenever the processor identifier contains "64" anywhere in
        ' its text.
        If InStr(WshShell.RegRead("HKLM\HARDWARE\DESCRIPTION\System\CentralProcessor\0\Identifier"), "64") > 0 Then
            RegType = 64 '64bit 
        Else
            RegType = 32 '32bit 
        End If
        Try
            AE = ReadRegStr(Microsoft.Win32.RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{B67333BB-1CF9-4EFD-A40B-E25B5CB4C8A7}}_is1", "InstallLocation", RegType)
        Catch

        End Try

        Return AE
    End Function

    ''' <summary>
    ''' On success the registry value feeds the check below. When the read throws, the typed path is
    ''' checked and settings are written inside the Catch, and execution still continues to that
    ''' check.
    ''' </summary>
    Private Function GetAE()

        Dim WshShell As Object
        Dim RegType As Integer
        Dim AE As String
        WshShell = VB.CreateObject("WScript.Shell")
        If InStr(WshShell.RegRead("HKLM\HARDWARE\DESCRIPTION\System\CentralProcessor\0\Identifier"), "64") > 0 Then
            RegType = 64 '64bit 
        Else
            RegType = 32 '32bit 
        End If

        Try
            AE = ReadRegStr(Microsoft.Win32.RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{B67333BB-1CF9-4EFD-A40B-E25B5CB4C8A7}}_is1", "InstallLocation", RegType)
        Catch
            Dim enteredAE As String = InputBox("AE wasn't found in the registry. Please copy the path into the input field." & vbNewLine & vbNewLine & _
                              "It should something look like this:" & vbNewLine & _
                              "C:\Oni\AE", _
                              "Path to Aniversary Edition", "")

            ' A path that doesn't exist shows no message and falls through to the registry-based
            ' check below.
            If Directory.Exists(enteredAE) Then
                If LCase(Path.GetFileName(enteredAE)) = "ae" Then

                    AEpath = enteredAE
                    ' gdf and OutputFolderRoot are derived from the same base as AEpath.
                    ' CreateDirectory also creates a missing Tools folder along the way.
                    gdf = enteredAE & "\GameDataFolder"
                    cbFoundAE.Checked = True

                    OutputFolderRoot = AEpath & "\Tools\OutputFolder"
                    If Not Directory.Exists(OutputFolderRoot) Then
                        Directory.CreateDirectory(OutputFolderRoot)
                    End If

                    Dim settings As String = AppLocation & "\settings.xml"
                    Dim fs = VB.CreateObject("Scripting.FileSystemObject")

                    Dim OutputFile = fs.OpenTextFile(settings, 2, True, -1)

                    'Creates XML Object
                    OutputFile.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
                    OutputFile.WriteLine("<settings>")
                    ' Author is written empty here, unlike in createSettings, which escapes the
                    ' current Author value.
                    OutputFile.WriteLine("  <Author></Author>")
                    OutputFile.WriteLine("  <AE>" & System.Security.SecurityElement.Escape(enteredAE) & "</AE>")
                    OutputFile.WriteLine("  <AutomaticCleanup>-1</AutomaticCleanup>")
                    OutputFile.WriteLine("  <RepairCharacterTextures>-1</RepairCharacterTextures>")
                    OutputFile.WriteLine("  <CreatePlugin>-1</CreatePlugin>")
                    OutputFile.WriteLine("  <TestPlugin>-1</TestPlugin>")
                    OutputFile.WriteLine("  <RecursiveXmlExport>0</RecursiveXmlExport>")
                    OutputFile.WriteLine("  <CustomizedStandardOutput></CustomizedStandardOutput>")
                    OutputFile.WriteLine("  <RecentLevel0Plugin></RecentLevel0Plugin>")
                    OutputFile.WriteLine("  <RecentLevelXPlugin></RecentLevelXPlugin>")
                    OutputFile.WriteLine("  <OutputToLevel0>0</OutputToLevel0>")
                    OutputFile.WriteLine("  <OutputToLevelX>0</OutputToLevelX>")
                    OutputFile.WriteLine("  <RecentLevel0Package></RecentLevel0Package>")
                    OutputFile.WriteLine("  <RecentLevelXPackage></RecentLevelXPackage>")
                    OutputFile.WriteLine("  <OutputToPackage0>0</OutputToPackage0>")
                    OutputFile.WriteLine("  <OutputToPackageX>0</OutputToPackageX>")
                    OutputFile.WriteLine("  <SmartOutput>0</SmartOutput>")
                    OutputFile.WriteLine("</settings>")
                    OutputFile.Close()

                Else
                    ' Exit Function skips the registry-based branch below, so the function returns
                    ' Nothing without touching AEpath.
                    MsgBox("AE not found. GUI not functional.")
                    Exit Function
                End If

            End If

        End Try

        ' InstallLocation is joined to "AE" directly, so it must end with a separator. For
        ' example, "C:\Oni\" gives "C:\Oni\AE", while "C:\Oni" would give "C:\OniAE".
        If Directory.Exists(AE & "AE") Then

            AEpath = AE & "AE"
            gdf = AE & "AE\GameDataFolder"
            cbFoundAE.Checked = True


            ' Same setup as the fallback branch: the output folder is created if absent before
            ' settings.xml is rewritten.
            OutputFolderRoot = AEpath & "\Tools\OutputFolder"
            If Not Directory.Exists(OutputFolderRoot) Then
                Directory.CreateDirectory(OutputFolderRoot)
            End If

            Dim settings As String = AppLocation & "\settings.xml"
            Dim fs = VB.CreateObject("Scripting.FileSystemObject")

            Dim OutputFile = fs.OpenTextFile(settings, 2, True, -1)

            'Creates XML Object
            OutputFile.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
            OutputFile.WriteLine("<settings>")
            OutputFile.WriteLine("  <Author></Author>")
            OutputFile.WriteLine("  <AE>" & System.Security.SecurityElement.Escape(AEpath) & "</AE>")
            ' The elements match the other writers in a different order, so whatever reads them
            ' should go by element name, not position.
            OutputFile.WriteLine("  <RepairCharacterTextures>-1</RepairCharacterTextures>")
            OutputFile.WriteLine("  <AutomaticCleanup>-1</AutomaticCleanup>")
            OutputFile.WriteLine("  <CreatePlugin>-1</CreatePlugin>")
            OutputFile.WriteLine("  <TestPlugin>-1</TestPlugin>")
            OutputFile.WriteLine("  <RecursiveXmlExport>0</RecursiveXmlExport>")
            OutputFile.WriteLine("  <CustomizedStandardOutput></CustomizedStandardOutput>")
            OutputFile.WriteLine("  <RecentLevel0Plugin></RecentLevel0Plugin>")
            OutputFile.WriteLine("  <RecentLevelXPlugin></RecentLevelXPlugin>")
            OutputFile.WriteLine("  <OutputToLevel0>0</OutputToLevel0>")
            OutputFile.WriteLine("  <OutputToLevelX>0</OutputToLevelX>")
            OutputFile.WriteLine("  <RecentLevel0Package></RecentLevel0Package>")
            OutputFile.WriteLine("  <RecentLevelXPackage></RecentLevelXPackage>")
            OutputFile.WriteLine("  <OutputToPackage0>0</OutputToPackage0>")
            OutputFile.WriteLine("  <OutputToPackageX>0</OutputToPackageX>")
            OutputFile.WriteLine("  <SmartOutput>0</SmartOutput>")
            OutputFile.WriteLine("</settings>")
            OutputFile.Close()

        End If

    End Function

    ''' <summary>
    ''' Reads a registry string through WMI's StdRegProv rather than the .NET registry API. The
    ''' __ProviderArchitecture context lets the process read either the 32- or the 64-bit view
    ''' regardless of its own bitness.
    ''' </summary>
    Private Function ReadRegStr(ByVal RootKey, ByVal Key, ByVal Value, ByVal RegType)

        Dim context = VB.CreateObject("WbemScripting.SWbemNamedValueSet")

        ' RegType is 32 or 64, and this names the registry view WMI will use.
        context.Add("__ProviderArchitecture", RegType)



        Dim objLocator = VB.CreateObject("Wbemscripting.SWbemLocator")
        ' Empty server, user and password connect to the local machine as the current user.
        ' root\default is the namespace that holds StdRegProv, and the context is passed here to
        ' select the view.
        Dim objServices = objLocator.ConnectServer("", "root\default", "", "", , , , context)

        Dim objReg = objServices.Get("StdRegProv")
        ' InParameters from the method definition gives an object whose fields name
        ' GetStringValue's inputs.
        Dim objMethod = objReg.Methods_("GetStringValue")

        Dim objInParam = objMethod.InParameters

        ' RootKey is StdRegProv's numeric hive handle, the value of a RegistryHive such as
        ' LocalMachine (0x80000002, HKEY_LOCAL_MACHINE).
        objInParam.hDefKey = RootKey
        objInParam.sSubKeyName = Key
        objInParam.sValueName = Value

        ' The context is passed again because the architecture setting has to reach the method
        ' call itself. The string comes back in the sValue output parameter.
        Dim objOutParams = objReg.ExecMethod_("GetStringValue", objInParam, , context)
        ReadRegStr = objOutParams.sValue
    End Function

    ''' <summary>
    ''' The copy next to the running executable wins over the one in AE\Tools. If neither exists,
    ''' OSpath, the label and the checkbox keep their earlier values.
    ''' </summary>
    Public Function getOniSplit()
        Dim fso = VB.CreateObject("Scripting.FileSystemObject")

        If File.Exists(Application.StartupPath & "\OniSplit.exe") Then
            OSpath = Application.StartupPath & "\OniSplit.exe"
            ' GetFileVersion reads the executable's version resource, and the label shows it
            ' prefixed with "v".
            LabelOniSplitVersion.Text = "v" & fso.GetFileVersion(OSpath)
            cbFoundOniSplit.Checked = True

        ElseIf File.Exists(AEpath & "\Tools\OniSplit.exe") Then
            OSpath = AEpath & "\Tools\OniSplit.exe"
            LabelOniSplitVersion.Text = "v" & fso.GetFileVersion(OSpath)
            cbFoundOniSplit.Checked = True

        Else

        End If

    End Function

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
        ' Accepts whatever effect the drag source offers for dragged files, and refuses other data.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = e.AllowedEffect Else e.Effect = DragDropEffects.None
    End Sub

End Class
