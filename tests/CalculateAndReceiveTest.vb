Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Project

''' <summary>Calculating and receiving a position, and what the messages and the drawing show meanwhile.</summary>
<Collection("Eingabefenster")>
Public Class CalculateAndReceiveTest

    Private ReadOnly W As InputWindow
    Private ReadOnly F As frmInput
    Private ReadOnly M As frmImportantMessages

    ''' <summary>
    ''' xUnit passes the window in; every test here first opens its own position with W.Open.
    ''' </summary>
    Public Sub New(ByVal window As InputWindow)
        W = window
        F = window.Input
        M = window.Ctl(Of frmImportantMessages)("frmImportantMessages")
    End Sub

    ''' <summary>
    ''' Reads each row's first-column text in list order, so a whole message list can be compared at
    ''' once.
    ''' </summary>
    Private Shared Function Texts(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    <Fact>
    Public Sub CalculateShowsTheResultInTheMessagesAndTheResultsTab()
        Dim pos As CRETPosition = W.Open(InputWindow.Loaded(10))
        F.tc_frmInput.SelectedTab = F.tp_geometry
        Assert.Same(M.tp_Input, M.tc_importantMessages.SelectedTab)
        Dim graphic As Form = CRET.Graphic.Adapter.GraphicAdapter.GetInstance.GraphicWindow
        Dim paints As Integer = 0
        ' Counting the graphic window's paints shows whether the drawing was redrawn.
        AddHandler graphic.Paint, Sub(s, e) paints += 1
        F.btn_calculate.PerformClick()
        ' Lets queued window messages, the paints among them, run before the counts and tabs are
        ' checked.
        Application.DoEvents()
        Assert.Same(F.tp_options, F.tc_frmInput.SelectedTab)
        Assert.Same(M.tp_Calculation, M.tc_importantMessages.SelectedTab)
        Dim shown() As String = Texts(M.CalculationListView)
        Assert.Equal("Berechnung wurde erfolgr. durchgeführt!", shown(0))
        Assert.StartsWith("Gewählt: ", shown.Last)
        ' Image index 0 marks a tab without errors; 1 marks one with errors, as the next test
        ' shows.
        Assert.Equal(0, M.tp_Calculation.ImageIndex)
        Assert.True(paints > 0)

        ' Going manual offers the calculated dowels.
        W.Ctl(Of RadioButton)("rBtn_manual").Checked = False
        ' Checked was set to False first, so setting it to True is a real change; the Yes answers
        ' the question it raises.
        MessageOf(Sub() W.Ctl(Of RadioButton)("rBtn_manual").Checked = True, DialogResult.Yes)
        Assert.True(pos.Geometry.BounderyConditions.ThrustThornList.Count > 0)
        ' The grid shows one row for each calculated dowel copied into the manual list.
        Assert.Equal(pos.Geometry.BounderyConditions.ThrustThornList.Count, W.Ctl(Of DataGridView)("dgv_ThornManu").RowCount)

        ' A change drops the result; the drawing follows.
        paints = 0
        ' Leaving the options tab sends the messages back to the input tab.
        F.tc_frmInput.SelectedTab = F.tp_loads
        Assert.Same(M.tp_Input, M.tc_importantMessages.SelectedTab)
        ' Clearing the loads is the change that drops the result.
        pos.Loads.LinearLoadList.Clear()
        Application.DoEvents()
        Assert.True(paints > 0)
        ' The input messages now report the missing loads, and the calculation list has been
        ' emptied.
        Assert.Equal({"Es sind keine Lasten vorhanden."}, Texts(M.ListView1))
        Assert.Empty(Texts(M.CalculationListView))
    End Sub

    <Fact>
    Public Sub InputsThatCannotBeCalculatedAreListedBeforeAndAfterCalculate()
        ' A calculable position gives one message and image index 0 on the input tab.
        W.Open(InputWindow.Loaded(10))
        Assert.Equal({"Eingaben können zur Berechnung verwendet werden"}, Texts(M.ListView1))
        Assert.Equal(0, M.tp_Input.ImageIndex)
        ' A new position has no loads, so the input tab lists that error with image index 1.
        Dim pos As CRETPosition = W.Open(New CRETPosition)
        Assert.Equal({"Es sind keine Lasten vorhanden."}, Texts(M.ListView1))
        Assert.Equal(1, M.tp_Input.ImageIndex)
        ' Calculating anyway repeats the same error in the calculation list, also with image index
        ' 1.
        F.btn_calculate.PerformClick()
        Assert.Equal({"Es sind keine Lasten vorhanden."}, Texts(M.CalculationListView))
        Assert.Equal(1, M.tp_Calculation.ImageIndex)
    End Sub

    <Fact>
    Public Sub AReceivedPositionIsAddedOrAfterTheQuestionReplacesTheOneWithItsText()
        Dim pos As CRETPosition = W.Open(InputWindow.Loaded(10))
        Dim comp As StructureComponent = InputWindow.Data.CurrentComponent
        F.tc_frmInput.SelectedTab = F.tp_general
        ' The new text "2" differs from the loaded position's "1", so receiving adds a position.
        W.Enter(F.PositionTextBox, "2")
        F.btn_calculate.PerformClick()
        F.ReceivePositionButton.PerformClick()
        Assert.Equal({"1", "2"}, comp.Positions.Select(Function(p) p.Text))
        Dim received As CRETPosition = CType(comp.Positions(1), CRETPosition)
        Assert.Equal(PositionStatus.OK, received.Status)
        Assert.NotEqual(0, received.Results.ThrustThornList.Count)
        ' A maximum load degree below 1 goes with the status OK of the received position.
        Assert.True(received.Results.ThrustThornList.maxLoadDegree < 1)

        ' Overloaded, the same text asks first: No keeps the stored one, Yes replaces it.
        pos.Loads.LinearLoadList(0).LoadAtStart(Lineload.kN_m) = 500
        ' 500 kN/m overloads the dowels, so this result's load degree is not below 1.
        F.btn_calculate.PerformClick()
        Assert.Equal("Soll die Position überschrieben werden?", MessageOf(Sub() F.ReceivePositionButton.PerformClick(), DialogResult.No))
        Assert.Same(received, comp.Positions(1))
        ' Yes replaces the stored position with the same text, so the count stays at 2 and the new
        ' status is NotDesigned.
        MessageOf(Sub() F.ReceivePositionButton.PerformClick(), DialogResult.Yes)
        Assert.Equal(2, comp.Positions.Count)
        Assert.Equal(PositionStatus.NotDesigned, comp.Positions(1).Status)
        ' The stored position is a separate object, not the one still open in the form.
        Assert.NotSame(pos, comp.Positions(1))

        ' Without a result the stored dowels are dropped, and the status stays as it was.
        pos.Loads.LinearLoadList(0).LoadAtStart(Lineload.kN_m) = 5
        F.tc_frmInput.SelectedTab = F.tp_general
        W.Enter(F.PositionTextBox, "3")
        ' The load change dropped the result, and no calculation runs before receiving "3".
        F.ReceivePositionButton.PerformClick()
        Dim third As CRETPosition = CType(comp.Positions(2), CRETPosition)
        Assert.Equal(0, third.Results.ThrustThornList.Count)
        Assert.Equal(PositionStatus.NotDesigned, third.Status)
    End Sub

End Class
