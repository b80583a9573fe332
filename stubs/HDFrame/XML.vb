' Stand-in for the missing HDFrame framework: reading XML nodes.
Imports System.Xml

''' <summary>
''' Helpers for XML nodes.
''' </summary>
Public Class XML

    ''' <summary>
    ''' The value of the node's attribute, converted to the type of the default; the default when the node
    ''' has no such attribute.
    ''' </summary>
    Public Shared Function GetAttributes(Of T)(ByVal node As XmlNode, ByVal name As String, ByVal defaultValue As T) As T
        Dim attribute As XmlAttribute = node.Attributes?.ItemOf(name)
        If attribute Is Nothing Then Return defaultValue
        Return CType(Convert.ChangeType(attribute.Value, GetType(T)), T)
    End Function

End Class
