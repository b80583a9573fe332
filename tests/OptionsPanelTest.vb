Imports HDFrame.Measurement
Imports CRET.Project

''' <summary>The options panel (frmOptions' controls on frmInput's results tab), driven through its controls.</summary>
<Collection("Eingabefenster")>
Public Class OptionsPanelTest

    ''' <summary>
    ''' The input window comes in as a shared fixture. The xUnit Collection attribute makes the
    ''' tests of this collection run one after another, so no two tests drive the same window at
    ''' once.
    ''' </summary>
    Private ReadOnly W As InputWindow
    Private ReadOnly Pos As CRETPosition
    Private ReadOnly Bc As BounderyConditions

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts on a freshly opened position
    ''' with the options tab selected. Pos and Bc point into that position's model, which the
    ''' controls write to.
    ''' </summary>
    Public Sub New(ByVal window As InputWindow)
        W = window
        Pos = W.Open(New CRETPosition)
        Bc = Pos.Geometry.BounderyConditions
        W.Input.tc_frmInput.SelectedTab = W.Input.tp_options
    End Sub

    ''' <summary>
    ''' Box and Edit only shorten W.Ctl for the two control types this class uses most.
    ''' </summary>
    Private Function Box(ByVal name As String) As CheckBox
        Return W.Ctl(Of CheckBox)(name)
    End Function

    Private Function Edit(ByVal name As String) As TextBox
        Return W.Ctl(Of TextBox)(name)
    End Function

    <Fact>
    Public Sub ModeDowelTypeAndOptimisationAreChosen()
        Dim type As ComboBox = W.Ctl(Of ComboBox)("cbx_ThornType")
        ' Index 2 of the dowel-type list sets the user-defined dowel's designation to SD 20. Index
        ' 0 clears the designation again.
        type.SelectedIndex = 2
        Assert.Equal("SD 20", Bc.UserDefinedThorn.Designation)
        type.SelectedIndex = 0
        Assert.Equal("", Bc.UserDefinedThorn.Designation)
        Dim optimisation As ComboBox = W.Ctl(Of ComboBox)("cBx_OptimationMode")
        ' The three entries must keep this order, since index 1 is expected to map to Continuous.
        Assert.Equal("Optimierung Tragbolzen,Kontinuierlich,Frei", String.Join(",", optimisation.Items.Cast(Of Object)))
        optimisation.SelectedIndex = 1
        Assert.Equal(GeneralStatements.OptimationType.Continuous, Pos.GeneralStatements.OptimationMode)

        ' Manual mode disables the type list and shows the grid of hand-placed dowels. Automatic
        ' mode reverses both.
        W.Ctl(Of RadioButton)("rBtn_manual").Checked = True
        Assert.Equal(GeneralStatements.CalculationModeType.SpecifiedByUser, Pos.GeneralStatements.CalculatinMode)
        Assert.False(type.Enabled)
        Assert.True(W.Ctl(Of DataGridView)("dgv_ThornManu").Visible)
        W.Ctl(Of RadioButton)("rBtn_automatic").Checked = True
        Assert.Equal(GeneralStatements.CalculationModeType.Predefined, Pos.GeneralStatements.CalculatinMode)
        Assert.True(type.Enabled)
        Assert.False(W.Ctl(Of DataGridView)("dgv_ThornManu").Visible)

        ' A position with an edge distance, opened after a manual one, keeps its Derived mode.
        W.Ctl(Of RadioButton)("rBtn_manual").Checked = True
        ' This position is opened while the manual radio is still checked. It keeps its own
        ' Derived mode instead of taking the panel's state, and the panel then shows it as
        ' automatic.
        Dim derived As New CRETPosition
        derived.Geometry.BounderyConditions.EdgeDistanceChecked = True
        derived.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Derived
        Assert.Equal(GeneralStatements.CalculationModeType.Derived, W.Open(derived).GeneralStatements.CalculatinMode)
        Assert.True(W.Ctl(Of RadioButton)("rBtn_automatic").Checked)
    End Sub

    <Fact>
    Public Sub CountEdgeAndIntermediateDistanceAndDistanceFactorAreSet()
        Box("ckBx_NumOfThorn").Checked = True
        Assert.True(Bc.NumberOfThornsChecked)
        ' Checking the count enables its field and disables the spacing box, because the two
        ' exclude each other.
        Assert.True(Edit("nEd_thornCount").Enabled)
        Assert.False(Box("ckBx_InterDist").Enabled)
        W.Enter(Edit("nEd_thornCount"), "4")
        Assert.Equal(4, Bc.NumberOfThorns)
        ' Zero is refused: the model keeps 4 and the field is emptied. ProjectModelTest shows the
        ' NumberOfThorns setter throwing on 0.
        W.Enter(Edit("nEd_thornCount"), "0")
        Assert.Equal(4, Bc.NumberOfThorns)
        Assert.Equal("", Edit("nEd_thornCount").Text)
        W.Enter(Edit("nEd_thornCount"), "3")

        ' An edge distance makes the mode Derived, and takes the field's value.
        Edit("nEd_EdgeDist").Text = "120"
        Box("ckBx_EdgeDist").Checked = True
        Assert.Equal(GeneralStatements.CalculationModeType.Derived, Pos.GeneralStatements.CalculatinMode)
        Assert.Equal(120.0, Bc.EdgeDistance(Linear.mm))
        W.Enter(Edit("nEd_EdgeDist"), "150")
        Assert.Equal(150.0, Bc.EdgeDistance(Linear.mm))
        ' With both edge distance and count unchecked, the mode falls back to Predefined.
        Box("ckBx_EdgeDist").Checked = False
        Box("ckBx_NumOfThorn").Checked = False
        Assert.Equal(GeneralStatements.CalculationModeType.Predefined, Pos.GeneralStatements.CalculatinMode)

        ' A spacing excludes count and edge distance.
        Box("ckBx_InterDist").Checked = True
        Assert.True(Bc.InterDistChecked)
        Assert.False(Box("ckBx_NumOfThorn").Enabled)
        Assert.False(Box("ckBx_EdgeDist").Enabled)
        W.Enter(Edit("nEd_InterDist"), "300")
        Assert.Equal(300.0, Bc.IntermediateDistance(Linear.mm))
        ' Unchecking the spacing enables the edge-distance box again.
        Box("ckBx_InterDist").Checked = False
        Assert.True(Box("ckBx_EdgeDist").Enabled)

        ' SelectedItem is matched against the list items by value, so the Integer 8 selects the
        ' entry 8, which becomes DistanceFactor 8.
        W.Ctl(Of ComboBox)("cbbx_DistFactor").SelectedItem = 8
        Assert.Equal(8, Bc.DistanceFactor)
    End Sub

    <Fact>
    Public Sub VZonesAreLeftAndRightOrOverTheWholeJoint()
        Dim joint As UnitJoint = Pos.Geometry.UnitJoint
        ' Checking the left zone disables the whole-joint box. The left and right lengths entered
        ' below then read 250 and 300 mm.
        Box("ckBx_leftArea").Checked = True
        Assert.True(joint.VTypLeftChecked)
        Assert.False(Box("ckBx_OverallV").Enabled)
        W.Enter(Edit("nEd_leftV"), "250")
        Box("ckBx_right").Checked = True
        W.Enter(Edit("nEd_rightV"), "300")
        Assert.Equal({250.0, 300}, {joint.VTypLeftLength(Linear.mm), joint.VTypRightLength(Linear.mm)})

        ' Switching a zone off resets its length.
        Box("ckBx_leftArea").Checked = False
        Assert.Equal(0.0, joint.VTypLeftLength(Linear.mm))
        ' The whole-joint box stays disabled as long as the right zone is still checked.
        Assert.False(Box("ckBx_OverallV").Enabled)
        Box("ckBx_right").Checked = False
        ' Once both sides are off, the whole-joint box can be checked, and it then disables the
        ' side boxes and their length fields.
        Box("ckBx_OverallV").Checked = True
        Assert.True(joint.VTypOverallChecked)
        Assert.False(Box("ckBx_leftArea").Enabled)
        Assert.False(Edit("nEd_rightV").Enabled)
    End Sub

    <Fact>
    Public Sub ManualDowelsAreAddedEditedInOrderAndDeleted()
        Dim grid As DataGridView = W.Ctl(Of DataGridView)("dgv_ThornManu")
        W.Ctl(Of RadioButton)("rBtn_manual").Checked = True
        Dim add As Button = W.Ctl(Of Button)("btn_TrustThornAdd")
        ' A new dowel is the code's first type at 0, opened at its X for typing.
        add.PerformClick()
        ' The typed text goes into the grid's editing control, and EndEdit commits it as the
        ' dowel's X: first 600, then 300.
        grid.EditingControl.Text = "600"
        grid.EndEdit()
        add.PerformClick()
        grid.EditingControl.Text = "300"
        grid.EndEdit()
        ' Column 3 is Y and row 1 is the 600 mm dowel, because rows stay sorted by X: 300 was
        ' typed second but comes first.
        InputWindow.EditCell(grid, 3, 1, "80")
        Dim dowels As ThrustThornList = Bc.ThrustThornList
        Assert.Equal({300.0, 600}, {dowels(0).PlaceXDirection(Linear.mm), dowels(1).PlaceXDirection(Linear.mm)})
        Assert.Equal(80.0, dowels(1).PlaceYDirection(Linear.mm))
        ' A row's cells are number, type, X and Y, compared as strings.
        Assert.Equal({"1", "SD 16", "300", "0"}, grid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
        ' Moved past its neighbour, a dowel changes its row.
        InputWindow.EditCell(grid, 2, 0, "900")
        Assert.Equal({"600", "900"}, {CStr(grid(2, 0).Value), CStr(grid(2, 1).Value)})

        ' Row 0, now the 600 mm dowel, is marked. MessageOf clicks delete and answers Yes, and the
        ' question it yields is compared, leaving only the 900 mm dowel.
        grid.CurrentCell = grid(2, 0)
        Assert.Equal("Sollen die markierten Zulagebolzen", MessageOf(Sub() W.Ctl(Of Button)("btn_ThrustThornDel").PerformClick(), DialogResult.Yes))
        Assert.Equal(1, dowels.Count)
        Assert.Equal(900.0, dowels(0).PlaceXDirection(Linear.mm))
    End Sub

End Class
