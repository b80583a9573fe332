Imports System.ComponentModel
Imports HDFrame.Common
Imports HDFrame.Measurement
Imports CRET.Guards
Imports CRET.Interfaces

Namespace Project

    ''' <summary>
    ''' The dowel calculation of the view controller's current position. The design rule is the
    ''' program's own:
    ''' - The joint runs along X from a = JointDisalignmentX to b = a + joint length (loads and dowels
    '''   use the same X). The dowels sit at mid-height of the height overlap of the two components
    '''   (component 1 from 0 to its height, component 2 from JointDisalignmentY on).
    ''' - Each dowel carries the loads of its share of the joint: from the middle between it and its
    '''   left neighbour (or a) to the middle between it and its right neighbour (or b); line loads
    '''   are linear between their ends (kN/m), point loads count fully.
    ''' - Resistance of a dowel "SD d" (d in mm) across a joint of width w (whole cm), with the weaker
    '''   concrete's strength fck: R = d² · √(fck · 500) / (1500 · (1 + 10·w / d)) kN, times 0.9 for
    '''   imperfection (ThornResistance). Load degree = force / R; below 1 the dowel is designed.
    ''' - A dowel type fits when the height overlap is at least 2 · (concrete cover + d).
    ''' - Layout per type: a given count (NumberOfThornsChecked); else a given spacing s
    '''   (InterDistChecked: as many dowels as L / s allows, centred); else the fewest dowels, at
    '''   least the spacing DistanceFactor · d apart, whose load degrees are all below 1 (the most that
    '''   fit if none suffice: warning, not designed). Dowels share the joint evenly, or, in mode Derived
    '''   with EdgeDistanceChecked, run from a + e to b - e (one dowel in the middle if L ≤ 2e).
    ''' - SpecifiedByUser takes the manual dowel list as it stands (one variant).
    ''' - Variants (one per fitting type, or the user-defined type) are ordered designed first, then by
    '''   the optimisation mode: Optimize_ThornLoad the highest load degree, Continuous the most
    '''   dowels, Free the design code's order, Minimum_Area the least steel area. The first is selected.
    ''' </summary>
    Public Class Calculation
        Implements ICalculation, IView

#Region "Fields"
        Private Const SteelStrength As Double = 500
        Private _ViewController As IViewController
        Private _Codes As DesignCodeService
        Private _ResultList As List(Of ICalculationList)
        Private _selectedIndex As Integer = -1
        Private _status As New CalculationStatus
#End Region

        Public Event Started(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.Started
        Public Event IsCalculated(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.IsCalculated
        Public Event Cleared(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.Cleared
        Public Event selectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Implements ICalculation.selectedIndexChanged

        Public Sub New(ByVal viewController As IViewController, ByVal codes As DesignCodeService)
            _ViewController = viewController
            _Codes = codes
            _ViewController.Attach(Me)
        End Sub

#Region "Properties"
        Public ReadOnly Property ResultList() As List(Of ICalculationList) Implements ICalculation.ResultList
            Get
                Return _ResultList
            End Get
        End Property

        Public Property selectedIndex() As Integer Implements ICalculation.selectedIndex
            Get
                Return _selectedIndex
            End Get
            Set(ByVal value As Integer)
                If value = _selectedIndex Then Return
                _selectedIndex = value
                RaiseEvent selectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property status() As CalculationStatus Implements ICalculation.status
            Get
                Return _status
            End Get
        End Property

        Public ReadOnly Property IsSuccessful() As Boolean Implements ICalculation.IsSuccessful
            Get
                If _ResultList Is Nothing OrElse _selectedIndex < 0 OrElse _selectedIndex >= _ResultList.Count Then Return False
                Return CType(_ResultList(_selectedIndex), CalculationList).IsDesigned
            End Get
        End Property
#End Region

#Region "Public"
        ''' <summary>The resistance in kN of one dowel (see the design rule above).</summary>
        Public Shared Function ThornResistance(ByVal designation As String, ByVal jointWidthCm As Integer, ByVal concreteStrength As Double, ByVal imperfection As Boolean) As Double
            Dim d As Double = ThornDiameter(designation)
            Dim r As Double = d * d * Math.Sqrt(concreteStrength * SteelStrength) / (1500 * (1 + 10 * jointWidthCm / d))
            If imperfection Then r *= 0.9
            Return r
        End Function

        ''' <summary>The diameter in mm of a dowel "SD d".</summary>
        Public Shared Function ThornDiameter(ByVal designation As String) As Double
            Return Val(Mid(designation, 4))
        End Function

        ''' <summary>Calculates the current position: the variants, or the errors of its inputs.</summary>
        Public Sub start() Implements ICalculation.start
            RaiseEvent Started(Me, EventArgs.Empty)
            _status = New CalculationStatus
            _ResultList = Nothing
            _selectedIndex = -1
            Dim pos As CRETPosition = CType(_ViewController.Model, CRETPosition)
            Dim joint As New JointData(pos, _Codes.GetCode(pos.GeneralStatements.DesignCode, _Codes.Code))
            For Each info As CretGuardInfo In GuardService.Check(joint)
                If info.Status = CretGuardInfo.statustype.Error Then _status.ErrorList.Add(New ArgumentException(info.Message))
            Next
            If _status.ErrorList.Count > 0 Then
                _status.IsOK = False
            Else
                _ResultList = New List(Of ICalculationList)(Variants(joint))
                _selectedIndex = 0
                For Each result As CalculationList In _ResultList
                    If Not result.IsDesigned Then _status.WarningsList.Add(New CretGuardInfo(CretGuardInfo.statustype.Warning, _
                        String.Format("{0} × {1}: größte Auslastung {2:0.00}, die Bolzen reichen nicht aus.", result.CalcList.Count, result.CalcList(0).th_name, result.MaxLoadDegree)))
                Next
                Dim chosen As CalculationList = CType(_ResultList(0), CalculationList)
                _status.InformationList.Add(New CretGuardInfo(CretGuardInfo.statustype.Information, _
                    String.Format("Gewählt: {0} × {1}, größte Auslastung {2:0.00}.", chosen.CalcList.Count, chosen.CalcList(0).th_name, chosen.MaxLoadDegree)))
            End If
            RaiseEvent IsCalculated(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Any change of the position drops the results.</summary>
        Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements IView.ModelPropertyChanged
            _ResultList = Nothing
            _selectedIndex = -1
            _status = New CalculationStatus
            RaiseEvent Cleared(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Private"
        ''' <summary>The variants in the order of the optimisation mode.</summary>
        Private Shared Function Variants(ByVal joint As JointData) As IEnumerable(Of CalculationList)
            Dim pos As CRETPosition = joint.Position
            Dim bc As BounderyConditions = pos.Geometry.BounderyConditions
            Dim results As New List(Of CalculationList)
            If pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser Then
                Dim manual As New List(Of ThrustThorn)(bc.ThrustThornList.List)
                manual.Sort()
                results.Add(MakeVariant(joint, manual.ConvertAll(Function(t) t.Designation), manual.ConvertAll(Function(t) t.PlaceXDirection(Linear.mm))))
                Return results
            End If
            Dim useEdge As Boolean = pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Derived AndAlso bc.EdgeDistanceChecked
            Dim edge As Double = bc.EdgeDistance(Linear.mm)
            For Each type As String In joint.FittingTypes
                Dim result As CalculationList = Nothing
                If bc.NumberOfThornsChecked Then
                    result = MakeVariant(joint, type, Layout(joint, bc.NumberOfThorns, useEdge, edge))
                ElseIf bc.InterDistChecked Then
                    Dim s As Double = bc.IntermediateDistance(Linear.mm)
                    Dim n As Integer = Math.Max(1, CInt(Math.Floor(joint.Length / s)))
                    Dim places As New List(Of Double)
                    For i As Integer = 0 To n - 1
                        places.Add(joint.StartX + (joint.Length - (n - 1) * s) / 2 + i * s)
                    Next
                    result = MakeVariant(joint, type, places)
                Else
                    Dim spacing As Double = bc.DistanceFactor * ThornDiameter(type)
                    Dim most As Integer
                    If useEdge Then most = CInt(Math.Floor((joint.Length - 2 * edge) / spacing)) + 1 Else most = CInt(Math.Floor(joint.Length / spacing))
                    For n As Integer = 1 To Math.Max(1, most)
                        result = MakeVariant(joint, type, Layout(joint, n, useEdge, edge))
                        If result.IsDesigned Then Exit For
                    Next
                End If
                results.Add(result)
            Next
            Dim key As Func(Of CalculationList, Double)
            Select Case pos.GeneralStatements.OptimationMode
                Case GeneralStatements.OptimationType.Optimize_ThornLoad
                    key = Function(r) -r.MaxLoadDegree
                Case GeneralStatements.OptimationType.Continuous
                    key = Function(r) -r.CalcList.Count
                Case GeneralStatements.OptimationType.Minimum_Area
                    key = Function(r) r.CalcList.Sum(Function(i) ThornDiameter(i.th_name) ^ 2)
                Case Else
                    key = Function(r) 0
            End Select
            Return results.OrderBy(Function(r) If(r.IsDesigned, 0, 1)).ThenBy(key)
        End Function

        ''' <summary>n places sharing the joint evenly, or from a + e to b - e (one in the middle if L ≤ 2e).</summary>
        Private Shared Function Layout(ByVal joint As JointData, ByVal n As Integer, ByVal useEdge As Boolean, ByVal edge As Double) As List(Of Double)
            Dim places As New List(Of Double)
            If useEdge AndAlso (n = 1 OrElse joint.Length <= 2 * edge) Then
                places.Add(joint.StartX + joint.Length / 2)
            ElseIf useEdge Then
                For i As Integer = 0 To n - 1
                    places.Add(joint.StartX + edge + i * (joint.Length - 2 * edge) / (n - 1))
                Next
            Else
                For i As Integer = 0 To n - 1
                    places.Add(joint.StartX + (i + 0.5) * joint.Length / n)
                Next
            End If
            Return places
        End Function

        Private Shared Function MakeVariant(ByVal joint As JointData, ByVal type As String, ByVal places As List(Of Double)) As CalculationList
            Return MakeVariant(joint, places.ConvertAll(Function(x) type), places)
        End Function

        ''' <summary>The dowels at the given places (sorted), with the force of their share of the joint.</summary>
        Private Shared Function MakeVariant(ByVal joint As JointData, ByVal types As List(Of String), ByVal places As List(Of Double)) As CalculationList
            Dim result As New CalculationList
            Dim loads As Loads = joint.Position.Loads
            For i As Integer = 0 To places.Count - 1
                Dim fromX As Double = If(i = 0, joint.StartX, (places(i - 1) + places(i)) / 2)
                Dim toX As Double = If(i = places.Count - 1, joint.EndX, (places(i) + places(i + 1)) / 2)
                Dim force As Double = 0
                For Each load As LinearLoad In loads.LinearLoadList.List
                    force += LineLoadShare(load, fromX, toX)
                Next
                For Each load As CRETPointLoad In loads.IndividualLoadList.List
                    Dim x As Double = load.LoadPoint(Linear.mm)
                    If x >= fromX AndAlso (x < toX OrElse i = places.Count - 1) Then force += load.LoadAtPoint(Pointload.kN)
                Next
                Dim item As New CalculationItem(types(i), places(i), joint.DowelY, force, joint.ConcreteStrength)
                result.CalcList.Add(item)
                result.MaxLoadDegree = Math.Max(result.MaxLoadDegree, force / ThornResistance(types(i), joint.WidthCm, joint.ConcreteStrength, True))
            Next
            Return result
        End Function

        ''' <summary>The part in kN of a linear line load that lies between fromX and toX (mm).</summary>
        Private Shared Function LineLoadShare(ByVal load As LinearLoad, ByVal fromX As Double, ByVal toX As Double) As Double
            Dim s As Double = load.LoadStart(Linear.mm), e As Double = load.LoadEnd(Linear.mm)
            If e <= s Then Return 0
            Dim u As Double = Math.Max(fromX, s), v As Double = Math.Min(toX, e)
            If v <= u Then Return 0
            Dim qs As Double = load.LoadAtStart(Lineload.kN_m), qe As Double = load.LoadAtEnd(Lineload.kN_m)
            Dim qu As Double = qs + (qe - qs) * (u - s) / (e - s)
            Dim qv As Double = qs + (qe - qs) * (v - s) / (e - s)
            Return (qu + qv) / 2 * (v - u) / 1000
        End Function
#End Region

    End Class

    ''' <summary>The numbers of a position that the checks and the calculation share (mm, N/mm²).</summary>
    Friend Class JointData

        Public Position As CRETPosition
        Public StartX, EndX, Length, BottomY, TopY, DowelY, Cover, ConcreteStrength As Double
        Public WidthCm As Integer
        ''' <summary>The candidate dowel types: the user-defined one, or those of the design code.</summary>
        Public Types As List(Of String)
        ''' <summary>The candidate types that fit into the height overlap.</summary>
        Public FittingTypes As List(Of String)

        Public Sub New(ByVal pos As CRETPosition, ByVal code As DesignCode)
            Dim geo As Geometry = pos.Geometry
            Position = pos
            StartX = geo.UnitJoint.JointDisalignmentX(Linear.mm)
            Length = geo.UnitJoint.Length(Linear.mm)
            EndX = StartX + Length
            Dim offsetY As Double = geo.UnitJoint.JointDisalignmentY(Linear.mm)
            BottomY = Math.Max(0, offsetY)
            TopY = Math.Min(geo.Component1.Hight(Linear.mm), offsetY + geo.Component2.Hight(Linear.mm))
            DowelY = (BottomY + TopY) / 2
            Cover = Math.Max(geo.Component1.ConcreteCovering(Linear.mm), geo.Component2.ConcreteCovering(Linear.mm))
            ConcreteStrength = Math.Min(geo.Component1.ConcreteClass.Strength, geo.Component2.ConcreteClass.Strength)
            WidthCm = CInt(geo.UnitJoint.Width(Linear.cm))
            Dim chosen As String = geo.BounderyConditions.UserDefinedThorn.Designation
            If chosen <> "" Then Types = New List(Of String) From {chosen} Else Types = code.ThornList
            FittingTypes = Types.FindAll(Function(t) TopY - BottomY >= 2 * (Cover + Calculation.ThornDiameter(t)))
        End Sub
    End Class

End Namespace
