Imports HDFrame.Measurement
Imports LinearValue = HDFrame.Measurement.MeasurementBase(Of HDFrame.Measurement.Linear, HDFrame.Measurement.MeasurementUnit(Of HDFrame.Measurement.Linear))
Imports LineloadValue = HDFrame.Measurement.MeasurementBase(Of HDFrame.Measurement.Lineload, HDFrame.Measurement.MeasurementUnit(Of HDFrame.Measurement.Lineload))
Imports PointloadValue = HDFrame.Measurement.MeasurementBase(Of HDFrame.Measurement.Pointload, HDFrame.Measurement.MeasurementUnit(Of HDFrame.Measurement.Pointload))

Namespace Project

    ''' <summary>The loads on component 2: line loads and point loads, placed along the joint.</summary>
    <Serializable()> _
    Public Class Loads
        Inherits ModelPart

        ''' <summary>
        ''' Both lists are owned by this part, so adding, removing or clearing loads is passed on to
        ''' this part's owner.
        ''' </summary>
        Private _LinearLoadList As LinearLoadList
        Private _IndividualLoadList As PointLoadList

        Public Sub New()
            ' Own must wrap each list at construction; without an owner, the
            ' "LinearLoadList.Items" and "PointLoadList.Items" reports and those of the loads
            ' inside would go nowhere.
            _LinearLoadList = Own(New LinearLoadList)
            _IndividualLoadList = Own(New PointLoadList)
        End Sub

        Public ReadOnly Property LinearLoadList() As LinearLoadList
            Get
                Return _LinearLoadList
            End Get
        End Property

        Public ReadOnly Property IndividualLoadList() As PointLoadList
            Get
                Return _IndividualLoadList
            End Get
        End Property
    End Class

    ''' <summary>A line load, linear (trapezoidal) from LoadAtStart at LoadStart to LoadAtEnd at LoadEnd.</summary>
    <Serializable()> _
    Public Class LinearLoad
        Inherits ModelPart

        Private _LoadStart As New LinearValue
        Private _LoadEnd As New LinearValue
        Private _LoadAtStart As New LineloadValue
        Private _LoadAtEnd As New LineloadValue

        ''' <summary>
        ''' Values are stored as measurements and read back in whichever unit the caller passes; the
        ''' setter compares in that unit and reports "LinearLoad.LoadStart" only when the value
        ''' changes.
        ''' </summary>
        Public Property LoadStart(ByVal unit As Linear) As Double
            Get
                Return _LoadStart.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadStart, unit, value, "LoadStart")
            End Set
        End Property

        ''' <summary>
        ''' Start and end are set independently; the input check tests each end against the joint
        ''' with a 0.01 mm tolerance, whichever end is larger.
        ''' </summary>
        Public Property LoadEnd(ByVal unit As Linear) As Double
            Get
                Return _LoadEnd.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadEnd, unit, value, "LoadEnd")
            End Set
        End Property

        ''' <summary>
        ''' Read and written in the given line-load unit; the results report prints it in kN/m.
        ''' </summary>
        Public Property LoadAtStart(ByVal unit As Lineload) As Double
            Get
                Return _LoadAtStart.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadAtStart, unit, value, "LoadAtStart")
            End Set
        End Property

        Public Property LoadAtEnd(ByVal unit As Lineload) As Double
            Get
                Return _LoadAtEnd.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadAtEnd, unit, value, "LoadAtEnd")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An empty subclass, so list changes are named "LinearLoadList.Items" after this type.
    ''' </summary>
    <Serializable()> _
    Public Class LinearLoadList
        Inherits ModelList(Of LinearLoad)
    End Class

    ''' <summary>A point load; a new one carries 10 kN.</summary>
    <Serializable()> _
    Public Class CRETPointLoad
        Inherits ModelPart

        Private _LoadPoint As New LinearValue
        ''' <summary>
        ''' The 10 kN is stored as a measurement and can be read back in any Pointload unit.
        ''' </summary>
        Private _LoadAtPoint As New PointloadValue(10, Pointload.kN)

        ''' <summary>
        ''' The place along the joint in the given length unit; the input check flags it when it
        ''' lies more than 0.01 mm outside the joint.
        ''' </summary>
        Public Property LoadPoint(ByVal unit As Linear) As Double
            Get
                Return _LoadPoint.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadPoint, unit, value, "LoadPoint")
            End Set
        End Property

        Public Property LoadAtPoint(ByVal unit As Pointload) As Double
            Get
                Return _LoadAtPoint.Value(unit)
            End Get
            Set(ByVal value As Double)
                SetMeasure(_LoadAtPoint, unit, value, "LoadAtPoint")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Named so that adding and removing point loads is reported as "PointLoadList.Items".
    ''' </summary>
    <Serializable()> _
    Public Class PointLoadList
        Inherits ModelList(Of CRETPointLoad)
    End Class

End Namespace
