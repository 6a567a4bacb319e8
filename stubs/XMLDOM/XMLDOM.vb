' Stand-in for the MSXML DOM that ModuleGestionCoureurs creates with CreateObject("Microsoft.XMLDOM"):
' only the members it calls, on System.Xml. Its nodes are System.Xml elements, whose
' RemoveAttribute and SetAttribute the late-bound calls reach.
Imports System.Xml

<Runtime.InteropServices.ProgId("Microsoft.XMLDOM")>
Public Class XMLDOM
    Private oDocument As New XmlDocument

    Public Property Async As Object

    Public Function Load(ByVal xmlSource As Object) As Boolean
        oDocument.Load(CStr(xmlSource))
        Return True
    End Function

    Public Function selectNodes(ByVal queryString As String) As XMLDOMSelection
        Return New XMLDOMSelection(oDocument.SelectNodes(queryString))
    End Function

    Public Sub save(ByVal destination As Object)
        oDocument.Save(CStr(destination))
    End Sub
End Class

''' <summary>The nodes selected, which removeAll takes out of the document.</summary>
Public Class XMLDOMSelection
    Implements IEnumerable

    Private lstNoeuds As List(Of XmlNode)

    Friend Sub New(ByVal oNoeuds As XmlNodeList)
        lstNoeuds = oNoeuds.Cast(Of XmlNode)().ToList()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return lstNoeuds.GetEnumerator()
    End Function

    Public Sub removeAll()
        For Each oNoeud As XmlNode In lstNoeuds
            oNoeud.ParentNode.RemoveChild(oNoeud)
        Next
    End Sub
End Class
