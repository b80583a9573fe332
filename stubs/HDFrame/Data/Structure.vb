' Stand-in for the missing HDFrame framework: the structure tree (project, components, positions) and its
' data container.
Namespace Data

    ''' <summary>The calculation state of a position.</summary>
    Public Enum PositionStatus
        NotCalculated
        OK
        NotDesigned
    End Enum

    ''' <summary>
    ''' A form that the data container switches to: it writes its edits back before the selection moves and
    ''' shows the new selection afterwards.
    ''' </summary>
    Public Interface IDataSelectedElementHandling
        Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As EventArgs)
        Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Interface

    ''' <summary>Base of every node of the structure tree.</summary>
    <Serializable()> _
    Public MustInherit Class StructureElement

        Private _Text As String = ""
        Private _Comment As String = ""

        Public Overridable Property Text() As String
            Get
                Return _Text
            End Get
            Set(ByVal value As String)
                _Text = value
            End Set
        End Property

        Public Overridable Property Comment() As String
            Get
                Return _Comment
            End Get
            Set(ByVal value As String)
                _Comment = value
            End Set
        End Property
    End Class

    ''' <summary>A position: one calculation case inside a component.</summary>
    <Serializable()> _
    Public MustInherit Class StructurePosition
        Inherits StructureElement

        Private _Status As PositionStatus = PositionStatus.NotCalculated

        ''' <summary>The calculation state, shown by the project explorer.</summary>
        Public ReadOnly Property Status() As PositionStatus
            Get
                Return _Status
            End Get
        End Property

        Public WriteOnly Property setStatus() As PositionStatus
            Set(ByVal value As PositionStatus)
                _Status = value
            End Set
        End Property

        ''' <summary>An independent copy, as a new position of a component starts from.</summary>
        Public MustOverride Function Clone() As StructurePosition
    End Class

    ''' <summary>A component: the container of positions.</summary>
    <Serializable()> _
    Public Class StructureComponent
        Inherits StructureElement

        ''' <summary>The template that a new position of a component is copied from.</summary>
        <NonSerialized()> _
        Public Shared SpecificationForNewPosition As StructurePosition

        Private _Positions As New List(Of StructurePosition)

        Public ReadOnly Property Positions() As List(Of StructurePosition)
            Get
                Return _Positions
            End Get
        End Property
    End Class

    ''' <summary>The project root: its header lines and its components.</summary>
    <Serializable()> _
    Public Class StructureProject
        Inherits StructureElement

        Private _BP() As String = {"", "", ""}
        Private _Adr() As String = {"", ""}
        Private _PrNr As String = ""
        Private _Components As New List(Of StructureComponent)

        ''' <summary>The project description lines (0 to 2).</summary>
        Public Property BP(ByVal index As Integer) As String
            Get
                Return _BP(index)
            End Get
            Set(ByVal value As String)
                _BP(index) = value
            End Set
        End Property

        ''' <summary>The designer's address lines (0 to 1).</summary>
        Public Property Adr(ByVal index As Integer) As String
            Get
                Return _Adr(index)
            End Get
            Set(ByVal value As String)
                _Adr(index) = value
            End Set
        End Property

        ''' <summary>The project number.</summary>
        Public Property PrNr() As String
            Get
                Return _PrNr
            End Get
            Set(ByVal value As String)
                _PrNr = value
            End Set
        End Property

        Public ReadOnly Property Components() As List(Of StructureComponent)
            Get
                Return _Components
            End Get
        End Property
    End Class

    ''' <summary>The element that was added to the structure.</summary>
    Public Class AddNewStructureElementEventArgs
        Inherits EventArgs

        Private _Element As StructureElement

        Public Sub New(ByVal element As StructureElement)
            _Element = element
        End Sub

        Public ReadOnly Property Element() As StructureElement
            Get
                Return _Element
            End Get
        End Property
    End Class

End Namespace
