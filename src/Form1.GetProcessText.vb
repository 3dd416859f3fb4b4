' Runs an external program with no window and captured output, logs each run to an XML file beside
' the application, and sets the shared OniSplitErrorOccurred flag from the program's error text.
' Both output streams are read in full before the process is waited on, and both go into the log
' entry. If the log file is missing, it is written by hand as a document with one entry. If it
' exists, it gets a ConversionLog root when it lacks one, and the new entry is inserted first, so
' entries run from newest to oldest.
Imports System.Xml
Imports System.Xml.Linq
Imports System.IO
Imports System.Security
Imports System.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Shared Function GetProcessText(ByVal process As String, ByVal param As String, ByVal workingDir As String) As String
        Dim myProcess As New Process()
        myProcess.StartInfo.FileName = process
        ' An empty workingDir leaves the child in the default working directory.
        If Not workingDir = "" Then
            myProcess.StartInfo.WorkingDirectory = workingDir
        End If
        myProcess.StartInfo.Arguments = param
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        myProcess.StartInfo.CreateNoWindow = True
        ' Stream redirection is only allowed when UseShellExecute is False.
        myProcess.StartInfo.UseShellExecute = False

        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.RedirectStandardError = True

        myProcess.Start()
        ' Output is read to the end before WaitForExit, because waiting first could stall once the
        ' child fills the redirected pipe; the error output is read meanwhile for the same reason.
        Dim StandardErrorReading = myProcess.StandardError.ReadToEndAsync()
        Dim ProcessStandardOutput = myProcess.StandardOutput.ReadToEnd()
        Dim ProcessStandardError = StandardErrorReading.Result
        myProcess.WaitForExit()
        myProcess.Close()

        ' The location is read from the default Form1 instance, so every caller shares one log
        ' file.
        Dim OniSplitLogFileLocation = My.Forms.Form1.AppLocation & "\ConversionLog.xml"
        ' On the first run, the document is written as raw text, so each value is passed through
        ' SecurityElement.Escape to keep quotes, ampersands and angle brackets valid XML.
        If Not File.Exists(OniSplitLogFileLocation) Then
            Dim fso = CreateObject("Scripting.FileSystemObject")
            ' Mode 2 opens for writing, True creates the file and -1 writes Unicode, as declared.
            Dim f = fso.OpenTextFile(OniSplitLogFileLocation, 2, True, -1)
            With f
                Dim culture As New CultureInfo("en-US")
                .WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
                .WriteLine("<ConversionLog>")
                ' The "r" pattern with a fixed en-US culture gives the same date text whatever the
                ' user's locale.
                .WriteLine("  <Entry date=""" & DateTime.Now.ToString("r", culture) & """>")
                .WriteLine("    <OniSplit Version=""" & SecurityElement.Escape(FileVersionInfo.GetVersionInfo(process).FileVersion) & """>" & SecurityElement.Escape(process) & "</OniSplit>")
                .WriteLine("    <WorkDir>" & SecurityElement.Escape(workingDir) & "</WorkDir>")
                .WriteLine("    <Arguments>" & SecurityElement.Escape(param) & "</Arguments>")
                .WriteLine("    <StandardOutput>" & SecurityElement.Escape(ProcessStandardOutput) & "</StandardOutput>")
                .WriteLine("    <StandardError>" & SecurityElement.Escape(ProcessStandardError) & "</StandardError>")
                .WriteLine("  </Entry>")
                .WriteLine("</ConversionLog>")
                .Close()
            End With
        Else
            Dim logDom = CreateObject("Microsoft.XMLDOM")
            logDom.Async = "False"
            logDom.Load(OniSplitLogFileLocation)
            ' When no top-level ConversionLog element is found, an empty root with a declaration
            ' is saved, so the lookup with index 0 below finds an element.
            If logDom.selectNodes("ConversionLog").length = 0 Then
                Dim nodeElm

                nodeElm = logDom.createElement("ConversionLog")
                logDom.appendChild(nodeElm)
                Dim pNode = logDom.createProcessingInstruction("xml", "version='1.0'")
                logDom.insertBefore(pNode, logDom.childNodes(0))
                logDom.Save(OniSplitLogFileLocation)
            End If
            Dim DocXML As XDocument = XDocument.Load(OniSplitLogFileLocation)
            Dim culture As New CultureInfo("en-US")
            Dim myDate = DateTime.Now.ToString("r", culture)
            Dim xRoot As XElement
            ' Embedded expressions in XML literals are escaped automatically, so no manual
            ' escaping is needed here.
            xRoot = <Entry date=<%= myDate %>>
                        <OniSplit Version=<%= FileVersionInfo.GetVersionInfo(process).FileVersion %>><%= process %></OniSplit>
                        <WorkDir><%= workingDir %></WorkDir>
                        <Arguments><%= param %></Arguments>
                        <StandardOutput><%= ProcessStandardOutput %></StandardOutput>
                        <StandardError><%= ProcessStandardError %></StandardError>
                    </Entry>
            DocXML.<ConversionLog>(0).AddFirst(xRoot)
            DocXML.Save(OniSplitLogFileLocation)
        End If

        ' This one message clears the flag, and any other non-empty error text sets it; empty
        ' error text leaves the flag unchanged.
        If InStr(ProcessStandardError, "Cannot find instance 'TRAMKONCOMthrow_rev'") > 0 Then
            OniSplitErrorOccurred = False
        ElseIf Not ProcessStandardError = "" Then
            OniSplitErrorOccurred = True
        End If
    End Function
End Class
