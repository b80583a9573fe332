Imports HDFrame.Measurement
Imports LinearValue = HDFrame.Measurement.MeasurementBase(Of HDFrame.Measurement.Linear, HDFrame.Measurement.MeasurementUnit(Of HDFrame.Measurement.Linear))

Namespace Project

    ''' <summary>
    ''' The joint between the two components: its length along the components, the offsets of
    ''' component 2, its width (the gap the dowels bridge, 2 to 6 cm), fire resistance, the general
    ''' reinforcement diameter and the V-zones.
    ''' </summary>
    <Serializable()> _
    Public Class UnitJoint
        Inherits ModelPart

        ''' <summary>The required fire resistance; values follow the combo order from 0.</summary>
        Public Enum FireResistanceType
            <HDFrame.Description("None")> Not_required = 0
            <HDFrame.Description("F120")> F120 = 1
        End Enum

#Region "Fields"
        Private _Length As New LinearValue(1000, Linear.mm)
        Private _JointDisalignmentX As New LinearValue
        Private _JointDisalignmentY As New LinearValue
        Private _Width As New LinearValue(3, Linear.cm)
        Private _FireResistance As FireResistanceType = FireResistanceType.Not_required
        Private _GeneralReinfChecked As Boolean
        Private _GeneralReinfDiameter As New LinearValue(10, Linear.mm)
        Private _VTypLeftChecked As Boolean
        Private _VTypRightChecked As Boolean
        Private _VTypOverallChecked As Boolean
        Private _VTypLeftLength As New LinearValue
        Private _VTypRightLength As New LinearValue
#End Region

#Region "Properties"
        ''' <summary>The joint length; in automatic mode the position keeps it at the components' overlap.</summary>
        Public Property Length(ByVal unit As Linear) As Double
            Get
                Return _Length.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_Length, unit, NotNegative(value, "Die Fugenlänge"), "Length")
            End Set
        End Property

        ''' <summary>Where component 2 (and the joint) starts along component 1.</summary>
        Public Property JointDisalignmentX(ByVal unit As Linear) As Double
            Get
                Return _JointDisalignmentX.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_JointDisalignmentX, unit, value, "JointDisalignmentX")
            End Set
        End Property

        ''' <summary>The height offset of component 2 against component 1.</summary>
        Public Property JointDisalignmentY(ByVal unit As Linear) As Double
            Get
                Return _JointDisalignmentY.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_JointDisalignmentY, unit, value, "JointDisalignmentY")
            End Set
        End Property

        Public Property Width(ByVal unit As Linear) As Double
            Get
                Return _Width.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_Width, unit, NotNegative(value, "Die Fugenbreite"), "Width")
            End Set
        End Property

        Public Property FireResistance() As FireResistanceType
            Get
                Return _FireResistance
            End Get
            Set(ByVal value As FireResistanceType)
                SetValue(_FireResistance, value, "FireResistance")
            End Set
        End Property

        ''' <summary>True: both components use the general diameter instead of their own positions.</summary>
        Public Property GeneralReinfChecked() As Boolean
            Get
                Return _GeneralReinfChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_GeneralReinfChecked, value, "GeneralReinfChecked")
            End Set
        End Property

        Public Property GeneralReinfDiameter(ByVal unit As Linear) As Double
            Get
                Return _GeneralReinfDiameter.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_GeneralReinfDiameter, unit, NotNegative(value, "Der Durchmesser"), "GeneralReinfDiameter")
            End Set
        End Property

        Public Property VTypLeftChecked() As Boolean
            Get
                Return _VTypLeftChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_VTypLeftChecked, value, "VTypLeftChecked")
            End Set
        End Property

        Public Property VTypRightChecked() As Boolean
            Get
                Return _VTypRightChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_VTypRightChecked, value, "VTypRightChecked")
            End Set
        End Property

        Public Property VTypOverallChecked() As Boolean
            Get
                Return _VTypOverallChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_VTypOverallChecked, value, "VTypOverallChecked")
            End Set
        End Property

        Public Property VTypLeftLength(ByVal unit As Linear) As Double
            Get
                Return _VTypLeftLength.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_VTypLeftLength, unit, NotNegative(value, "Die Länge"), "VTypLeftLength")
            End Set
        End Property

        Public Property VTypRightLength(ByVal unit As Linear) As Double
            Get
                Return _VTypRightLength.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_VTypRightLength, unit, NotNegative(value, "Die Länge"), "VTypRightLength")
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' The boundary conditions of the dowel layout: a given dowel type, count, edge distance or
    ''' spacing, the spacing factor, and the manual dowel list.
    ''' </summary>
    <Serializable()> _
    Public Class BounderyConditions
        Inherits ModelPart

#Region "Fields"
        Private Shared ReadOnly _DistFactList As New List(Of Integer) From {3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14}
        Private _UserDefinedThorn As ThrustThorn
        Private _NumberOfThorns As Integer = 2
        Private _EdgeDistance As New LinearValue(100, Linear.mm)
        Private _IntermediateDistance As New LinearValue(250, Linear.mm)
        Private _NumberOfThornsChecked As Boolean
        Private _EdgeDistanceChecked As Boolean
        Private _InterDistChecked As Boolean
        Private _ThrustThornList As ThrustThornList
        Private _DistanceFactor As Integer = 5
#End Region

        Public Sub New()
            _UserDefinedThorn = Own(New ThrustThorn)
            _ThrustThornList = Own(New ThrustThornList)
        End Sub

