' Stand-in for the missing HDFrame framework: units and their conversion.
Namespace Measurement

    ''' <summary>Length units.</summary>
    Public Enum Linear
        mm
        cm
        m
    End Enum

    ''' <summary>Line load units.</summary>
    Public Enum Lineload
        kN_m
    End Enum

    ''' <summary>Point load units.</summary>
    Public Enum Pointload
        kN
    End Enum

    ''' <summary>
    ''' The factor of each unit to the base unit of its kind (mm, kN/m, kN).
    ''' </summary>
    Public Class MeasurementUnit(Of TUnit)

        Private Shared ReadOnly _Factors As New Dictionary(Of Object, Double) From {
            {Linear.mm, 1.0}, {Linear.cm, 10.0}, {Linear.m, 1000.0},
            {Lineload.kN_m, 1.0},
            {Pointload.kN, 1.0}}

        Public Shared Function Factor(ByVal unit As TUnit) As Double
            Return _Factors(unit)
        End Function
    End Class

    ''' <summary>
    ''' A value of one kind of unit, stored once in the base unit and read or written in any unit of that kind.
    ''' </summary>
    <Serializable()> _
    Public Class MeasurementBase(Of TUnit, TMeasurementUnit As MeasurementUnit(Of TUnit))

        Private _BaseValue As Double

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Double, ByVal unit As TUnit)
            Me.Value(unit) = value
        End Sub

        Public Property Value(ByVal unit As TUnit) As Double
            Get
                Return _BaseValue / MeasurementUnit(Of TUnit).Factor(unit)
            End Get
            Set(ByVal v As Double)
                _BaseValue = v * MeasurementUnit(Of TUnit).Factor(unit)
            End Set
        End Property

        Public Shared Function Convert(ByVal value As Double, ByVal fromUnit As TUnit, ByVal toUnit As TUnit) As Double
            Return value * MeasurementUnit(Of TUnit).Factor(fromUnit) / MeasurementUnit(Of TUnit).Factor(toUnit)
        End Function
    End Class

End Namespace
