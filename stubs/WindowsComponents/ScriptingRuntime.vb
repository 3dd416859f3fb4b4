' Stand-in for the Scripting Runtime's FileSystemObject (ProgID Scripting.FileSystemObject),
' which Windows supplies through COM. Only the members the program calls late bound.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        ''' <summary>
        ''' iomode 2 writes anew and 8 appends; create makes a missing file; format -1 is Unicode,
        ''' the others the ANSI code page, here Windows-1252 as on a Western system.
        ''' </summary>
        Public Function OpenTextFile(path As String, Optional iomode As Integer = 1, Optional create As Boolean = False, Optional format As Integer = 0) As TextStream
            If Not create AndAlso Not File.Exists(path) Then Throw New FileNotFoundException("File not found", path)
            Return New TextStream(New StreamWriter(path, iomode = 8, If(format = -1, Encoding.Unicode, Encoding.GetEncoding(1252))))
        End Function

        ''' <summary>
        ''' The file version of an executable, or "" when it has none.
        ''' </summary>
        Public Function GetFileVersion(path As String) As String
            Return If(FileVersionInfo.GetVersionInfo(path).FileVersion, "")
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly writer As StreamWriter

        Public Sub New(writer As StreamWriter)
            Me.writer = writer
        End Sub

        Public Sub WriteLine(Optional text As String = "")
            writer.WriteLine(text)
        End Sub

        Public Sub Close()
            writer.Close()
        End Sub
    End Class

End Namespace
