Imports CRET.Guards

Namespace Project

    ''' <summary>One calculated dowel: type, place (mm, X along the joint, Y over the height) and force (kN).</summary>
    Public Class CalculationItem

        Private _th_name As String
        Private _th_pl_X_dir As Double
        Private _th_pl_Y_dir As Double
        Private _force As Double
        Private _ConcreteStrength As Double

        Public Sub New(ByVal name As String, ByVal x As Double, ByVal y As Double, ByVal force As Double, ByVal concreteStrength As Double)
            _th_name = name
            _th_pl_X_dir = x
            _th_pl_Y_dir = y
            _force = force
            _ConcreteStrength = concreteStrength
        End Sub

        ''' <summary>The dowel type (a designation of the design code's ThornList).</summary>
        Public ReadOnly Property th_name() As String
            Get
                Return _th_name
            End Get
        End Property

        Public ReadOnly Property th_pl_X_dir() As Double
            Get
                Return _th_pl_X_dir
            End Get
        End Property

        Public ReadOnly Property th_pl_Y_dir() As Double
            Get
                Return _th_pl_Y_dir
            End Get
        End Property

        ''' <summary>The shear force the dowel carries, in kN.</summary>
        Public ReadOnly Property force() As Double
            Get
                Return _force
            End Get
        End Property

        ''' <summary>The strength (N/mm²) of the weaker concrete at the joint, which the resistance needs.</summary>
        Public ReadOnly Property ConcreteStrength() As Double
            Get
                Return _ConcreteStrength
            End Get
        End Property
    End Class

    ''' <summary>The dowels of one result variant and their largest load degree.</summary>
    Public Class CalculationList
        Implements CRET.Interfaces.ICalculationList

        Private _CalcList As New List(Of CalculationItem)
        Private _MaxLoadDegree As Double

        Public ReadOnly Property CalcList() As List(Of CalculationItem) Implements CRET.Interfaces.ICalculationList.CalcList
            Get
                Return _CalcList
            End Get
        End Property

        ''' <summary>The largest force / resistance of the dowels.</summary>
        Public Property MaxLoadDegree() As Double
            Get
                Return _MaxLoadDegree
            End Get
            Set(ByVal value As Double)
                _MaxLoadDegree = value
            End Set
        End Property

        ''' <summary>True when every dowel's load degree is below 1.</summary>
        Public ReadOnly Property IsDesigned() As Boolean
            Get
                Return _MaxLoadDegree < 1.0
            End Get
        End Property

        ''' <summary>A copy with its own list (the items do not change).</summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim copy As New CalculationList
            copy._CalcList.AddRange(_CalcList)
            copy._MaxLoadDegree = _MaxLoadDegree
            Return copy
        End Function
    End Class

    ''' <summary>
    ''' The state of the last calculation. IsOK False: the inputs could not be calculated (ErrorList
    ''' says why); warnings and information are messages (CretGuardInfo).
    ''' </summary>
    Public Class CalculationStatus

        Private _IsOK As Boolean = True
        Private _ErrorList As New List(Of Exception)
        Private _WarningsList As New List(Of CretGuardInfo)
        Private _InformationList As New List(Of CretGuardInfo)

        Public Property IsOK() As Boolean
            Get
                Return _IsOK
            End Get
            Set(ByVal value As Boolean)
                _IsOK = value
            End Set
        End Property

        Public ReadOnly Property ErrorList() As List(Of Exception)
            Get
                Return _ErrorList
            End Get
        End Property

        Public ReadOnly Property WarningsList() As List(Of CretGuardInfo)
            Get
                Return _WarningsList
            End Get
        End Property

        Public ReadOnly Property InformationList() As List(Of CretGuardInfo)
            Get
                Return _InformationList
            End Get
        End Property
    End Class

End Namespace
