Imports HDFrame.Measurement
Imports LinearValue = HDFrame.Measurement.MeasurementBase(Of HDFrame.Measurement.Linear, HDFrame.Measurement.MeasurementUnit(Of HDFrame.Measurement.Linear))

Namespace Project

    ''' <summary>
    ''' The kind of a component. The six real kinds are 0 to 5 in the order of the kind combo boxes;
    ''' the description is the resource key of the displayed text.
    ''' </summary>
    Public Enum UnitKind
        NotDefined = -1
        <HDFrame.Description("SlabEnum")> ST = 0
        <HDFrame.Description("SupportEnum")> A2S = 1
        <HDFrame.Description("JoistSideEnum")> LBZ = 2
        <HDFrame.Description("JoistFaceEnum")> FBZ = 3
        <HDFrame.Description("WallSideEnum")> TBZ = 4
        <HDFrame.Description("WallFaceEnum")> W = 5
    End Enum

    ''' <summary>
    ''' One of the two concrete components joined by the unit joint: its dimensions, concrete covers,
    ''' concrete class, kind and user reinforcement. Dimensions are stored once and read or written in
    ''' any length unit.
    ''' </summary>
    <Serializable()> _
    Public Class Component
        Inherits ModelPart

#Region "Fields"
        Private _len As New LinearValue(1000, Linear.mm)
        Private _Width As New LinearValue(1000, Linear.mm)
        Private _Hight As New LinearValue(200, Linear.mm)
        Private _ConcreteCoveringUp As New LinearValue(25, Linear.mm)
        Private _ConcreteCoveringDown As New LinearValue(25, Linear.mm)
        Private _ConcreteCovering As New LinearValue(25, Linear.mm)
        Private _ConcreteClass As Concrete = New Concrete("C25/30", 25)
        Private _ConstrUnitKind As UnitKind = UnitKind.ST
        Private _Armouring As UserReinforcementPosList
#End Region

#Region "Constructor"
        ''' <summary>A component of 1 m x 1 m x 20 cm, C25/30, with the three user reinforcement positions.</summary>
        Public Sub New()
            _Armouring = Own(New UserReinforcementPosList)
            _Armouring.Add(New ReinforcementPosition("ASX1", 2, 10))
            _Armouring.Add(New ReinforcementPosition("ASY", 2, 8))
            _Armouring.Add(New ReinforcementPosition("ASX2", 2, 10))
        End Sub
#End Region

