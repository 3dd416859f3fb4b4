Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Xml.Linq
Imports WindowsApplication11

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's world: a fresh AE folder, the program's folder (Application.StartupPath, which holds
''' settings.xml, ConversionLog.xml and TemporaryData) cleared, recorders for explorer.exe,
''' notepad.exe and run_wind.bat first on PATH, and each start of the program run on a thread of
''' its own, with its own default forms, as the program joins them; message and input boxes are
''' answered and their texts kept.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly AppLocation As String = Application.StartupPath
    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "oni-test-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly AE As String
    Protected ReadOnly Output As String
    Protected ReadOnly Messages As New List(Of String)
    Protected ReadOnly Answers As New Queue(Of String)
    Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")

    Protected Sub New()
        AE = Path.Combine(Root, "AE")
        Output = AE & "\Tools\OutputFolder"
        Directory.CreateDirectory(Path.Combine(AE, "GameDataFolder"))
        File.Delete(SettingsFile)
        File.Delete(LogFile)
        If Directory.Exists(Path.Combine(AppLocation, "TemporaryData")) Then Directory.Delete(Path.Combine(AppLocation, "TemporaryData"), True)
        Dim bin As String = Path.Combine(Root, "bin")
        Directory.CreateDirectory(bin)
        For Each program In {"explorer.exe", "notepad.exe", "run_wind.bat"}
            File.WriteAllText(Path.Combine(bin, program), "#!/bin/sh" & vbLf & "echo """ & program & "|$PWD|$*"" >> """ & CallsFile & """" & vbLf)
        Next
        Process.Start("chmod", "+x """ & bin & """/explorer.exe """ & bin & """/notepad.exe """ & bin & """/run_wind.bat").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & oldPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("PATH", oldPath)
        Directory.Delete(Root, True)
    End Sub

    Protected ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(AppLocation, "settings.xml")
        End Get
    End Property

    Protected ReadOnly Property LogFile As String
        Get
            Return Path.Combine(AppLocation, "ConversionLog.xml")
        End Get
    End Property

    Private ReadOnly Property CallsFile As String
        Get
            Return Path.Combine(Root, "calls.log")
        End Get
    End Property

    ''' <summary>
    ''' settings.xml as a first start writes it for this AE folder, with the given elements set.
    ''' </summary>
    Protected Sub WriteSettings(ParamArray values As String())
        Dim settings As XElement = XElement.Parse("<settings><Author/><AE/><AutomaticCleanup>-1</AutomaticCleanup><RepairCharacterTextures>-1</RepairCharacterTextures>" &
            "<CreatePlugin>-1</CreatePlugin><TestPlugin>-1</TestPlugin><RecursiveXmlExport>0</RecursiveXmlExport><CustomizedStandardOutput>0</CustomizedStandardOutput>" &
            "<RecentLevel0Plugin/><RecentLevelXPlugin/><OutputToLevel0>0</OutputToLevel0><OutputToLevelX>0</OutputToLevelX><SmartOutput>0</SmartOutput></settings>")
        settings.Element("AE").Value = AE
        For i As Integer = 0 To values.Length - 1 Step 2
            settings.Element(values(i)).Value = values(i + 1)
        Next
        settings.Save(SettingsFile)
    End Sub

    ''' <summary>
    ''' The entries of ConversionLog.xml, newest first.
    ''' </summary>
    Protected Function LogEntries() As XElement()
        Return XDocument.Load(LogFile).Root.Elements("Entry").ToArray()
    End Function

    Protected Function LogArguments() As String()
        Return LogEntries().Select(Function(e) e.Element("Arguments").Value).ToArray()
    End Function

    Protected Function Setting(name As String) As String
        Return XDocument.Load(SettingsFile).Root.Element(name).Value
    End Function

    ''' <summary>
    ''' Runs one start of the program: steps are run on a new thread, whose default forms are
    ''' new; the forms are closed afterwards.
    ''' </summary>
    Protected Sub Run(steps As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf AnswerDialogs
                timer.Start()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                Finally
                    timer.Dispose()
                    For Each form In Application.OpenForms.Cast(Of Form).ToList()
                        form.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Assert.True(thread.Join(TimeSpan.FromMinutes(2)), "The program hung.")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The program's start: its main form, the default instance, shown.
    ''' </summary>
    Friend Function Start() As Form1
        Dim main As Form1 = Forms.Form1
        main.Show()
        Return main
    End Function

    Friend ReadOnly Property Forms As Global.WindowsApplication11.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication11.My.MyProject.Forms
        End Get
    End Property

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Dim texts = dialog.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(dialog)))
            Messages.Add(String.Join(" ", texts.Concat(AllControls(dialog).Select(Function(c) c.Text)).Where(Function(t) Not String.IsNullOrEmpty(t))))
            Dim box = AllControls(dialog).OfType(Of TextBox).FirstOrDefault()
            If box IsNot Nothing Then box.Text = If(Answers.Count > 0, Answers.Dequeue(), "")
            Dim ok = AllControls(dialog).OfType(Of Button).FirstOrDefault()
            If ok IsNot Nothing Then ok.PerformClick() Else dialog.Close()
        Next
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Drops files or folders onto a control, as Explorer does, through its DragDrop event.
    ''' </summary>
    Protected Sub Drop(target As Control, ParamArray paths As String())
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        Raise(target, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Drags plain text, not files, over a control and tells whether the control refuses it.
    ''' </summary>
    Protected Function RefusesText(target As Control) As Boolean
        Dim args As New DragEventArgs(New DataObject(DataFormats.Text, "text"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy)
        Raise(target, "OnDragEnter", args)
        Return args.Effect = DragDropEffects.None
    End Function

    ''' <summary>
    ''' A click as the user makes it; a check box changes its state first.
    ''' </summary>
    Protected Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Protected Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' The calls of explorer.exe, notepad.exe and run_wind.bat so far, as "program|folder|arguments",
    ''' waiting a while for at least the given number (they are started without waiting).
    ''' </summary>
    Protected Function Calls(Optional atLeast As Integer = 1) As String()
        For i As Integer = 1 To 100
            If File.Exists(CallsFile) AndAlso File.ReadAllLines(CallsFile).Length >= atLeast Then Exit For
            Thread.Sleep(50)
        Next
        Return If(File.Exists(CallsFile), File.ReadAllLines(CallsFile), {})
    End Function

    Protected Function Input(name As String, Optional content As String = "data") As String
        Dim file As String = Path.Combine(Root, "in", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, content)
        Return file
    End Function
End Class
