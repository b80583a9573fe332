Imports HDFrame.Common
Imports HDFrame.Measurement
Imports CRET.Guards
Imports CRET.Interfaces
Imports CRET.Project

''' <summary>
''' Tests of Calculation and GuardService on positions built in code, without any form.
''' </summary>
Public Class CalculationTest

    Private _Pos As CRETPosition
    Private _Calc As Calculation

    ''' <summary>The default position (joint 0..1000 mm, 3 cm wide, 200 mm high, C25/30, code D) with a uniform line load.</summary>
    Private Function Setup(ByVal kNperM As Double, Optional ByVal thorn As String = "SD 20") As CRETPosition
        _Pos = New CRETPosition
        _Calc = New Calculation(New ViewController(_Pos), New DesignCodeService)
        Dim load As New LinearLoad
        ' The same value at start and end makes the load uniform up to the joint's end at 1000 mm.
        load.LoadEnd(Linear.mm) = 1000
        load.LoadAtStart(Lineload.kN_m) = kNperM
        load.LoadAtEnd(Lineload.kN_m) = kNperM
        _Pos.Loads.LinearLoadList.Add(load)
        ' An empty designation leaves the dowel type open, and the calculation then offers several
        ' variants.
        _Pos.Geometry.BounderyConditions.UserDefinedThorn.Designation = thorn
        Return _Pos
    End Function

    ''' <summary>
    ''' Runs the calculation and returns the variant at selectedIndex.
    ''' </summary>
    Private Function Chosen() As CalculationList
        _Calc.start()
        Return CType(_Calc.ResultList(_Calc.selectedIndex), CalculationList)
    End Function

    ''' <summary>
    ''' X places rounded to whole millimetres, so 166.67 shows as "167".
    ''' </summary>
    Private Function Places(ByVal result As CalculationList) As String
        Return String.Join(" ", result.CalcList.Select(Function(i) i.th_pl_X_dir.ToString("0")))
    End Function

    <Fact>
    Public Sub AMadeUpPositionGetsTheFewestDowelsThatCarryTheLoad()
        Setup(30)
        Dim events As New List(Of String)
        AddHandler _Calc.Started, Sub(s, e) events.Add("Started")
        AddHandler _Calc.IsCalculated, Sub(s, e) events.Add("IsCalculated")
        Assert.True(_Calc.status.IsOK)
        Assert.Empty(_Calc.status.ErrorList)
        ' SD 20 across 3 cm in C25/30 resists 10.73 kN; 30 kN need 3 dowels of 10 kN each.
        Dim result As CalculationList = Chosen()
        Assert.Equal({"Started", "IsCalculated"}, events)
        ' Three dowels centred in equal thirds of 1000 mm: 1000/6, 3000/6 and 5000/6 give 167, 500
        ' and 833.
        Assert.Equal("167 500 833", Places(result))
        Assert.Equal(100.0, result.CalcList(0).th_pl_Y_dir)
        Assert.Equal(10.0, result.CalcList(1).force, 6)
        Assert.Equal(0.9317, result.MaxLoadDegree, 4)
        Assert.True(_Calc.IsSuccessful)
        ' With the dowel type fixed there is a single variant.
        Assert.Equal(1, _Calc.ResultList.Count)
        ' More load, more dowels; a wider joint, a lower resistance.
        Setup(60)
        ' 60 kN at about 10 kN per dowel needs 6.
        Assert.Equal(6, Chosen().CalcList.Count)
        Assert.True(Calculation.ThornResistance("SD 20", 4, 25, True) < Calculation.ThornResistance("SD 20", 3, 25, True))
    End Sub

    <Fact>
    Public Sub BoundaryConditionsAndManualDowelsDecideThePlaces()
        Dim bc As BounderyConditions = Setup(30).Geometry.BounderyConditions
        bc.NumberOfThornsChecked = True
        bc.NumberOfThorns = 4
        ' Four dowels centred in quarters: 1000/8 = 125, then steps of 250.
        Assert.Equal("125 375 625 875", Places(Chosen()))
        bc.NumberOfThornsChecked = False
        bc.InterDistChecked = True
        bc.IntermediateDistance(Linear.mm) = 300
        Dim result As CalculationList = Chosen()
        Assert.Equal("200 500 800", Places(result))
        ' The first dowel carries the load from 0 to halfway to its neighbour, 350 mm: 0.35 m × 30
        ' kN/m = 10.5 kN.
        Assert.Equal(10.5, result.CalcList(0).force, 6)
        bc.InterDistChecked = False
        bc.EdgeDistanceChecked = True
        _Pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Derived
        ' Four places from 100 to 900 mm in steps of 800/3 ≈ 266.7 give 100, 367, 633 and 900.
        Assert.Equal("100 367 633 900", Places(Chosen()))
        ' The manual dowels are taken as they stand.
        _Pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser
        ' Added in the order 800, 200, the dowels come back sorted by X.
        For Each x As Double In {800, 200}
            Dim thorn As New ThrustThorn With {.Designation = "SD 25"}
            thorn.PlaceXDirection(Linear.mm) = x
            bc.ThrustThornList.Add(thorn)
        Next
        result = Chosen()
        Assert.Equal("200 800", Places(result))
        ' Each manual dowel takes half the joint: 0.5 m × 30 kN/m = 15 kN, divided by one SD 25
        ' dowel's resistance.
        Assert.Equal(15.0 / Calculation.ThornResistance("SD 25", 3, 25, True), result.MaxLoadDegree, 9)
    End Sub

    <Fact>
    Public Sub TheOptimisationModeOrdersTheVariants()
        Setup(30, "")
        Dim first As CalculationList = Chosen()
        ' Without a fixed type the calculation gives five variants; the default mode puts SD 30
        ' first.
        Assert.Equal(5, _Calc.ResultList.Count)
        Assert.Equal("SD 30", first.CalcList(0).th_name)
        _Pos.GeneralStatements.OptimationMode = GeneralStatements.OptimationType.Continuous
        first = Chosen()
        ' The Continuous mode puts the SD 16 variant with 6 dowels first.
        Assert.Equal("SD 16", first.CalcList(0).th_name)
        Assert.Equal(6, first.CalcList.Count)
        Dim changed As Integer = 0
        AddHandler _Calc.selectedIndexChanged, Sub(s, e) changed += 1
        _Calc.selectedIndex = 2
        ' One change of selectedIndex raises one event.
        Assert.Equal(1, changed)
    End Sub

    <Fact>
    Public Sub ErrorsWarningsAndClearing()
        Setup(30)
        _Pos.Loads.LinearLoadList.Clear()
        _Calc.start()
        Assert.False(_Calc.status.IsOK)
        Assert.Equal("Es sind keine Lasten vorhanden.", _Calc.status.ErrorList.Single.Message)
        ' With an error, no variants are kept.
        Assert.Null(_Calc.ResultList)
        ' A new Setup starts a fresh position; a load ending at 1200 mm runs past the 1000 mm
        ' joint.
        Setup(30).Loads.LinearLoadList(0).LoadEnd(Linear.mm) = 1200
        _Calc.start()
        Assert.Equal("Die Streckenlast 1 liegt außerhalb der Fuge.", _Calc.status.ErrorList.Single.Message)

        ' Even the most SD 16 (every 80 mm) do not carry 100 kN: kept with a warning, not designed.
        Setup(100, "SD 16")
        Dim result As CalculationList = Chosen()
        ' 1000 mm / 80 mm = 12.5, so 12 dowels, each near 100/12 ≈ 8.3 kN.
        Assert.Equal(12, result.CalcList.Count)
        Assert.True(_Calc.status.IsOK)
        Assert.False(_Calc.IsSuccessful)
        Assert.Single(_Calc.status.WarningsList)

        ' Taken into the position, the dowels give the calculation's load degree (frmInput's status rule).
        For Each item As CalculationItem In result.CalcList
            ' The joint width of 3 cm is passed as a whole number of centimetres.
            _Pos.Results.ThrustThornList.Add(item, CInt(_Pos.Geometry.UnitJoint.Width(Linear.cm)), True)
        Next
        Assert.Equal(result.MaxLoadDegree, _Pos.Results.ThrustThornList.maxLoadDegree, 12)
        Assert.False(_Pos.Results.ThrustThornList.maxLoadDegree < 1.0)

        Dim cleared As Integer = 0
        AddHandler _Calc.Cleared, Sub(s, e) cleared += 1
        _Pos.Geometry.UnitJoint.Width(Linear.cm) = 4
        ' A change to the geometry raises Cleared once and drops both the variants and the
        ' warnings.
        Assert.Equal(1, cleared)
        Assert.Null(_Calc.ResultList)
        Assert.Empty(_Calc.status.WarningsList)
    End Sub

    <Fact>
    Public Sub TheGuardChecksEveryChange()
        Dim pos As New CRETPosition
        Dim guard As New GuardService(New ViewController(pos), New DesignCodeService)
        Dim checks As Integer = 0
        AddHandler guard.GuardInfo, Sub(s, e) checks += 1
        ' The guard checks once when built, before the handler is attached, so that check is not
        ' counted.
        Assert.Equal("Es sind keine Lasten vorhanden.", guard.GuardInfoList.Single.Message)
        pos.Loads.IndividualLoadList.Add(New CRETPointLoad)
        ' A single point load is enough to clear the missing-load error.
        Assert.Empty(guard.GuardInfoList)
        pos.Geometry.Component2.ConcreteCoveringDown(Linear.mm) = 200
        pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser
        Dim thorn As New ThrustThorn With {.Designation = "SD 20"}
        thorn.PlaceXDirection(Linear.mm) = 1100
        pos.Geometry.BounderyConditions.ThrustThornList.Add(thorn)
        ' A covering of 200 mm equals component 2's height, and a dowel at 1100 mm lies past the
        ' 1000 mm joint.
        Assert.Equal({"Die Betondeckung von Bauteil 2 ist nicht kleiner als seine Höhe.", "Der Bolzen 1 liegt außerhalb der Fuge."},
                     guard.GuardInfoList.Select(Function(i) i.Message))
        Assert.True(guard.GuardInfoList.All(Function(i) i.Status = CretGuardInfo.statustype.Error))
        ' Four changes to the position (the load, the covering, the mode and the dowel) raised
        ' four checks.
        Assert.Equal(4, checks)
    End Sub

End Class
