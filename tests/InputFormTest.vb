Imports HDFrame.Measurement
Imports CRET.Project

''' <summary>The input tabs of frmInput, driven through their controls.</summary>
<Collection("Eingabefenster")>
Public Class InputFormTest

    ''' <summary>
    ''' The shared window from the collection fixture, injected by xUnit, so one window serves every
    ''' test here; each test starts by opening a fresh position through it.
    ''' </summary>
    Private ReadOnly W As InputWindow
    ''' <summary>
    ''' The input form inside that window, whose tabs and controls the tests drive directly instead
    ''' of through mouse and keyboard.
    ''' </summary>
    Private ReadOnly F As frmInput

    Public Sub New(ByVal window As InputWindow)
        W = window
        F = window.Input
    End Sub

    ''' <summary>
    ''' Joins the combo's items with commas in list order, so one string assert checks both the
    ''' values offered and their order, e.g. "2,4,6,8,10".
    ''' </summary>
    Private Shared Function Items(ByVal combo As ComboBox) As String
        Return String.Join(",", combo.Items.Cast(Of Object))
    End Function

    <Fact>
    Public Sub TheDesignCodeDecidesConcreteClassesDiametersAndReinforcementRows()
        ' Open returns the working copy the forms edit, not the object passed in, so every
        ' assertion reads pos.
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        F.tc_frmInput.SelectedTab = F.tp_armouring
        ' Index 2 is the code stored as "PL": it offers seven concrete classes and a single bar
        ' row per direction, so the first row's label loses its "1" and the second-row boxes are
        ' hidden.
        F.DesignCodeComboBox.SelectedIndex = 2
        Assert.Equal("PL", pos.GeneralStatements.DesignCode)
        Assert.Equal(7, F.GeoCo1ConClassComboBox.Items.Count)
        Assert.Equal("Asx", F.GeoBondReeinfASX1Label.Text)
        Assert.False(F.GeoBondReeinfCom1ASX2NbIComboBox.Visible)
        Assert.False(F.GeoBondReeinfCom2ASYDmComboBox.Visible)
        ' The count lists differ per row and per code: here the ASY count starts at 0, while under
        ' "D" it starts at 1; the ASX counts step by 2.
        Assert.Equal("0,1,2,3,4,5,6,7,8,9,10", Items(F.GeoBondReeinfCom1ASYNbIComboBox))
        Assert.Equal("2,4,6,8,10", Items(F.GeoBondReeinfCom2ASX1NbIComboBox))
        Assert.Equal("6,8,10,12,14,16,20,25", Items(F.GeoBondReeinfCom1ASX1DmComboBox))
        Assert.Equal("6,8,10,12,14,16,20,25", Items(F.cbBx_generalReinfDiameter))
        ' The options panel offers the code's dowels and its spacing factor.
        Assert.Equal("Automatisch,SD 20,SD 22,SD 25,SD 30", Items(W.Ctl(Of ComboBox)("cbx_ThornType")))
        Assert.Equal(10, pos.Geometry.BounderyConditions.DistanceFactor)

        ' Switching back to index 0 ("D") must undo the changes: the second rows return, the
        ' counts change and the diameters reach 28.
        F.DesignCodeComboBox.SelectedIndex = 0
        Assert.Equal("D", pos.GeneralStatements.DesignCode)
        Assert.Equal("Asx1", F.GeoBondReeinfASX1Label.Text)
        Assert.True(F.GeoBondReeinfCom1ASX2NbIComboBox.Visible)
        Assert.Equal("1,2,3,4,5,6,7,8,9,10,11", Items(F.GeoBondReeinfCom2ASYNbIComboBox))
        Assert.Equal("2,4,6,8,10,12,14,16,18,20,22", Items(F.GeoBondReeinfCom1ASX2NbIComboBox))
        Assert.Equal("6,8,10,12,14,16,20,25,28", Items(F.GeoBondReeinfCom2ASX2DmComboBox))
        Assert.Equal(5, pos.Geometry.BounderyConditions.DistanceFactor)
    End Sub

    <Fact>
    Public Sub PositionCountAndCommentAreTakenWhenTheirBoxesAreLeft()
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        ' Enter asserts that the box takes focus, which only works while its tab is the selected
        ' one.
        F.tc_frmInput.SelectedTab = F.tp_general
        ' Enter types the text and moves focus on, so the value reaches the model only as the box
        ' is left.
        W.Enter(F.PositionTextBox, "A 1")
        W.Enter(F.CommentTextBox, "Decke über EG")
        W.Enter(F.CountNumEdit, "3")
        Assert.Equal({"A 1", "Decke über EG"}, {pos.Text, pos.Comment})
        Assert.Equal(3, pos.Count)
        ' A count of 0 is refused: the model keeps the last valid 3 and the error provider shows
        ' the message on the box.
        W.Enter(F.CountNumEdit, "0")
        Assert.Equal(3, pos.Count)
        Assert.Equal("Die Stückzahl muss mindestens 1 sein.", F.ErrorProvider1.GetError(F.CountNumEdit))
        ' A valid entry clears the error text back to the empty string.
        W.Enter(F.CountNumEdit, "2")
        Assert.Equal("", F.ErrorProvider1.GetError(F.CountNumEdit))
    End Sub

    <Fact>
    Public Sub TheGeometryOfBothComponentsAndTheJointIsTaken()
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        Dim geo As Geometry = pos.Geometry
        F.tc_frmInput.SelectedTab = F.tp_geometry
        ' Boxes and values are paired by index: component 1 length, width and height, component 2
        ' the same, then the joint's X and Y offsets.
        Dim boxes() As TextBox = {F.GeoCo1LenNumEdit, F.GeoCo1WidthNumEdit, F.GeoCo1HightNumEdit, F.GeoCo2LenNumEdit, F.GeoCo2WidthNumEdit, F.GeoCom2HightNumEdit, F.GeoUniDisXNumEdit, F.GeoUniDisYNumEdit}
        Dim values() As String = {"2000", "800", "250", "1500", "600", "220", "200", "20"}
        For i As Integer = 0 To boxes.Length - 1
            W.Enter(boxes(i), values(i))
        Next
        ' The first literal is written as 2000.0 so the array is inferred as Double() and compares
        ' equal to the Double values read back.
        Assert.Equal({2000.0, 800, 250}, {geo.Component1.len(Linear.mm), geo.Component1.Width(Linear.mm), geo.Component1.Hight(Linear.mm)})
        Assert.Equal({1500.0, 600, 220}, {geo.Component2.len(Linear.mm), geo.Component2.Width(Linear.mm), geo.Component2.Hight(Linear.mm)})
        Assert.Equal({200.0, 20}, {geo.UnitJoint.JointDisalignmentX(Linear.mm), geo.UnitJoint.JointDisalignmentY(Linear.mm)})
        ' Automatic: the joint is the overlap 200..1700, and its box shows it.
        Assert.Equal(1500.0, geo.UnitJoint.Length(Linear.mm))
        Assert.Equal("1500", F.GeoUniLenNumEdit.Text)
        ' In manual mode a later length change leaves the joint at 1500; switching back to
        ' automatic recomputes the overlap: component 2 from 200 now ends at 1200, inside
        ' component 1's 2000, giving 1000.
        F.GeoUnitCalcModeManButton.Checked = True
        W.Enter(F.GeoCo2LenNumEdit, "1000")
        Assert.Equal(1500.0, geo.UnitJoint.Length(Linear.mm))
        F.GeoUnitCalcModAutoButton.Checked = True
        Assert.Equal(1000.0, geo.UnitJoint.Length(Linear.mm))

        ' Indexes 2 and 4 give C30/37 and C40/50; the joint widths offered run from 20 to 60 mm in
        ' steps of 10, so index 2 is 40 mm.
        F.GeoCo1ConClassComboBox.SelectedIndex = 2
        F.GeoCo2CoClassComboBox.SelectedIndex = 4
        Assert.Equal({"C30/37", "C40/50"}, {geo.Component1.ConcreteClass.Name, geo.Component2.ConcreteClass.Name})
        Assert.Equal("20,30,40,50,60", Items(F.GeoUnitJointWidthComboBox))
        F.GeoUnitJointWidthComboBox.SelectedIndex = 2
        Assert.Equal(40.0, geo.UnitJoint.Width(Linear.mm))
        ' Index 1 of the fire resistance list is F120.
        F.GeoUniFireResComboBox.SelectedIndex = 1
        Assert.Equal(UnitJoint.FireResistanceType.F120, geo.UnitJoint.FireResistance)

        ' A negative height shows the message; the valid 250 is typed back so the shared form is
        ' left without an error on the box.
        W.Enter(F.GeoCo1HightNumEdit, "-5")
        Assert.Equal("Die Höhe darf nicht negativ sein.", F.ErrorProvider1.GetError(F.GeoCo1HightNumEdit))
        W.Enter(F.GeoCo1HightNumEdit, "250")
    End Sub

    <Fact>
    Public Sub TheCoveringIsCommonOrTheSmallestOfTheFour()
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        Dim c1 As Component = pos.Geometry.Component1, c2 As Component = pos.Geometry.Component2
        F.tc_frmInput.SelectedTab = F.tp_geometry
        ' With a common covering, typing into component 2's box sets both components to 30.
        W.Enter(F.GeoCo2CoCoNumEdit, "30")
        Assert.Equal({30.0, 30}, {c1.ConcreteCovering(Linear.mm), c2.ConcreteCovering(Linear.mm)})

        ' Unchecking separates the coverings and enables the four upper and lower boxes.
        F.ckbx_ConcretCovEqual.Checked = False
        Assert.False(pos.Geometry.IsConcreteCoveringEqual)
        Assert.True(F.GeoCo1CoCoUpNumEdit.Enabled)
        W.Enter(F.GeoCo1CoCoUpNumEdit, "35")
        W.Enter(F.GeoCo1CoCoDownNumEdit, "28")
        W.Enter(F.GeoCo2CoCoUpNumEdit, "40")
        W.Enter(F.GeoCo2CoCoDownNumEdit, "45")
        Assert.Equal({35.0, 28, 40, 45}, {c1.ConcreteCoveringUp(Linear.mm), c1.ConcreteCoveringDown(Linear.mm), c2.ConcreteCoveringUp(Linear.mm), c2.ConcreteCoveringDown(Linear.mm)})
        ' Each component's covering then becomes the smallest of all four values, here 28 from
        ' component 1's lower face; component 2's own smaller value would be 40.
        Assert.Equal({28.0, 28}, {c1.ConcreteCovering(Linear.mm), c2.ConcreteCovering(Linear.mm)})

        ' Back to one covering: all four take component 1's.
        F.ckbx_ConcretCovEqual.Checked = True
        ' Component 2's boxes are disabled again, and its single box shows the 28 it took over.
        Assert.False(F.GeoCo2CoCoUpNumEdit.Enabled)
        Assert.Equal({28.0, 28, 28, 28}, {c1.ConcreteCoveringUp(Linear.mm), c1.ConcreteCoveringDown(Linear.mm), c2.ConcreteCoveringUp(Linear.mm), c2.ConcreteCoveringDown(Linear.mm)})
        Assert.Equal("28", F.GeoCo2CoCoNumEdit.Text)
    End Sub

    <Fact>
    Public Sub Component1LimitsTheKindsOfComponent2WhoseKindDecidesOnTheLoads()
        ' Loaded gives one 5 kN/m line load; a point load is added so that both load lists are
        ' filled before opening.
        Dim start As CRETPosition = InputWindow.Loaded(5)
        start.Loads.IndividualLoadList.Add(New CRETPointLoad)
        Dim pos As CRETPosition = W.Open(start)
        ' The lists are read from the working copy Open returned, not from start.
        Dim loads As Loads = pos.Loads
        ' With a slab the joint's length is not typed in; with two other kinds it is again.
        Assert.False(F.GeoUniLenNumEdit.Enabled)
        ' A kind of component 1 that keeps component 2 a slab asks about both load lists: No keeps them.
        Assert.Equal("Sollen die vorhandenen Einzellasten gelöscht werden?", MessageOf(Sub() F.GeoCom1UnitKindComboBox.SelectedIndex = 4, DialogResult.No))
        ' Index 4 of component 1's kinds is TBZ, which leaves three kinds for component 2.
        Assert.Equal(UnitKind.TBZ, pos.Geometry.Component1.ConstrUnitKind)
        Assert.Equal("Platte,Stahlplatte,Kopfseite", Items(F.GeoCom2UnitKindComboBox))
        Assert.Equal({1, 1}, {loads.LinearLoadList.Count, loads.IndividualLoadList.Count})
        ' After the change the loads tab is brought to front.
        Assert.Same(F.tp_loads, F.tc_frmInput.SelectedTab)

        ' FBZ takes no line loads: they go without a question, and their table is hidden.
        Assert.Null(MessageOf(Sub() F.GeoCom2UnitKindComboBox.SelectedIndex = 1))
        Assert.Equal(UnitKind.FBZ, pos.Geometry.Component2.ConstrUnitKind)
        Assert.True(F.GeoUniLenNumEdit.Enabled)
        ' Only the line list is emptied; the point load stays.
        Assert.Equal({0, 1}, {loads.LinearLoadList.Count, loads.IndividualLoadList.Count})
        Assert.False(F.LoadLinDataGridView.Visible)

        ' Index 2 with Yes deletes the point load and shows the line table again; the point grid
        ' follows the emptied list with no rows.
        MessageOf(Sub() F.GeoCom2UnitKindComboBox.SelectedIndex = 2, DialogResult.Yes)
        Assert.Equal(0, loads.IndividualLoadList.Count)
        Assert.True(F.LoadLinDataGridView.Visible)
        Assert.Equal(0, F.LoadPointDataGridView.RowCount)
    End Sub

    <Fact>
    Public Sub LineLoadsAreAddedEditedWithStartAndEndInOrderAndDeleted()
        Dim start As New CRETPosition
        ' An X offset of 100 shows where a new line load starts.
        start.Geometry.UnitJoint.JointDisalignmentX(Linear.mm) = 100
        Dim pos As CRETPosition = W.Open(start)
        Dim grid As DataGridView = F.LoadLinDataGridView
        F.tc_frmInput.SelectedTab = F.tp_loads
        ' The new load spans 100..1100, from the joint's X offset over 1000 mm, with 1 kN/m at
        ' both ends; the grid shows loads with two decimals ("1.00") and positions as whole
        ' numbers.
        F.LoadLinAddButton.PerformClick()
        Dim load As LinearLoad = pos.Loads.LinearLoadList(0)
        Assert.Equal({100.0, 1100, 1, 1}, {load.LoadStart(Linear.mm), load.LoadEnd(Linear.mm), load.LoadAtStart(Lineload.kN_m), load.LoadAtEnd(Lineload.kN_m)})
        Assert.Equal("1.00", grid(3, 0).Value)
        ' The add button opens the load at the start for typing.
        grid.EditingControl.Text = "5"
        grid.EndEdit()
        Assert.Equal(5.0, load.LoadAtStart(Lineload.kN_m))
        ' EditCell goes through BeginEdit and EndEdit as a user does; column 3 is the load at the
        ' end.
        InputWindow.EditCell(grid, 3, 0, "7.5")
        Assert.Equal(7.5, load.LoadAtEnd(Lineload.kN_m))

        ' A start beyond the end, or an end before the start, swaps the two.
        InputWindow.EditCell(grid, 0, 0, "1500")
        ' Start 1500 lies beyond end 1100, so the two swap: start 1100, end 1500.
        Assert.Equal({1100.0, 1500}, {load.LoadStart(Linear.mm), load.LoadEnd(Linear.mm)})
        ' End 400 lies before start 1100, so the result is 400..1100, and the grid shows the
        ' swapped values too.
        InputWindow.EditCell(grid, 1, 0, "400")
        Assert.Equal({400.0, 1100}, {load.LoadStart(Linear.mm), load.LoadEnd(Linear.mm)})
        Assert.Equal({"400", "1100"}, {grid(0, 0).Value, grid(1, 0).Value})
        ' End 900 lies above start 400, so nothing is swapped.
        InputWindow.EditCell(grid, 1, 0, "900")
        Assert.Equal({400.0, 900}, {load.LoadStart(Linear.mm), load.LoadEnd(Linear.mm)})

        ' A second load is added (100..1100); EndEdit closes the editor the add button opened, and
        ' the cursor on the first row marks that row.
        F.LoadLinAddButton.PerformClick()
        grid.EndEdit()
        grid.CurrentCell = grid(0, 0)
        Assert.Equal("Sollen die markierten Lasten gelöscht werden", MessageOf(Sub() F.LoadLinDeleteButton.PerformClick(), DialogResult.Yes))
        Assert.Equal(1, grid.RowCount)
        ' The remaining row is the second load, recognised by its end 1100, so the marked first
        ' load was the one deleted.
        Assert.Equal(1100.0, pos.Loads.LinearLoadList(0).LoadEnd(Linear.mm))
        ' Answering No leaves the list as it is.
        MessageOf(Sub() F.LoadLinDeleteButton.PerformClick(), DialogResult.No)
        Assert.Equal(1, pos.Loads.LinearLoadList.Count)
    End Sub

    <Fact>
    Public Sub PointLoadsAreAddedEditedAndDeleted()
        Dim start As New CRETPosition
        ' An X offset of 50 makes the new point load start there with 10 kN.
        start.Geometry.UnitJoint.JointDisalignmentX(Linear.mm) = 50
        Dim pos As CRETPosition = W.Open(start)
        Dim grid As DataGridView = F.LoadPointDataGridView
        F.tc_frmInput.SelectedTab = F.tp_loads
        F.LoadPointAddButton.PerformClick()
        Dim load As CRETPointLoad = pos.Loads.IndividualLoadList(0)
        Assert.Equal({50.0, 10}, {load.LoadPoint(Linear.mm), load.LoadAtPoint(Pointload.kN)})
        ' The add button opens the position cell for typing; column 1 holds the load.
        grid.EditingControl.Text = "300"
        grid.EndEdit()
        InputWindow.EditCell(grid, 1, 0, "12.5")
        Assert.Equal({300.0, 12.5}, {load.LoadPoint(Linear.mm), load.LoadAtPoint(Pointload.kN)})
        ' The current cell marks the row; Yes removes the load from both the model and the grid.
        grid.CurrentCell = grid(1, 0)
        MessageOf(Sub() F.ButtonLoadPointDelete.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, pos.Loads.IndividualLoadList.Count)
        Assert.Equal(0, grid.RowCount)
    End Sub

    <Fact>
    Public Sub ReinforcementIsOneDiameterForBothOrEachComponentsOwn()
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        F.tc_frmInput.SelectedTab = F.tp_armouring
        ' Checking the common diameter disables each component's own check box and diameter boxes.
        F.ckBx_generalReinfDiameter.Checked = True
        Assert.True(pos.Geometry.UnitJoint.GeneralReinfChecked)
        Assert.False(F.ckBx_comp1userdefReinfchecked.Enabled)
        Assert.False(F.GeoBondReeinfCom1ASX1DmComboBox.Enabled)
        ' The items are integers, so SelectedItem is set to the Integer 14; the model reads 14 mm.
        F.cbBx_generalReinfDiameter.SelectedItem = 14
        Assert.Equal(14.0, pos.Geometry.UnitJoint.GeneralReinfDiameter(Linear.mm))

        ' The common box is unchecked first, as the component's check box stays disabled while it
        ' is checked.
        F.ckBx_generalReinfDiameter.Checked = False
        F.ckBx_comp1userdefReinfchecked.Checked = True
        Assert.False(pos.Geometry.UnitJoint.GeneralReinfChecked)
        Assert.True(pos.Geometry.Component1.Armouring.UserReinforcementchecked)
        Assert.False(F.ckBx_generalReinfDiameter.Enabled)
        F.GeoBondReeinfCom1ASX1NbIComboBox1.SelectedItem = 6
        F.GeoBondReeinfCom1ASX1DmComboBox.SelectedItem = 12
        F.GeoBondReeinfCom1ASYDmComboBox.SelectedItem = 10
        Dim asx1 As ReinforcementPosition = pos.Geometry.Component1.Armouring.GetReinforcementPosition("ASX1")
        Assert.Equal({6.0, 12}, {asx1.NumberOfItems, asx1.Diameter(Linear.mm)})
        Assert.Equal(10.0, pos.Geometry.Component1.Armouring.GetReinforcementPosition("ASY").Diameter(Linear.mm))
        ' Component 2 keeps its own until its box is checked.
        Assert.False(F.GeoBondReeinfCom2ASX1NbIComboBox.Enabled)
        F.ckBx_Comp2UserdefReinfchecked.Checked = True
        F.GeoBondReeinfCom2ASX2NbIComboBox.SelectedItem = 4
        Assert.Equal(4, pos.Geometry.Component2.Armouring.GetReinforcementPosition("ASX2").NumberOfItems)
        ' With component 2 still checked the common box stays disabled; only with both components
        ' unchecked is it enabled again.
        F.ckBx_comp1userdefReinfchecked.Checked = False
        Assert.False(F.ckBx_generalReinfDiameter.Enabled)
        F.ckBx_Comp2UserdefReinfchecked.Checked = False
        Assert.True(F.ckBx_generalReinfDiameter.Enabled)

        ' A component without stored positions (from a file) shows none, not component 1's last.
        Dim start As New CRETPosition
        ' Component 1 gets 8 ASX2 bars and component 2's positions are cleared before opening.
        start.Geometry.Component1.Armouring.GetReinforcementPosition("ASX2").NumberOfItems = 8
        start.Geometry.Component2.Armouring.Clear()
        W.Open(start)
        Assert.Equal(8, F.GeoBondReeinfCom1ASX2NbIComboBox.SelectedItem)
        Assert.Null(F.GeoBondReeinfCom2ASX1NbIComboBox.SelectedItem)
    End Sub

End Class