#Region "Properties"
        Public Property len(ByVal unit As Linear) As Double
            Get
                Return _len.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_len, unit, NotNegative(value, "Die Länge"), "len")
            End Set
        End Property

        Public Property Width(ByVal unit As Linear) As Double
            Get
                Return _Width.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_Width, unit, NotNegative(value, "Die Breite"), "Width")
            End Set
        End Property

        Public Property Hight(ByVal unit As Linear) As Double
            Get
                Return _Hight.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_Hight, unit, NotNegative(value, "Die Höhe"), "Hight")
            End Set
        End Property

        ''' <summary>The upper concrete cover; reported as "Component.ConcreteCovering".</summary>
        Public Property ConcreteCoveringUp(ByVal unit As Linear) As Double
            Get
                Return _ConcreteCoveringUp.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_ConcreteCoveringUp, unit, NotNegative(value, "Die Betondeckung"), "ConcreteCovering")
            End Set
        End Property

        ''' <summary>The lower concrete cover; reported as "Component.ConcreteCovering".</summary>
        Public Property ConcreteCoveringDown(ByVal unit As Linear) As Double
            Get
                Return _ConcreteCoveringDown.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_ConcreteCoveringDown, unit, NotNegative(value, "Die Betondeckung"), "ConcreteCovering")
            End Set
        End Property

        ''' <summary>The concrete cover at the joint (the one the dowels need); the form keeps it at the
        ''' smallest of the four covers, or at the common cover.</summary>
        Public Property ConcreteCovering(ByVal unit As Linear) As Double
            Get
                Return _ConcreteCovering.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_ConcreteCovering, unit, NotNegative(value, "Die Betondeckung"), "ConcreteCovering")
            End Set
        End Property

        Public Property ConcreteClass() As Concrete
            Get
                Return _ConcreteClass
            End Get
            Set(ByVal value As Concrete)
                SetValue(_ConcreteClass, value, "ConcreteClass")
            End Set
        End Property

        Public Property ConstrUnitKind() As UnitKind
            Get
                Return _ConstrUnitKind
            End Get
            Set(ByVal value As UnitKind)
                SetValue(_ConstrUnitKind, value, "ConstrUnitKind")
            End Set
        End Property

        ''' <summary>The user reinforcement positions ASX1, ASY and ASX2.</summary>
        Public ReadOnly Property Armouring() As UserReinforcementPosList
            Get
                Return _Armouring
            End Get
        End Property
#End Region

    End Class

    ''' <summary>
    ''' The kinds that component 2 may take while component 1 has its current kind (the program's own
    ''' table of sensible joints). Component 1 is the one of the view controller's current position.
    ''' </summary>
    Public Class UnitKindFilter

        Private Shared _Instance As New UnitKindFilter

        Private Shared ReadOnly _Allowed As New Dictionary(Of UnitKind, UnitKind()) From {
            {UnitKind.ST, {UnitKind.ST, UnitKind.A2S, UnitKind.LBZ, UnitKind.TBZ, UnitKind.W}},
            {UnitKind.A2S, {UnitKind.ST, UnitKind.A2S}},
            {UnitKind.LBZ, {UnitKind.ST, UnitKind.LBZ}},
            {UnitKind.FBZ, {UnitKind.FBZ, UnitKind.TBZ}},
            {UnitKind.TBZ, {UnitKind.ST, UnitKind.FBZ, UnitKind.TBZ}},
            {UnitKind.W, {UnitKind.ST, UnitKind.W}}}

        Public Shared ReadOnly Property GetInstance() As UnitKindFilter
            Get
                Return _Instance
            End Get
        End Property

        ''' <summary>The kinds allowed for component 2; NotDefined alone if component 1 has no kind.</summary>
        Public Function GetList() As List(Of UnitKind)
            Dim vc As HDFrame.Common.IViewController = CType(ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IViewController)), HDFrame.Common.IViewController)
            Dim kinds() As UnitKind = Nothing
            If Not _Allowed.TryGetValue(CType(vc.Model, CRETPosition).Geometry.Component1.ConstrUnitKind, kinds) Then kinds = {UnitKind.NotDefined}
            Return New List(Of UnitKind)(kinds)
        End Function
    End Class

    ''' <summary>One user reinforcement position of a component: bar count and bar diameter.</summary>
    <Serializable()> _
    Public Class ReinforcementPosition
        Inherits ModelPart

        Private _Name As String = ""
        Private _NumberOfItems As Integer
        Private _Diameter As New LinearValue

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal count As Integer, ByVal diameterMm As Double)
            _Name = name
            _NumberOfItems = count
            _Diameter.Value(Linear.mm) = diameterMm
        End Sub

        ''' <summary>ASX1 (hanger reinforcement, section 1), ASY (transverse) or ASX2 (hanger, section 2).</summary>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        Public Property NumberOfItems() As Integer
            Get
                Return _NumberOfItems
            End Get
            Set(ByVal value As Integer)
                SetValue(_NumberOfItems, value, "NumberOfItems")
            End Set
        End Property

        Public Property Diameter(ByVal unit As Linear) As Double
            Get
                Return _Diameter.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_Diameter, unit, NotNegative(value, "Der Durchmesser"), "Diameter")
            End Set
        End Property
    End Class

    ''' <summary>The user reinforcement positions of a component, found by name.</summary>
    <Serializable()> _
    Public Class UserReinforcementPosList
        Inherits ModelList(Of ReinforcementPosition)

        Private _UserReinforcementchecked As Boolean

        ''' <summary>True: the component uses these positions instead of the joint's general diameter.</summary>
        Public Property UserReinforcementchecked() As Boolean
            Get
                Return _UserReinforcementchecked
            End Get
            Set(ByVal value As Boolean)
                SetValue(_UserReinforcementchecked, value, "UserReinforcementchecked")
            End Set
        End Property

        ''' <summary>The position with the given name, or Nothing.</summary>
        Public Function GetReinforcementPosition(ByVal name As String) As ReinforcementPosition
            Return List.Find(Function(p) p.Name = name)
        End Function
    End Class

End Namespace