#Region "Properties"
        ''' <summary>The chosen dowel type; an empty Designation means automatic choice.</summary>
        Public ReadOnly Property UserDefinedThorn() As ThrustThorn
            Get
                Return _UserDefinedThorn
            End Get
        End Property

        Public Property NumberOfThorns() As Integer
            Get
                Return _NumberOfThorns
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Throw New ArgumentException("Die Anzahl der Bolzen muss mindestens 1 sein.")
                SetValue(_NumberOfThorns, value, "NumberOfThorns")
            End Set
        End Property

        Public Property EdgeDistance(ByVal unit As Linear) As Double
            Get
                Return _EdgeDistance.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_EdgeDistance, unit, NotNegative(value, "Der Randabstand"), "EdgeDistance")
            End Set
        End Property

        Public Property IntermediateDistance(ByVal unit As Linear) As Double
            Get
                Return _IntermediateDistance.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_IntermediateDistance, unit, NotNegative(value, "Der Bolzenabstand"), "IntermediateDistance")
            End Set
        End Property

        Public Property NumberOfThornsChecked() As Boolean
            Get
                Return _NumberOfThornsChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_NumberOfThornsChecked, value, "NumberOfThornsChecked")
            End Set
        End Property

        Public Property EdgeDistanceChecked() As Boolean
            Get
                Return _EdgeDistanceChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_EdgeDistanceChecked, value, "EdgeDistanceChecked")
            End Set
        End Property

        Public Property InterDistChecked() As Boolean
            Get
                Return _InterDistChecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_InterDistChecked, value, "InterDistChecked")
            End Set
        End Property

        ''' <summary>The manual dowels (mode SpecifiedByUser), kept sorted by X by the form.</summary>
        Public ReadOnly Property ThrustThornList() As ThrustThornList
            Get
                Return _ThrustThornList
            End Get
        End Property

        ''' <summary>Smallest dowel spacing as a multiple of the dowel diameter.</summary>
        Public Property DistanceFactor() As Integer
            Get
                Return _DistanceFactor
            End Get
            Set(ByVal value As Integer)
                SetValue(_DistanceFactor, value, "DistanceFactor")
            End Set
        End Property

        ''' <summary>The factors offered for DistanceFactor.</summary>
        Public ReadOnly Property DistFactList() As List(Of Integer)
            Get
                Return _DistFactList
            End Get
        End Property
#End Region

    End Class

    ''' <summary>
    ''' A dowel: its type and its place, X along the joint (same origin as the loads) and Y over the
    ''' height. Dowels sort by X.
    ''' </summary>
    <Serializable()> _
    Public Class ThrustThorn
        Inherits ModelPart
        Implements IComparable(Of ThrustThorn)

        Private _Designation As String = ""
        Private _PlaceXDirection As New LinearValue
        Private _PlaceYDirection As New LinearValue
        Private _Force As Double
        Private _LoadDegree As Double

        Public Property Designation() As String
            Get
                Return _Designation
            End Get
            Set(ByVal value As String)
                SetValue(_Designation, value, "Designation")
            End Set
        End Property

        Public Property PlaceXDirection(ByVal unit As Linear) As Double
            Get
                Return _PlaceXDirection.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_PlaceXDirection, unit, value, "PlaceXDirection")
            End Set
        End Property

        Public Property PlaceYDirection(ByVal unit As Linear) As Double
            Get
                Return _PlaceYDirection.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_PlaceYDirection, unit, value, "PlaceYDirection")
            End Set
        End Property

        ''' <summary>The force of a result dowel, in kN.</summary>
        Public Property Force() As Double
            Get
                Return _Force
            End Get
            Friend Set(ByVal value As Double)
                _Force = value
            End Set
        End Property

        ''' <summary>Force / resistance of a result dowel; below 1 the dowel carries its force.</summary>
        Public Property LoadDegree() As Double
            Get
                Return _LoadDegree
            End Get
            Friend Set(ByVal value As Double)
                _LoadDegree = value
            End Set
        End Property

        Public Function CompareTo(ByVal other As ThrustThorn) As Integer Implements IComparable(Of ThrustThorn).CompareTo
            Return PlaceXDirection(Linear.mm).CompareTo(other.PlaceXDirection(Linear.mm))
        End Function
    End Class

    ''' <summary>A list of dowels: the manual dowels of the boundary conditions, or the stored result dowels.</summary>
    <Serializable()> _
    Public Class ThrustThornList
        Inherits ModelList(Of ThrustThorn)

        ''' <summary>
        ''' Adds a result dowel from a calculated one. Its load degree uses the resistance of the
        ''' calculation (joint width in whole cm, imperfection), so it is the calculation's.
        ''' </summary>
        Public Overloads Sub Add(ByVal item As CalculationItem, ByVal jointWidthCm As Integer, ByVal imperfection As Boolean)
            Dim thorn As New ThrustThorn
            thorn.Designation = item.th_name
            thorn.PlaceXDirection(Linear.mm) = item.th_pl_X_dir
            thorn.PlaceYDirection(Linear.mm) = item.th_pl_Y_dir
            thorn.Force = item.force
            thorn.LoadDegree = item.force / Calculation.ThornResistance(item.th_name, jointWidthCm, item.ConcreteStrength, imperfection)
            Add(thorn)
        End Sub

        ''' <summary>The largest load degree of the dowels (0 without dowels).</summary>
        Public ReadOnly Property maxLoadDegree() As Double
            Get
                If Count = 0 Then Return 0
                Return List.Max(Function(t) t.LoadDegree)
            End Get
        End Property
    End Class

End Namespace
