Imports System.ComponentModel
Imports HDFrame.Common
Imports HDFrame.Measurement
Imports CRET.Guards
Imports CRET.Interfaces

Namespace Project

    ''' <summary>
    ''' Checks the inputs of the view controller's current position after every change. Errors are
    ''' inputs that cannot be calculated (the calculation refuses them too); warnings are inputs the
    ''' calculation treats in a way the user may not expect.
    ''' </summary>
    Public Class GuardService
        Implements IGuardService, IView

        ''' <summary>
        ''' The position to check is read from this controller's Model on every recheck, so the
        ''' checks follow whatever position the controller holds at that moment.
        ''' </summary>
        Private _ViewController As IViewController
        ''' <summary>
        ''' Turns the position's design code ID into a DesignCode; it is used only in Recheck.
        ''' </summary>
        Private _Codes As DesignCodeService
        ''' <summary>
        ''' Each recheck assigns a new list instead of clearing this one, so GuardInfoList must be
        ''' read again after GuardInfo is raised.
        ''' </summary>
        Private _GuardInfoList As New List(Of CretGuardInfo)

        Public Event GuardInfo(ByVal sender As Object, ByVal e As EventArgs) Implements IGuardService.GuardInfo

        Public Sub New(ByVal viewController As IViewController, ByVal codes As DesignCodeService)
            _ViewController = viewController
            _Codes = codes
            ' Attaching registers this object as a view, so ModelPropertyChanged is called on
            ' later model changes; the Recheck after it fills the list for the state at
            ' construction.
            _ViewController.Attach(Me)
            Recheck()
        End Sub

        Public ReadOnly Property GuardInfoList() As List(Of CretGuardInfo) Implements IGuardService.GuardInfoList
            Get
                Return _GuardInfoList
            End Get
        End Property

        ''' <summary>
        ''' Any property change reruns every check on the whole position, whatever the property's
        ''' name.
        ''' </summary>
        Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements IView.ModelPropertyChanged
            Recheck()
        End Sub

        Private Sub Recheck()
            Dim pos As CRETPosition = CType(_ViewController.Model, CRETPosition)
            ' An ID unknown to the service falls back to the service's current code, so the joint
            ' data is still built for a code that is not in the table.
            _GuardInfoList = Check(New JointData(pos, _Codes.GetCode(pos.GeneralStatements.DesignCode, _Codes.Code)))
            ' Raised after the new list is stored, so handlers see the fresh messages.
            RaiseEvent GuardInfo(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The messages about the inputs of a position.</summary>
        Friend Shared Function Check(ByVal joint As JointData) As List(Of CretGuardInfo)
            Dim infos As New List(Of CretGuardInfo)
            ' Every check below runs, so one pass collects all errors instead of stopping at the
            ' first.
            Dim fail As Action(Of String) = Sub(text) infos.Add(New CretGuardInfo(CretGuardInfo.statustype.Error, text))
            Dim pos As CRETPosition = joint.Position
            Dim bc As BounderyConditions = pos.Geometry.BounderyConditions
            If joint.Length <= 0 Then fail("Die Fugenlänge ist 0.")
            ' Equal top and bottom count as no overlap.
            If joint.TopY <= joint.BottomY Then fail("Die Bauteile überdecken sich in der Höhe nicht.")
            Dim comps() As Component = {pos.Geometry.Component1, pos.Geometry.Component2}
            For i As Integer = 0 To 1
                Dim c As Component = comps(i)
                ' The largest of the three covers is compared with the height in mm; for a 200 mm
                ' component an upper cover of 200 mm already fails, since equality counts.
                If Math.Max(c.ConcreteCovering(Linear.mm), Math.Max(c.ConcreteCoveringUp(Linear.mm), c.ConcreteCoveringDown(Linear.mm))) >= c.Hight(Linear.mm) Then
                    fail(String.Format("Die Betondeckung von Bauteil {0} ist nicht kleiner als seine Höhe.", i + 1))
                End If
            Next
            Dim lineLoads As List(Of LinearLoad) = pos.Loads.LinearLoadList.List
            Dim pointLoads As List(Of CRETPointLoad) = pos.Loads.IndividualLoadList.List
            If lineLoads.Count + pointLoads.Count = 0 Then fail("Es sind keine Lasten vorhanden.")
            For i As Integer = 0 To lineLoads.Count - 1
                ' A line load fails if either end lies outside; the message number is its 1-based
                ' list index.
                If Outside(joint, lineLoads(i).LoadStart(Linear.mm)) OrElse Outside(joint, lineLoads(i).LoadEnd(Linear.mm)) Then
                    fail(String.Format("Die Streckenlast {0} liegt außerhalb der Fuge.", i + 1))
                End If
            Next
            For i As Integer = 0 To pointLoads.Count - 1
                If Outside(joint, pointLoads(i).LoadPoint(Linear.mm)) Then fail(String.Format("Die Einzellast {0} liegt außerhalb der Fuge.", i + 1))
            Next
            ' User-placed dowels are checked only by position; the other modes are checked for a
            ' fitting type, the spacing and the edge distance instead.
            If pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser Then
                If bc.ThrustThornList.Count = 0 Then fail("Es sind keine Bolzen vorgegeben.")
                For i As Integer = 0 To bc.ThrustThornList.Count - 1
                    If Outside(joint, bc.ThrustThornList(i).PlaceXDirection(Linear.mm)) Then fail(String.Format("Der Bolzen {0} liegt außerhalb der Fuge.", i + 1))
                Next
            Else
                If joint.FittingTypes.Count = 0 Then fail(String.Format("Kein Bolzen ({0}) passt in die Höhe der Fuge.", String.Join(", ", joint.Types)))
                If bc.InterDistChecked AndAlso bc.IntermediateDistance(Linear.mm) <= 0 Then fail("Der Bolzenabstand muss größer als 0 sein.")
                ' For example, a joint length of 300 mm and an edge distance of 150 mm give 2 ×
                ' 150 ≥ 300, which is a warning and not an error.
                If pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Derived AndAlso bc.EdgeDistanceChecked _
                   AndAlso 2 * bc.EdgeDistance(Linear.mm) >= joint.Length Then
                    infos.Add(New CretGuardInfo(CretGuardInfo.statustype.Warning, "Der Randabstand ist nicht kleiner als die halbe Fugenlänge: es wird ein Bolzen in der Fugenmitte angeordnet."))
                End If
            End If
            Return infos
        End Function

        ''' <summary>True when x lies outside the joint (0.01 mm tolerance).</summary>
        Private Shared Function Outside(ByVal joint As JointData, ByVal x As Double) As Boolean
            ' With StartX 0, x = -0.005 counts as inside and x = -0.02 counts as outside.
            Return x < joint.StartX - 0.01 OrElse x > joint.EndX + 0.01
        End Function
    End Class

End Namespace
