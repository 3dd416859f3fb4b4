' Stand-in for the Windows Script Host object model (IWshRuntimeLibrary; its WshShell is the
' WScript.Shell ProgID), which Windows supplies through COM. Only the members the program calls.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32

Namespace IWshRuntimeLibrary

    <ProgId("WScript.Shell")>
    Public Class WshShell

        ''' <summary>
        ''' Reads a value of Mono's registry, e.g. "HKLM\SOFTWARE\Key\Value"; a name ending in "\"
        ''' reads the key's default value. Windows fills HKLM\HARDWARE itself at boot, so the
        ''' processor identifier is answered from this machine's architecture.
        ''' </summary>
        Public Function RegRead(name As String) As Object
            If UCase(name) Like "HKLM\HARDWARE\DESCRIPTION\SYSTEM\CENTRALPROCESSOR\#*\IDENTIFIER" Then
                Select Case RuntimeInformation.OSArchitecture
                    Case Architecture.X64 : Return "AMD64 Family"
                    Case Architecture.Arm64 : Return "ARMv8 (64-bit) Family"
                    Case Architecture.Arm : Return "ARM Family"
                    Case Else : Return "x86 Family"
                End Select
            End If
            Dim separator As Integer = name.IndexOf("\"c)
            Dim last As Integer = name.LastIndexOf("\"c)
            Dim root As RegistryKey = Nothing
            Select Case If(separator > 0, UCase(name.Substring(0, separator)), "")
                Case "HKLM", "HKEY_LOCAL_MACHINE" : root = Registry.LocalMachine
                Case "HKCU", "HKEY_CURRENT_USER" : root = Registry.CurrentUser
                Case "HKCR", "HKEY_CLASSES_ROOT" : root = Registry.ClassesRoot
                Case "HKU", "HKEY_USERS" : root = Registry.Users
            End Select
            Dim value As Object = Nothing
            If root IsNot Nothing Then
                Using key As RegistryKey = root.OpenSubKey(name.Substring(separator + 1, Math.Max(0, last - separator - 1)))
                    If key IsNot Nothing Then value = key.GetValue(name.Substring(last + 1))
                End Using
            End If
            If value Is Nothing Then Throw New COMException("Unable to open registry key """ & name & """ for reading.")
            Return value
        End Function

        Public Function CreateShortcut(pathLink As String) As Object
            Return New WshShortcut(pathLink)
        End Function
    End Class

    Public Class WshShortcut
        Private ReadOnly pathLink As String

        Public Sub New(pathLink As String)
            Me.pathLink = pathLink
        End Sub

        ''' <summary>
        ''' The target read from the .lnk file: its link info's local base path and common path
        ''' suffix (the Shell Link binary format). A file without them gives "".
        ''' </summary>
        Public ReadOnly Property TargetPath As String
            Get
                If Not File.Exists(pathLink) Then Return ""
                Dim data() As Byte = File.ReadAllBytes(pathLink)
                If data.Length < &H4C OrElse BitConverter.ToInt32(data, 0) <> &H4C Then Return ""
                Dim linkFlags As Integer = BitConverter.ToInt32(data, &H14)
                Dim position As Integer = &H4C
                ' HasLinkTargetIDList: an ID list, led by its size, comes before the link info.
                If (linkFlags And 1) <> 0 Then position += 2 + BitConverter.ToUInt16(data, position)
                ' HasLinkInfo, and within it VolumeIDAndLocalBasePath.
                If (linkFlags And 2) = 0 OrElse (BitConverter.ToInt32(data, position + 8) And 1) = 0 Then Return ""
                Return AnsiString(data, position + BitConverter.ToInt32(data, position + 16)) &
                    AnsiString(data, position + BitConverter.ToInt32(data, position + 24))
            End Get
        End Property

        Private Shared Function AnsiString(data() As Byte, start As Integer) As String
            Dim finish As Integer = Array.IndexOf(data, CByte(0), start)
            Return Encoding.Default.GetString(data, start, If(finish < 0, data.Length, finish) - start)
        End Function
    End Class

End Namespace
