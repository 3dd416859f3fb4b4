' Declares the main Windows Forms window, whose constructor only calls InitializeComponent. Shared
' path strings and an error flag hold one value for the whole program and are reached through the
' class name. Each instance also holds its own working strings, a folder watcher, four one-element
' Object arrays and WithEvents fields for menu items, buttons, group boxes and a checkbox.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ComponentModel


Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared fields such as this one keep a single value for the whole program, read and written
    ''' as Form1.OSpath without any form instance. They start as empty strings, not Nothing.
    ''' </summary>
    Public Shared OSpath As String = ""
    Public Shared OutputFolderRoot As String = ""
    Dim Author As String = ""
    ''' <summary>
    ''' Unlike the other shared paths, AEpath has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Public Shared AEpath As String
    Dim gdf As String = ""
    Dim AppLocation As String = ""
    Dim RealFilesCount As Integer = 0
    Dim temporaryData As String = ""
    Dim envMapPath As String = ""
    Dim recursiveXmlExport As String = ""

    ''' <summary>
    ''' Only declared here, so it is Nothing until assigned.
    ''' </summary>
    Public watchfolder As FileSystemWatcher
    ''' <summary>
    ''' Each of these four arrays has upper bound 0, so it starts with exactly one Object element,
    ''' at index 0, holding Nothing.
    ''' </summary>
    Dim strPath(0) As Object
    Dim strName(0) As Object
    Dim strPreExt(0) As Object
    Dim strSufExt(0) As Object

    Dim combo As String = ""
    Dim ONCCanimatedArg1 As String = ""
    Dim ONCCanimatedArg2 As String = ""
    Dim M3GMfile As String = ""
    Dim M3GMArg As String = ""

    ''' <summary>
    ''' One flag shared by every instance. It starts False, and nothing here sets it back.
    ''' </summary>
    Public Shared OniSplitErrorOccurred As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any handler with a Handles clause on this field attaches to each control
    ''' assigned to it and detaches from the control it replaces.
    ''' </summary>
    Friend WithEvents cbSmartOutput As CheckBox
    Friend WithEvents OpenAEGDFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btGeneralStatistics As System.Windows.Forms.Button
    Friend WithEvents btOnccEditor As System.Windows.Forms.Button
    Friend WithEvents btTracEditor As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents btTxmbCreator As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents btXmlEditor As System.Windows.Forms.Button
    Friend WithEvents btBslScriptEditor As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ShowLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTbLevel0plugin As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxtItemRestoreLevel0plugin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTbLevelXplugin As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxtItemRestoreLevelXplugin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDirectory2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtOpenStandardOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuildAndRunOniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TXMBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These control fields stay Nothing until assigned, so any setup that uses them belongs after
    ''' the InitializeComponent call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
