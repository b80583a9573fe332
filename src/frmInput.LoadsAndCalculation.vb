' Keeps the load tab's two grids, line loads and point loads, in step with the project's load
' lists. The add and delete buttons change a grid row and the list entry at the same index, so row
' i always stands for load i. A cell edit goes through a flag: CellBeginEdit sets it,
' CellValidating rejects text that is not a number, CellValidated writes the value to the load at
' that row, and CellEndEdit takes the value once more before clearing the flag. Tab changes,
' calculation events and work-place changes drive one another through the work-place names
' "Geometry", "Loads", "Armouring", "Results" and "General".
Imports HDFrame.Common
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Interfaces
Imports CRET.Guards
Imports CRET.Project

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements IDataSelectedElementHandling, IView

#Region "##################################### Referenzen zu Daten ######################################"


#End Region

#Region "############################ Members (Memory-Variables) #######################################"

#End Region

#Region "############################ Steuerelemente #######################################"

#End Region

#Region "############################ Streckenlasten #######################################"

    ''' <summary>Neue Streckenlast hinzufügen</summary>
    Private Sub LoadLinAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLinAddButton.Click
        Dim lastRow As Integer
        Dim componentLength As Double
        Dim newLoad As New LinearLoad
        ' The new load covers the whole component in mm, from the joint's X disalignment to the
        ' component length plus that disalignment. For example, a length of 3000 and a
        ' disalignment of 200 give a span from 200 to 3200, with 1.0 kN/m at both ends.
        componentLength = _locPos.Geometry.Component2.len(Linear.mm)
        Dim disalignment As Double = _locPos.Geometry.UnitJoint.JointDisalignmentX(Linear.mm)
        newLoad.LoadStart(Linear.mm) = disalignment
        newLoad.LoadEnd(Linear.mm) = componentLength + disalignment
        newLoad.LoadAtStart(Lineload.kN_m) = 1.0
        newLoad.LoadAtEnd(Lineload.kN_m) = 1.0
        ' Cells are filled in the order LoadStart, LoadEnd, LoadAtStart, LoadAtEnd, each converted
        ' to the display unit and format. The row is added at the grid's end and the load at the
        ' list's end, so both share the same index.
        LoadLinDataGridView.Rows.Add(New Object() { _
            newLoad.LoadStart(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit)), _
            newLoad.LoadEnd(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit)), _
            newLoad.LoadAtStart(_locMeasureUnit.LineloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.LineloadUnit)), _
            newLoad.LoadAtEnd(_locMeasureUnit.LineloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.LineloadUnit))})
        _locPos.Loads.LinearLoadList.Add(newLoad)
        lastRow = LoadLinDataGridView.RowCount - 1
        ' Clears the selection on the first selected cell, then makes column 2, the load at start,
        ' of the new row the current cell. That puts the user straight into the load value.
        LoadLinDataGridView.SelectedCells(0).Selected = False
        LoadLinDataGridView.CurrentCell = LoadLinDataGridView(2, lastRow)
        ' BeginEdit(True) selects the cell's whole text, so typing replaces it. This also raises
        ' CellBeginEdit, which sets the edit flag that the validation handlers need.
        LoadLinDataGridView.BeginEdit(True)
    End Sub

    ''' <summary>Ausgewählte Streckenlasten löschen</summary>
    Private Sub LoadLinDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLinDeleteButton.Click
        Dim rowIndices As List(Of Integer)
        Dim selectedCells As DataGridViewSelectedCellCollection
        Dim cellIndex, rowIndex As Integer
        ' Nothing is deleted without a current row and a Yes answer. Button2 makes No the default.
        If LoadLinDataGridView.CurrentRow IsNot Nothing Then
            If MessageBox.Show(My.Resources.TheSelectedLoadsShouldBeDeleted, My.Resources.Delete, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                selectedCells = LoadLinDataGridView.SelectedCells
                If selectedCells.Count = 0 Then
                    Return
                End If
                rowIndices = New List(Of Integer)
                ' Several selected cells in one row give that row index only once.
                For cellIndex = 0 To selectedCells.Count - 1
                    If Not rowIndices.Contains(selectedCells(cellIndex).RowIndex) Then rowIndices.Add(selectedCells(cellIndex).RowIndex)
                Next
                rowIndices.Sort()
                ' Indices are removed from highest to lowest, so a removal never shifts a row
                ' still waiting to be removed. With rows 1 and 3 selected, row 3 goes first and
                ' then row 1. In ascending order, removing row 1 would move the old row 3 to index
                ' 2.
                For rowIndex = rowIndices.Count - 1 To 0 Step -1
                    LoadLinDataGridView.Rows.RemoveAt(rowIndices(rowIndex))
                    ' The list entry is removed at the same index as the grid row, which keeps row
                    ' i matched to load i.
                    _locPos.Loads.LinearLoadList.RemoveAt(rowIndices(rowIndex))
                Next
            End If
        End If
    End Sub

    ''' <summary>Geänderten Zellwert in die Streckenlast übernehmen</summary>
    Private Sub LoadLinDataGridView_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles LoadLinDataGridView.CellValidated
        Dim lineLoad As LinearLoad
        Dim oldEnd, newEnd, oldStart, newStart As Double
        ' Acts only on an edit begun through CellBeginEdit, so validation caused by focus moving
        ' between cells does not write to the loads.
        If _LineLoadBeginEdit Then
            ' The row index is used directly as the list index. This relies on the grid and the
            ' list having the same order.
            lineLoad = _locPos.Loads.LinearLoadList(e.RowIndex)
            Select Case LoadLinDataGridView.Columns(e.ColumnIndex).Name
                Case "LoadStart"
                    ' If the typed start lies beyond the current end, the two are swapped, so
                    ' start never exceeds end. With an end of 3000 and a typed start of 4000, the
                    ' result is start 3000 and end 4000. Values are read and written in the
                    ' display linear unit.
                    If lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit) < CDbl(LoadLinDataGridView.CurrentCell.Value) Then
                        newEnd = CDbl(LoadLinDataGridView.CurrentCell.Value)
                        oldEnd = lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit)
                        lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit) = newEnd
                        lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit) = oldEnd
                    Else
                        lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit) = CDbl(LoadLinDataGridView.CurrentCell.Value)
                    End If
                Case "LoadEnd"
                    ' This mirrors the start case. With a start of 500 and a typed end of 100, the
                    ' result is start 100 and end 500.
                    If lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit) > CDbl(LoadLinDataGridView.CurrentCell.Value) Then
                        newStart = CDbl(LoadLinDataGridView.CurrentCell.Value)
                        oldStart = lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit)
                        lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit) = oldStart
                        lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit) = newStart
                    Else
                        lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit) = CDbl(LoadLinDataGridView.CurrentCell.Value)
                    End If
                Case "LoadAtStart"
                    lineLoad.LoadAtStart(_locMeasureUnit.LineloadUnit) = CDbl(LoadLinDataGridView.CurrentCell.Value)
                Case "LoadAtEnd"
                    lineLoad.LoadAtEnd(_locMeasureUnit.LineloadUnit) = CDbl(LoadLinDataGridView.CurrentCell.Value)
            End Select
            ' Rewrites every row from the list, so swapped values and the unit format show in the
            ' grid.
            RefreshLineLoadTable()
        End If
    End Sub

    Private Sub LoadLinDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles LoadLinDataGridView.CellBeginEdit
        ' Marks that a real edit is in progress. The validating and validated handlers do nothing
        ' while this flag is false.
        _LineLoadBeginEdit = True
    End Sub

    Private Sub LoadLinDataGridView_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles LoadLinDataGridView.CellValidating
        Dim value As Double
        If _LineLoadBeginEdit Then
            ' Text that Double.TryParse cannot read with the current culture keeps the cell in
            ' edit mode. CancelEdit then restores the value held before the edit.
            e.Cancel = Not Double.TryParse(e.FormattedValue.ToString(), value)
            If e.Cancel Then LoadLinDataGridView.CancelEdit()
        End If
    End Sub

    Private Sub LoadLinDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles LoadLinDataGridView.CellEndEdit
        ' Mono raises CellValidated before it commits the typed text, so the cell is taken again
        ' here; where the commit comes first this writes the same values once more.
        LoadLinDataGridView_CellValidated(sender, e)
        ' Cleared only after the second pass, so later CellValidated events without an edit change
        ' nothing.
        _LineLoadBeginEdit = False
    End Sub

    ''' <summary>Tabelle der Streckenlasten neu aufbauen</summary>
    Private Sub RefreshLineLoadTable()
        Dim lineLoads As LinearLoadList = _locPos.Loads.LinearLoadList
        Dim lineLoad As LinearLoad
        Dim index As Integer
        ' Rows are rebuilt only when the row count differs from the list count. Otherwise the
        ' existing rows are just overwritten. EndEdit commits any open edit before the rows are
        ' cleared.
        If Not LoadLinDataGridView.Rows.Count = lineLoads.Count Then
            LoadLinDataGridView.EndEdit()
            LoadLinDataGridView.Rows.Clear()
            ' Rows.Add(count) appends that many empty rows. A count of zero is not allowed there,
            ' so an empty list leaves the grid empty.
            If lineLoads.Count > 0 Then LoadLinDataGridView.Rows.Add(lineLoads.Count)
        End If
        ' Every cell is rewritten from its load in the display unit and format, so the grid's text
        ' always mirrors the model after a refresh.
        For index = 0 To lineLoads.Count - 1
            lineLoad = lineLoads(index)
            LoadLinDataGridView.Rows(index).Cells("LoadStart").Value = lineLoad.LoadStart(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            LoadLinDataGridView.Rows(index).Cells("LoadEnd").Value = lineLoad.LoadEnd(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            LoadLinDataGridView.Rows(index).Cells("LoadAtStart").Value = lineLoad.LoadAtStart(_locMeasureUnit.LineloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.LineloadUnit))
            LoadLinDataGridView.Rows(index).Cells("LoadAtEnd").Value = lineLoad.LoadAtEnd(_locMeasureUnit.LineloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.LineloadUnit))
        Next
    End Sub

    Private Sub LoadLinDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles LoadLinDataGridView.EditingControlShowing
        ' Each grid reuses its own editing TextBox: the box last shown is the one typed into, and
        ' its KeyPress handler is removed before it is attached, so it is attached only once.
        If TypeOf LoadLinDataGridView.EditingControl Is TextBox Then
            _EditControlTextBox = CType(LoadLinDataGridView.EditingControl, TextBox)
            RemoveHandler _EditControlTextBox.KeyPress, AddressOf EditControlTextBox_KeyPress
            AddHandler _EditControlTextBox.KeyPress, AddressOf EditControlTextBox_KeyPress
        End If
    End Sub

#End Region

#Region "############################ Einzellasten #######################################"

    ''' <summary>Tabelle der Einzellasten neu aufbauen</summary>
    Private Sub RefreshPointLoadTable()
        Dim pointLoad As CRETPointLoad
        Dim pointLoads As PointLoadList = _locPos.Loads.IndividualLoadList
        Dim index As Integer
        ' Same rebuild rule as for line loads: the rows are cleared and re-added only on a count
        ' mismatch.
        If Not LoadPointDataGridView.Rows.Count = pointLoads.Count Then
            LoadPointDataGridView.EndEdit()
            LoadPointDataGridView.Rows.Clear()
            If pointLoads.Count > 0 Then LoadPointDataGridView.Rows.Add(pointLoads.Count)
        End If
        For index = 0 To pointLoads.Count - 1
            pointLoad = pointLoads(index)
            ' A point load has a position in the display linear unit and a value in the point-load
            ' unit, each formatted for its unit.
            LoadPointDataGridView.Rows(index).Cells("LoadPoint").Value = pointLoad.LoadPoint(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            LoadPointDataGridView.Rows(index).Cells("LoadAtPoint").Value = pointLoad.LoadAtPoint(_locMeasureUnit.PointloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.PointloadUnit))
        Next
    End Sub

    Private Sub LoadPointDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles LoadPointDataGridView.CellBeginEdit
        _PointLoadBeginEdit = True
    End Sub

    Private Sub LoadPointDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles LoadPointDataGridView.CellEndEdit
        ' As for line loads: take the cell again, after Mono's late commit.
        LoadPointDataGridView_CellValidated(sender, e)
        ' Clearing the flag here means later CellValidated events on this grid do nothing until
        ' the next CellBeginEdit.
        _PointLoadBeginEdit = False
    End Sub

    ''' <summary>Geänderten Zellwert in die Einzellast übernehmen</summary>
    Private Sub LoadPointDataGridView_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles LoadPointDataGridView.CellValidated
        Dim pointLoad As CRETPointLoad
        ' Writes the typed value to the point load at the same row index. A point load has only
        ' one position, so no reordering or refresh follows.
        If _PointLoadBeginEdit Then
            pointLoad = _locPos.Loads.IndividualLoadList(e.RowIndex)
            Select Case LoadPointDataGridView.Columns(e.ColumnIndex).Name
                Case "LoadPoint"
                    pointLoad.LoadPoint(_locMeasureUnit.MainLinearUnit) = CDbl(LoadPointDataGridView.CurrentCell.Value)
                Case "LoadAtPoint"
                    pointLoad.LoadAtPoint(_locMeasureUnit.PointloadUnit) = CDbl(LoadPointDataGridView.CurrentCell.Value)
            End Select
        End If
    End Sub

    Private Sub LoadPointDataGridView_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles LoadPointDataGridView.CellValidating
        Dim value As Double
        If _PointLoadBeginEdit Then
            ' Same check as for line loads: text that is not a number keeps the cell in edit mode
            ' and restores its old value.
            e.Cancel = Not Double.TryParse(e.FormattedValue.ToString(), value)
            If e.Cancel Then LoadPointDataGridView.CancelEdit()
        End If
    End Sub

    Private Sub LoadPointDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles LoadPointDataGridView.EditingControlShowing
        If TypeOf LoadPointDataGridView.EditingControl Is TextBox Then
            ' This grid shares the _EditControlTextBox field and its KeyPress handler with the
            ' line-load grid. The field always holds the last editing box shown.
            _EditControlTextBox = CType(LoadPointDataGridView.EditingControl, TextBox)
            RemoveHandler _EditControlTextBox.KeyPress, AddressOf EditControlTextBox_KeyPress
            AddHandler _EditControlTextBox.KeyPress, AddressOf EditControlTextBox_KeyPress
        End If
    End Sub

    ''' <summary>Neue Einzellast hinzufügen</summary>
    Private Sub LoadPointAddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPointAddButton.Click
        Dim lastRow As Integer
        Dim newLoad As New CRETPointLoad
        ' The new point load starts at the joint's X disalignment, read directly in the display
        ' linear unit. Its load value is shown as the new object holds it.
        newLoad.LoadPoint(_locMeasureUnit.MainLinearUnit) = _locPos.Geometry.UnitJoint.JointDisalignmentX(_locMeasureUnit.MainLinearUnit)
        LoadPointDataGridView.Rows.Add(New Object() { _
            newLoad.LoadPoint(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit)), _
            newLoad.LoadAtPoint(_locMeasureUnit.PointloadUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.PointloadUnit))})
        _locPos.Loads.IndividualLoadList.Add(newLoad)
        lastRow = LoadPointDataGridView.RowCount - 1
        ' Column 0 is the position, so editing opens on where the load acts.
        LoadPointDataGridView.CurrentCell = LoadPointDataGridView(0, lastRow)
        LoadPointDataGridView.BeginEdit(True)
    End Sub

    ''' <summary>Ausgewählte Einzellasten löschen</summary>
    Private Sub ButtonLoadPointDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadPointDelete.Click
        Dim rowIndices As List(Of Integer)
        Dim selectedCells As DataGridViewSelectedCellCollection
        Dim cellIndex, rowIndex As Integer
        ' Same confirmation as for line loads, with No as the default answer.
        If LoadPointDataGridView.CurrentRow IsNot Nothing Then
            If MessageBox.Show(My.Resources.TheSelectedLoadsShouldBeDeleted, My.Resources.Delete, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                selectedCells = LoadPointDataGridView.SelectedCells
                If selectedCells.Count = 0 Then
                    Return
                End If
                rowIndices = New List(Of Integer)
                For cellIndex = 0 To selectedCells.Count - 1
                    If Not rowIndices.Contains(selectedCells(cellIndex).RowIndex) Then rowIndices.Add(selectedCells(cellIndex).RowIndex)
                Next
                rowIndices.Sort()
                ' Removed from the highest index down, in both the grid and IndividualLoadList, so
                ' the remaining rows and loads stay matched.
                For rowIndex = rowIndices.Count - 1 To 0 Step -1
                    LoadPointDataGridView.Rows.RemoveAt(rowIndices(rowIndex))
                    _locPos.Loads.IndividualLoadList.RemoveAt(rowIndices(rowIndex))
                Next
            End If
        End If
    End Sub

#End Region

#Region "############################## Designer-Generierter Code#######################################"

    Private Sub btn_calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calculate.Click
        ' Both calculate buttons start the same shared calculation.
        _Calculation.start()
    End Sub

    Private Sub btn_calculateDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calculateDef.Click
        _Calculation.start()
    End Sub

    Private Sub tc_frmInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc_frmInput.SelectedIndexChanged
        ' Maps the selected tab to a work-place name. The options tab maps to "Results".
        If tc_frmInput.SelectedTab Is tp_geometry Then
            _WorkPlaceManage.WorkPlace = "Geometry"
        ElseIf tc_frmInput.SelectedTab Is tp_loads Then
            _WorkPlaceManage.WorkPlace = "Loads"
        ElseIf tc_frmInput.SelectedTab Is tp_armouring Then
            _WorkPlaceManage.WorkPlace = "Armouring"
        ElseIf tc_frmInput.SelectedTab Is tp_options Then
            _WorkPlaceManage.WorkPlace = "Results"
        ElseIf tc_frmInput.SelectedTab Is tp_general Then
            _WorkPlaceManage.WorkPlace = "General"
        End If
    End Sub

#End Region


#Region "############################ Berechnung #######################################"

    ''' <summary>Berechnung wurde gestartet</summary>
    ''' <param name="sender">Das auslösende Objekt</param>
    ''' <param name="e">Die <see cref="System.EventArgs"/></param>
    Private Sub Calculation_Started(ByVal sender As Object, ByVal e As EventArgs)
        ' The wait cursor stays until Calculation_Calculated restores it.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    ''' <summary>Berechnung wurde erfolgreich beendet</summary>
    ''' <param name="sender">Das auslösende Objekt</param>
    ''' <param name="e">Die <see cref="System.EventArgs"/></param>
    Private Sub Calculation_Calculated(ByVal sender As Object, ByVal e As EventArgs)
        Cursor.Current = Cursors.Default
        ' Setting the work place to "Results" selects the options tab through
        ' WorkPlace_WorkPlaceChanged.
        _WorkPlaceManage.WorkPlace = "Results"
    End Sub

    ''' <summary>Berechnung ist bereits vorhanden</summary>
    ''' <param name="sender">Das auslösende Objekt</param>
    ''' <param name="e">Die <see cref="System.EventArgs"/></param>
    Private Sub Calculation_IsCalculated(ByVal sender As Object, ByVal e As EventArgs)
        ' When a result already exists, the options tab is shown directly.
        tc_frmInput.SelectedTab = tp_options
    End Sub

#End Region

#Region "############################ Option changes #######################################"

    Private Sub sMainoptions_optionChanges(ByVal sender As Object, ByVal e As EventArgs)
        ' Shows or hides the calculate button according to the ShowCalcButton option.
        btn_calculate.Visible = _sMainoptions.ShowCalcButton
    End Sub

#End Region

#Region "############################ Work place handling  #######################################"

    Private Sub WorkPlace_WorkPlaceChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' This is the reverse of the tab mapping. "General" has no case here, so that work place
        ' leaves the selected tab unchanged.
        Select Case _WorkPlaceManage.WorkPlace
            Case "Results"
                tc_frmInput.SelectedIndex = tc_frmInput.TabPages.IndexOf(tp_options)
            Case "Geometry"
                tc_frmInput.SelectedIndex = tc_frmInput.TabPages.IndexOf(tp_geometry)
            Case "Loads"
                tc_frmInput.SelectedIndex = tc_frmInput.TabPages.IndexOf(tp_loads)
            Case "Armouring"
                tc_frmInput.SelectedIndex = tc_frmInput.TabPages.IndexOf(tp_armouring)

        End Select
    End Sub

#End Region


End Class
