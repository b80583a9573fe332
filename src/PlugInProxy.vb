' Holds one discovered plug-in type with its ID, display name and optional icon. The IPlugIn
' instance is created at construction when autoInstance is set, or on the first read of PlugIn
' otherwise, and is then kept and reused.
Imports HDFrame.Common
Imports System.Drawing

Public Class PlugInProxy
    Private _id As String
    Private _name As String
    Private _plugIn As IPlugIn = Nothing
    Private _PlugInType As Type
    Private _Image As Image
    Friend Sub New(ByVal id As String, ByVal name As String, ByVal plugInType As Type, ByVal autoInstance As Boolean, ByVal image As Image)
        _id = id
        _name = name
        _PlugInType = plugInType
        _Image = image
        If autoInstance Then
            CreateInstance()
        End If
    End Sub
    Public ReadOnly Property PlugIn() As IPlugIn
    Get
            If _plugIn Is Nothing Then
                CreateInstance()
            End If
            Return _plugIn
        End Get
    End Property
    Public ReadOnly Property Id() As String
    Get
        Return _id
    End Get
    End Property
    Public ReadOnly Property Name() As String
    Get
        Return _name
    End Get
    End Property
    Public ReadOnly Property Image() As Image
    Get
        Return _Image
    End Get
End Property
    Private Sub CreateInstance()
        ' Needs a public parameterless constructor; without one this throws, inside the
        ' constructor when autoInstance is set.
        _plugIn = Activator.CreateInstance(_PlugInType)
    End Sub
End Class
