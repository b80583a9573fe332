Imports System.ComponentModel
Imports HDFrame.Measurement

Namespace Project

    ''' <summary>
    ''' One calculation case: two components joined by a unit joint, the loads on component 2, the
    ''' general statements and the stored results. It is the view controller's model: every change of
    ''' a part is raised as PropertyChanged("&lt;ClassName&gt;.&lt;Property&gt;").
    ''' </summary>
    <Serializable()> _
    Public Class CRETPosition
        Inherits HDFrame.Data.StructurePosition
        Implements HDFrame.Common.IModel, IChangeSink

#Region "Fields"
        Private _Position As String = ""
        Private _Count As Integer = 1
        Private _Geometry As Geometry
        Private _Loads As Loads
        Private _GeneralStatements As GeneralStatements
        Private _Results As New Results
#End Region

        <NonSerialized()> _
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#Region "Constructor"
        Public Sub New()
            _Geometry = New Geometry
            _Geometry.Owner = Me
            _Loads = New Loads
            _Loads.Owner = Me
            _GeneralStatements = New GeneralStatements
            _GeneralStatements.Owner = Me
        End Sub
#End Region

#Region "Properties"
        ''' <summary>The position number.</summary>
        Public Property Position() As String
            Get
                Return _Position
            End Get
            Set(ByVal value As String)
                _Position = value
            End Set
        End Property

        ''' <summary>How many such joints are built (at least 1).</summary>
        Public Property Count() As Integer
            Get
                Return _Count
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Throw New ArgumentException("Die Stückzahl muss mindestens 1 sein.")
                _Count = value
            End Set
        End Property

        Public ReadOnly Property Geometry() As Geometry
            Get
                Return _Geometry
            End Get
        End Property

        Public ReadOnly Property Loads() As Loads
            Get
                Return _Loads
            End Get
        End Property

        Public ReadOnly Property GeneralStatements() As GeneralStatements
            Get
                Return _GeneralStatements
            End Get
        End Property

        ''' <summary>The results taken into the position; changing them reports nothing.</summary>
        Public ReadOnly Property Results() As Results
            Get
                Return _Results
            End Get
        End Property
#End Region

#Region "Public"
        ''' <summary>An independent deep copy (without event subscribers).</summary>
        Public Overrides Function Clone() As HDFrame.Data.StructurePosition
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Using stream As New IO.MemoryStream
                formatter.Serialize(stream, Me)
                stream.Position = 0
                Return CType(formatter.Deserialize(stream), CRETPosition)
            End Using
        End Function
#End Region

#Region "Private"
        ''' <summary>
        ''' Raises the change, then applies the joint length rule: in AutomaticCalc mode the joint is as
        ''' long as the overlap of component 1 (0 to its length) and component 2 (from the offset X on).
        ''' </summary>
        Private Sub PartChanged(ByVal name As String) Implements IChangeSink.PartChanged
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
            If _GeneralStatements.UnitJointCalcMode = GeneralStatements.UnitJointCalcType.AutomaticCalc AndAlso _
               (name = "Component.len" OrElse name = "UnitJoint.JointDisalignmentX" OrElse name = "GeneralStatements.UnitJointCalcMode") Then
                Dim startX As Double = _Geometry.UnitJoint.JointDisalignmentX(Linear.mm)
                Dim overlap As Double = Math.Min(_Geometry.Component1.len(Linear.mm), startX + _Geometry.Component2.len(Linear.mm)) - Math.Max(0, startX)
                _Geometry.UnitJoint.Length(Linear.mm) = Math.Max(0, overlap)
            End If
        End Sub
#End Region

    End Class

    ''' <summary>The two components, the joint between them and the dowel boundary conditions.</summary>
    <Serializable()> _
    Public Class Geometry
        Inherits ModelPart

        Private _Component1 As Component
        Private _Component2 As Component
        Private _UnitJoint As UnitJoint
        Private _BounderyConditions As BounderyConditions
        Private _IsConcreteCoveringEqual As Boolean = True

        Public Sub New()
            _Component1 = Own(New Component)
            _Component2 = Own(New Component)
            _UnitJoint = Own(New UnitJoint)
            _BounderyConditions = Own(New BounderyConditions)
        End Sub

        ''' <summary>The supporting component.</summary>
        Public ReadOnly Property Component1() As Component
            Get
                Return _Component1
            End Get
        End Property

        ''' <summary>The carried component; the loads act on it.</summary>
        Public ReadOnly Property Component2() As Component
            Get
                Return _Component2
            End Get
        End Property

        Public ReadOnly Property UnitJoint() As UnitJoint
            Get
                Return _UnitJoint
            End Get
        End Property

        Public ReadOnly Property BounderyConditions() As BounderyConditions
            Get
                Return _BounderyConditions
            End Get
        End Property

        ''' <summary>True: one common concrete cover for both components.</summary>
        Public Property IsConcreteCoveringEqual() As Boolean
            Get
                Return _IsConcreteCoveringEqual
            End Get
            Set(ByVal value As Boolean)
                SetValue(_IsConcreteCoveringEqual, value, "IsConcreteCoveringEqual")
            End Set
        End Property
    End Class

    ''' <summary>The results taken into the position: the dowels of the chosen variant.</summary>
    <Serializable()> _
    Public Class Results

        Private _ThrustThornList As New ThrustThornList

        Public ReadOnly Property ThrustThornList() As ThrustThornList
            Get
                Return _ThrustThornList
            End Get
        End Property
    End Class

End Namespace
