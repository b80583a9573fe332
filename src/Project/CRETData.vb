Imports System.Runtime.Serialization.Formatters.Binary
Imports HDFrame.Data

Namespace Project

    ''' <summary>
    ''' The single project (header, components, positions) shared by all views. Selecting a position
    ''' gives the view controller a copy of it to work on; a *.cre file holds the whole project.
    ''' </summary>
    Public Class CRETData
        Inherits StructureData

        Private Shared _Instance As CRETData

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property GetInstance() As CRETData
            Get
                If _Instance Is Nothing Then _Instance = New CRETData
                Return _Instance
            End Get
        End Property

        ''' <summary>The selected element; a selected position becomes (as a copy) the view controller's model.</summary>
        Public Overrides Property SelectedElement() As StructureElement
            Get
                Return MyBase.SelectedElement
            End Get
            Set(ByVal value As StructureElement)
                MyBase.SelectedElement = value
                If TypeOf value Is CRETPosition Then
                    Dim vc As HDFrame.Common.IViewController = CType(ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IViewController)), HDFrame.Common.IViewController)
                    vc.Model = CType(DirectCast(value, CRETPosition).Clone, CRETPosition)
                End If
            End Set
        End Property

        ''' <summary>Writes the whole project (header, components, positions with inputs, results and status).</summary>
        Public Sub Save(ByVal fileName As String)
            ' The active form writes what it shows into the project first.
            WriteBack()
            Using stream As IO.FileStream = IO.File.Create(fileName)
                Dim formatter As New BinaryFormatter
                formatter.Serialize(stream, Project)
            End Using
            Changed = False
        End Sub

        ''' <summary>Reads a project written by Save and selects its first position, or the project if it has none.</summary>
        Public Sub Load(ByVal fileName As String)
            ' The active form writes its edits back into the old project before it is replaced.
            SelectedElement = Nothing
            Using stream As IO.FileStream = IO.File.OpenRead(fileName)
                Dim formatter As New BinaryFormatter
                Project = CType(formatter.Deserialize(stream), StructureProject)
            End Using
            Changed = False
            For Each comp As StructureComponent In Project.Components
                If comp.Positions.Count > 0 Then
                    SelectedElement = comp.Positions(0)
                    Return
                End If
            Next
            SelectedElement = Project
        End Sub
    End Class

End Namespace
