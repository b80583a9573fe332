' Stand-in for the missing HDFrame framework: combo box items and enum descriptions.

''' <summary>
''' A combo box item: Text is shown, Value holds the typed value.
''' </summary>
Public Class ValueListItem

    Private _Text As String = ""
    Private _Value As Object

    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal value As String)
            _Text = value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            _Value = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return _Text
    End Function
End Class

''' <summary>
''' The description of an enum member: a resource key of the program.
''' </summary>
<AttributeUsage(AttributeTargets.Field)> _
Public Class DescriptionAttribute
    Inherits Attribute

    Private _Description As String

    Public Sub New(ByVal description As String)
        _Description = description
    End Sub

    Public ReadOnly Property Description() As String
        Get
            Return _Description
        End Get
    End Property

    ''' <summary>
    ''' The description placed on the member, or the member's name where it has none.
    ''' </summary>
    Public Shared Function GetDescription(ByVal value As [Enum]) As String
        Dim field As Reflection.FieldInfo = value.GetType.GetField(value.ToString)
        Dim attr As DescriptionAttribute = Nothing
        If field IsNot Nothing Then attr = CType(Attribute.GetCustomAttribute(field, GetType(DescriptionAttribute)), DescriptionAttribute)
        If attr Is Nothing Then Return value.ToString
        Return attr.Description
    End Function
End Class
