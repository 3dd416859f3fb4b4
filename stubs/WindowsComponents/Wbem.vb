' Stand-in for WMI's scripting objects (ProgIDs WbemScripting.SWbemNamedValueSet and
' WbemScripting.SWbemLocator) with the registry provider StdRegProv, which Windows supplies through
' COM. Only the members the program calls; the registry read is Mono's.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace WbemScripting

    <ProgId("WbemScripting.SWbemNamedValueSet")>
    Public Class SWbemNamedValueSet
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub Add(name As String, value As Object)
            Values(name) = value
        End Sub
    End Class

    <ProgId("WbemScripting.SWbemLocator")>
    Public Class SWbemLocator
        ''' <summary>
        ''' All arguments are ignored and a services object always comes back, unlike the real
        ''' ConnectServer, which connects to the named server and namespace.
        ''' </summary>
        Public Function ConnectServer(Optional strServer As String = "", Optional strNamespace As String = "", Optional strUser As String = "", Optional strPassword As String = "", Optional strLocale As String = "", Optional strAuthority As String = "", Optional iSecurityFlags As Integer = 0, Optional objWbemNamedValueSet As SWbemNamedValueSet = Nothing) As SWbemServices
            Return New SWbemServices()
        End Function
    End Class

    Public Class SWbemServices
        Public Function [Get](strObjectPath As String) As StdRegProv
            If Not String.Equals(strObjectPath, "StdRegProv", StringComparison.OrdinalIgnoreCase) Then Throw New COMException("Not found")
            Return New StdRegProv()
        End Function
    End Class

    Public Class StdRegProv
        Public Function Methods_(strObjectName As String) As SWbemMethod
            Return New SWbemMethod()
        End Function

        ''' <summary>
        ''' GetStringValue: a missing value comes back as WMI's Null. __ProviderArchitecture in the
        ''' value set picks the 32- or 64-bit registry view.
        ''' </summary>
        Public Function ExecMethod_(strMethodName As String, objWbemInParams As RegistryParameters, Optional iFlags As Integer = 0, Optional objWbemNamedValueSet As SWbemNamedValueSet = Nothing) As RegistryParameters
            ' Only GetStringValue is carried out, though the real StdRegProv also has methods such
            ' as EnumKey and GetDWORDValue.
            If Not String.Equals(strMethodName, "GetStringValue", StringComparison.OrdinalIgnoreCase) Then Throw New COMException("Not supported")
            Dim view As RegistryView = RegistryView.Default
            If objWbemNamedValueSet IsNot Nothing AndAlso objWbemNamedValueSet.Values.ContainsKey("__ProviderArchitecture") Then
                view = If(CInt(objWbemNamedValueSet.Values("__ProviderArchitecture")) = 32, RegistryView.Registry32, RegistryView.Registry64)
            End If
            Dim value As Object = Nothing
            Using root As RegistryKey = RegistryKey.OpenBaseKey(CType(CInt(objWbemInParams.hDefKey), RegistryHive), view)
                Using key As RegistryKey = root.OpenSubKey(CStr(objWbemInParams.sSubKeyName))
                    If key IsNot Nothing Then value = key.GetValue(CStr(objWbemInParams.sValueName))
                End Using
            End Using
            Return New RegistryParameters With {.sValue = If(value Is Nothing, DBNull.Value, CStr(value))}
        End Function
    End Class

    Public Class SWbemMethod
        Public ReadOnly Property InParameters As New RegistryParameters()
    End Class

    Public Class RegistryParameters
        Public Property hDefKey As Object
        Public Property sSubKeyName As Object
        Public Property sValueName As Object
        Public Property sValue As Object
    End Class

End Namespace
