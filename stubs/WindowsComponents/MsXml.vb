' Stand-in for MSXML's DOM document (ProgID Microsoft.XMLDOM), which Windows supplies through COM.
' It holds only the members the program calls late bound and does the work with System.Xml.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace MSXML

    <ProgId("Microsoft.XMLDOM")>
    Public Class DOMDocument
        Private ReadOnly document As New XmlDocument()

        Public Property Async As Object = True
        Public Property resolveExternals As Object = True

        ''' <summary>
        ''' As MSXML does, a missing or broken file gives False and an empty document.
        ''' </summary>
        Public Function Load(path As String) As Boolean
            document.RemoveAll()
            document.XmlResolver = If(CBool(resolveExternals), New XmlUrlResolver(), Nothing)
            Try
                Using stream As New FileStream(path, FileMode.Open, FileAccess.Read)
                    document.Load(stream)
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is XmlException OrElse TypeOf ex Is UnauthorizedAccessException
                document.RemoveAll()
                Return False
            End Try
        End Function

        Public Sub Save(path As String)
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                document.Save(stream)
            End Using
        End Sub

        Public Function selectNodes(xpath As String) As NodeList
            Return New NodeList(document.SelectNodes(xpath))
        End Function

        Public ReadOnly Property childNodes As NodeList
            Get
                Return New NodeList(document.ChildNodes)
            End Get
        End Property

        Public Function createElement(tagName As String) As Node
            Return New Node(document.CreateElement(tagName))
        End Function

        Public Function createProcessingInstruction(target As String, data As String) As Node
            Return New Node(document.CreateProcessingInstruction(target, data))
        End Function

        Public Function appendChild(newChild As Node) As Node
            document.AppendChild(newChild.XmlNode)
            Return newChild
        End Function

        Public Function insertBefore(newChild As Node, refChild As Node) As Node
            document.InsertBefore(newChild.XmlNode, If(refChild Is Nothing, Nothing, refChild.XmlNode))
            Return newChild
        End Function
    End Class

    Public Class NodeList
        Private ReadOnly nodes As XmlNodeList

        Public Sub New(nodes As XmlNodeList)
            Me.nodes = nodes
        End Sub

        Public ReadOnly Property length As Integer
            Get
                Return nodes.Count
            End Get
        End Property

        ''' <summary>
        ''' An index past the end gives Nothing, as in MSXML.
        ''' </summary>
        Default Public ReadOnly Property item(index As Integer) As Node
            Get
                If index < 0 OrElse index >= nodes.Count Then Return Nothing
                Return New Node(nodes(index))
            End Get
        End Property
    End Class

    Public Class Node
        Public ReadOnly XmlNode As XmlNode

        Public Sub New(node As XmlNode)
            XmlNode = node
        End Sub

        ''' <summary>
        ''' Late-bound callers assign Booleans as well as strings; they are stored as their text.
        ''' </summary>
        Public Property text As Object
            Get
                Return XmlNode.InnerText
            End Get
            Set(value As Object)
                XmlNode.InnerText = CStr(value)
            End Set
        End Property
    End Class

End Namespace
