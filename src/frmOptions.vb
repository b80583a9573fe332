' Options view that binds one CRETPosition model to the form: calculation mode, optimisation mode,
' thrust thorn type, edge and intermediate distances, thorn count, V-zone lengths, distance factor
' and a manually edited thrust thorn table. The constructor fetches every service from
' ApplicationServices and takes the model from the view controller. When the controller reports a
' new model, RestoreFormValues fills all controls from it. Each control's own event handler then
' writes its value back into the model. Two flags, _isDataRestore and _TrustThornBeginEdit,
' separate filling by code from editing by the user. The grid rows and ThrustThornList entries are
' kept at matching indices so a row number can address its thorn directly.
Imports CRET.Project, HDFrame.Common
Imports System.ComponentModel
Imports HDFrame
Imports System.Windows.Forms
Imports HDFrame.Controls
Imports HDFrame.Windows
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Interfaces


Public Class frmOptions
    Implements IView


    ''' <summary>
    ''' Model being edited; it is re-read from the controller whenever the whole model is replaced.
    ''' </summary>
    Private _locPos As CRETPosition
    Private _ViewContr As IViewController
    ''' <summary>
    ''' Holds the same object as _ViewContr, used through IWorkPlace so the form can switch the
    ''' workplace once a calculation finishes.
    ''' </summary>
    Private _WorkPlaceManage As IWorkPlace = Nothing
    ''' <summary>
    ''' Every length is read and written in MainLinearUnit and displayed with that unit's number
    ''' format.
    ''' </summary>
    Dim _locMeasureUnit As AppMeasureUnit
    Private _DesignCode As IDesignCodeService
    ''' <summary>
    ''' Read by EditControlTextBox_KeyPress as the text that a typed character is appended to.
    ''' </summary>
    Private _EditControlTextBox As TextBox = Nothing
    Private _Calculation As ICalculation
    ''' <summary>
    ''' True only between CellBeginEdit and CellEndEdit, so that filling cells from code is not
    ''' validated or copied back into the model.
    ''' </summary>
    Private _TrustThornBeginEdit As Boolean = False
    ''' <summary>
    ''' FillDistFactorComboBox leaves the factor list empty while this is Nothing.
    ''' </summary>
    Dim sMainoptions As MainOptions
    Private _isDataRestore As Boolean = False
    ''' <summary>
    ''' Its HiddenPlusOn value decides whether Minimum_Area is offered as an optimisation mode.
    ''' </summary>
    Private _Plus As IHiddenplusService


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Tragen Sie Initialisierungen nach dem InitializeComponent()-Aufruf ein.
        _locMeasureUnit = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IMeasureUnitService)), AppMeasureUnit)

        ' The view is attached before the model is read, so it receives the controller's later
        ' ModelPropertyChanged notifications.
        _ViewContr = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
        _ViewContr.Attach(Me)
        _WorkPlaceManage = _ViewContr
        _locPos = CType(_ViewContr.Model, CRETPosition)
        _locPos.Position = "1"
        ' The position, now numbered "1", is handed to StructureComponent as the template for new
        ' positions.
        StructureComponent.SpecificationForNewPosition = _locPos
        _Calculation = CType(ApplicationServices.GetInstance.GetService(GetType(ICalculation)), ICalculation)
        AddHandler _Calculation.Started, AddressOf Calculation_Started
        AddHandler _Calculation.IsCalculated, AddressOf Calculation_Calculated
        AddHandler _Calculation.Cleared, AddressOf Calculation_IsCleard
        ' Walks the whole control tree once, so every NumEditNL, however deeply nested, clears its
        ' error mark after it validates.
        SetClearErrorProvider(Me)

        _Plus = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IHiddenplusService)), IHiddenplusService)
        ' Subscribed only when the service exists, but Fill_cBx_OptimationMode on the next lines
        ' reads _Plus unconditionally.
        If Not _Plus Is Nothing Then AddHandler _Plus.PropertyChanged, AddressOf Plus_PropertyChanged
        _DesignCode = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IDesignCodeService)), IDesignCodeService)
        _ViewContr.Model = _locPos
        ' Needs _locPos and _Plus to be set already, because the list depends on the model's
        ' current mode and on the hidden-plus switch.
        Fill_cBx_OptimationMode()
        sMainoptions = CType(ApplicationServices.GetInstance.GetService(GetType(CRET.Interfaces.IMainOptions)), MainOptions)
    End Sub

    ''' <summary>
    ''' Any property change of the hidden-plus service rebuilds the mode list, so Minimum_Area
    ''' appears or disappears at once.
    ''' </summary>
    Private Sub Plus_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        Me.Fill_cBx_OptimationMode()
    End Sub


    ''' <summary>
    ''' "IModel" means the whole model was replaced: the local reference is refreshed, the thorn
    ''' type lists are refilled for the current design code, and then every control is restored. A
    ''' design code change refills the same lists and re-applies the code's default distance factor,
    ''' which replaces the stored factor.
    ''' </summary>
    Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements IView.ModelPropertyChanged
        Select Case e.PropertyName

            Case "IModel"
                _locPos = CType(_ViewContr.Model, CRETPosition)
                Me.DesignCodeChanged()
                Me.RestoreFormValues()

            Case "GeneralStatements.DesignCode"
                Me.DesignCodeChanged()
                Me.SetDistFactor()

        End Select
    End Sub


    ''' <summary>
    ''' Copies every model value into the controls. The lists must already be filled, which is why
    ''' ModelPropertyChanged calls DesignCodeChanged first.
    ''' </summary>
    Private Sub RestoreFormValues()
        ' While this flag is set, the edge-distance and V-zone checkbox handlers do nothing, so
        ' filling the controls from the model does not write back into it. For example, restoring
        ' would otherwise reset the V lengths to 0. Only those four handlers and the automatic
        ' radio's test the flag.
        _isDataRestore = True
        ' &*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&
        ' &*    Daten aus dem Datencontainer restaurieren &*
        ' &*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&*&

        Me.cbx_ThornType.Text = _locPos.Geometry.BounderyConditions.UserDefinedThorn.Designation


        'Optimationmode
        Me.cBx_OptimationMode.Text = _locPos.GeneralStatements.CalculatinMode.ToString()

        'Bounderyconditions
        Me.nEd_thornCount.Value = _locPos.Geometry.BounderyConditions.NumberOfThorns
        ' Lengths are converted to the main unit and formatted as text before they are assigned.
        Me.nEd_EdgeDist.Value = _locPos.Geometry.BounderyConditions.EdgeDistance(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        Me.nEd_InterDist.Value = _locPos.Geometry.BounderyConditions.IntermediateDistance(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        ' Checkbox states are set after the editor values. The intermediate-distance and
        ' thorn-count handlers do not test _isDataRestore, so they store these just-restored
        ' values again; the intermediate one also sets the mode to Predefined before the Select
        ' below reads it.
        Me.ckBx_NumOfThorn.Checked = _locPos.Geometry.BounderyConditions.NumberOfThornsChecked
        Me.ckBx_EdgeDist.Checked = _locPos.Geometry.BounderyConditions.EdgeDistanceChecked
        Me.ckBx_InterDist.Checked = _locPos.Geometry.BounderyConditions.InterDistChecked

        'V-Type
        Me.ckBx_leftArea.Checked = _locPos.Geometry.UnitJoint.VTypLeftChecked
        Me.ckBx_OverallV.Checked = _locPos.Geometry.UnitJoint.VTypOverallChecked
        Me.ckBx_right.Checked = _locPos.Geometry.UnitJoint.VTypRightChecked
        Me.nEd_leftV.Value = _locPos.Geometry.UnitJoint.VTypLeftLength(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        Me.nEd_rightV.Value = _locPos.Geometry.UnitJoint.VTypRightLength(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

        ' The radio buttons and the two automatic-only combo boxes follow the stored calculation
        ' mode.
        Select Case _locPos.GeneralStatements.CalculatinMode
            Case GeneralStatements.CalculationModeType.Predefined
                Me.rBtn_automatic.Checked = True
                Me.cbx_ThornType.Enabled = True
                Me.cBx_OptimationMode.Enabled = True
                Me.rBtn_manual.Checked = False
            ' Checking rBtn_manual fires its handler, which does not test _isDataRestore and may
            ' offer to copy calculated thrust thorns.
            Case GeneralStatements.CalculationModeType.SpecifiedByUser
                Me.rBtn_automatic.Checked = False
                Me.rBtn_manual.Checked = True
                Me.cbx_ThornType.Enabled = False
                Me.cBx_OptimationMode.Enabled = False
            Case GeneralStatements.CalculationModeType.Derived
                ' Derived is kept only while edge distance is checked; otherwise the model drops
                ' back to Predefined, and the form shows automatic mode either way.
                If Me.ckBx_EdgeDist.Checked = False Then _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Predefined
                Me.rBtn_automatic.Checked = True
                Me.cbx_ThornType.Enabled = True
                Me.cBx_OptimationMode.Enabled = True
                Me.rBtn_manual.Checked = False
        End Select
        ' Needed here because the edge-distance and V-zone handlers return early during restore
        ' and so do not recompute which controls are enabled.
        CheckBoxSetting()

        V_TypeSetting()

        Dim i As Integer
        ' Selects the entry whose enum value equals the model's optimisation mode; if none
        ' matches, the current selection stays as it is.
        For i = 0 To Me.cBx_OptimationMode.Items.Count - 1
            Dim vlItem As ValueListItem = CType(Me.cBx_OptimationMode.Items(i), ValueListItem)
            Dim om As GeneralStatements.OptimationType = CType(vlItem.Value, GeneralStatements.OptimationType)
            If om = _locPos.GeneralStatements.OptimationMode Then
                Me.cBx_OptimationMode.SelectedIndex = i
                Exit For
            End If
        Next

        ' Both run while the flag is still set, but the factor handler does not test it, so a
        ' default factor chosen by SetDistFactor is written into the model.
        RefreshThrustThornTable()
        FillDistFactorComboBox()

            _isDataRestore = False

    End Sub

    ''' <summary>
    ''' Only the thorn type lists depend on the design code here; the distance factor is handled
    ''' separately by the caller.
    ''' </summary>
    Private Sub DesignCodeChanged()

        Me.FillThornLTypeComboBox()
    End Sub

    ''' <summary>
    ''' Recurses into every child container, because NumEditNL controls can sit inside group boxes.
    ''' </summary>
    Private Sub SetClearErrorProvider(ByVal MainCon As System.Windows.Forms.Control)
        Dim Con As System.Windows.Forms.Control
        For Each Con In MainCon.Controls
            If TypeOf Con Is NumEditNL Then AddHandler CType(Con, NumEditNL).Validated, AddressOf NumEditNL_Validated
            SetClearErrorProvider(Con)
        Next
    End Sub

    Private Sub NumEditNL_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty string clears the mark that a failed Validating handler put on the control.
        Me.ErrorProvider1.SetError(CType(sender, System.Windows.Forms.Control), "")
    End Sub

    ''' <summary>
    ''' Rejects a printable key when the current text with that character appended is not a valid
    ''' Decimal, for example "12" plus "a" gives "12a", so the key is dropped. Control keys such as
    ''' backspace always pass, and the caret position is not taken into account.
    ''' </summary>
    Private Sub EditControlTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) = False Then
            Dim value As Decimal

            e.Handled = Not Decimal.TryParse(_EditControlTextBox.Text & e.KeyChar, value)
        End If
    End Sub


    Private Sub Calculation_Started(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Restores the cursor set in Calculation_Started and switches the workplace so the results are
    ''' shown.
    ''' </summary>
    Private Sub Calculation_Calculated(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        _WorkPlaceManage.WorkPlace = "Results"
    End Sub

    Private Sub Calculation_IsCleard(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only the newly checked button acts, because CheckedChanged also fires on the button that
    ''' becomes unchecked.
    ''' </summary>
    Private Sub rBtn_automatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtn_automatic.CheckedChanged
        If Me.rBtn_automatic.Checked = True Then
            Me.rBtn_manual.Checked = False
            Me.SetEnabled(Me.gbx_automatic, True)
            Me.SetEnabled(Me.gBx_manual, False)
            ' During a restore the mode already comes from the model, so it is not overwritten
            ' here.
            If _isDataRestore = False Then _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Predefined

        End If
    End Sub

    ''' <summary>
    ''' When the selected calculation result has at least one thrust thorn, the user is asked
    ''' whether to copy them into the manual list, with No as the default button. The mode is then
    ''' set to SpecifiedByUser whatever the answer.
    ''' </summary>
    Private Sub rBtn_manual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtn_manual.CheckedChanged
        If Me.rBtn_manual.Checked = True Then
            If Me._Calculation.ResultList IsNot Nothing Then
                If Me._Calculation.ResultList.Count > 0 Then
                    ' selectedIndex picks which of several results is offered for copying.
                    If Not Me._Calculation.ResultList(Me._Calculation.selectedIndex) Is Nothing Then
                        If Me._Calculation.ResultList(Me._Calculation.selectedIndex).CalcList.Count > 0 Then
                            If MessageBox.Show(My.Resources.ShouldTheAutomaticallyDeterminedShareDowelsBe, My.Resources.Apply, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                                Dim clone As ICalculationList = CType(Me._Calculation.ResultList(Me._Calculation.selectedIndex).Clone, ICalculationList)
                                Dim i As Integer = 0
                                ' Yes replaces the manual list entirely; the thorns are read from
                                ' a clone of the result, and their positions are stored in
                                ' millimetres.
                                _locPos.Geometry.BounderyConditions.ThrustThornList.Clear()
                                For i = 0 To clone.CalcList.Count - 1
                                    Dim newThorn As New ThrustThorn
                                    newThorn.Designation = clone.CalcList(i).th_name
                                    newThorn.PlaceXDirection(Linear.mm) = clone.CalcList(i).th_pl_X_dir
                                    newThorn.PlaceYDirection(Linear.mm) = clone.CalcList(i).th_pl_Y_dir
                                    _locPos.Geometry.BounderyConditions.ThrustThornList.Add(newThorn)
                                Next
                            End If
                            ' Runs whether or not the user answered Yes, so the grid matches the
                            ' list either way.
                            Me.RefreshThrustThornTable()
                        End If
                    End If
                End If
            End If
            _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser
            Me.rBtn_automatic.Checked = False
            Me.SetEnabled(Me.gbx_automatic, False)
            Me.SetEnabled(Me.gBx_manual, True)
        End If
    End Sub

    ''' <summary>
    ''' Skips radio buttons at every level so the mode switch itself stays usable. Only direct
    ''' children of gBx_manual are also shown or hidden, because in the recursive calls con is the
    ''' child and its name no longer matches.
    ''' </summary>
    Private Sub SetEnabled(ByVal con As Control, ByVal enabled As Boolean)
        Dim c As Control
        For Each c In con.Controls
            If TypeOf c IsNot RadioButton Then
                c.Enabled = enabled
                If con.Name = "gBx_manual" Then c.Visible = enabled
                Me.SetEnabled(c, enabled)
            End If
        Next

    End Sub

    Private Sub dgv_ThornManu_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv_ThornManu.CellBeginEdit
        _TrustThornBeginEdit = True
    End Sub

    ''' <summary>
    ''' Leaves edit mode before sorting, so the validation handlers ignore the cells that
    ''' RefreshThrustThornTable rewrites.
    ''' </summary>
    Private Sub dgv_ThornManu_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_ThornManu.CellEndEdit
        ' The list is sorted and the table rebuilt, so an edited dowel can move to another row and
        ' its number can change.
        ' The cell is taken again first, as Mono commits the typed text only after CellValidated.
        dgv_ThornManu_CellValidated(sender, e)
        _TrustThornBeginEdit = False
        'Sort List
        _locPos.Geometry.BounderyConditions.ThrustThornList.List.Sort()
        RefreshThrustThornTable()
    End Sub

    ''' <summary>
    ''' The row index is used directly as the list index; RefreshThrustThornTable keeps row i
    ''' showing list item i. Numeric columns are read in the main unit.
    ''' </summary>
    Private Sub dgv_ThornManu_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_ThornManu.CellValidated
        If _TrustThornBeginEdit Then
            Dim locThorn As ThrustThorn = _locPos.Geometry.BounderyConditions.ThrustThornList.Item(e.RowIndex)
            Select Case Me.dgv_ThornManu.Columns(e.ColumnIndex).Name
                Case "placeYDirection" : locThorn.PlaceYDirection(_locMeasureUnit.MainLinearUnit) = CDbl(Me.dgv_ThornManu.CurrentCell.Value)
                Case "placeXDirection" : locThorn.PlaceXDirection(_locMeasureUnit.MainLinearUnit) = CDbl(Me.dgv_ThornManu.CurrentCell.Value)
                Case "Designation" : locThorn.Designation = CStr(Me.dgv_ThornManu.CurrentCell.Value)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Cells other than Designation must parse as Double. On failure the edit is cancelled, so the
    ''' cell goes back to its earlier value and CellValidated is not reached with bad text.
    ''' </summary>
    Private Sub dgv_ThornManu_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_ThornManu.CellValidating
        If _TrustThornBeginEdit AndAlso Me.dgv_ThornManu.Columns(e.ColumnIndex) IsNot Me.Designation Then
            Dim dValue As Double
            e.Cancel = Not Double.TryParse(e.FormattedValue.ToString, dValue)
            If e.Cancel Then Me.dgv_ThornManu.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Rows are rebuilt only when the count differs; otherwise the existing rows are overwritten in
    ''' place. For example, with 3 thorns and 3 rows the rows are only rewritten, while after an add
    ''' (4 thorns, 3 rows) the grid is cleared and 4 blank rows are added before filling. NoOfDowel
    ''' shows the 1-based position.
    ''' </summary>
    Private Sub RefreshThrustThornTable()
        Dim tht As ThrustThornList = _locPos.Geometry.BounderyConditions.ThrustThornList
        If Me.dgv_ThornManu.Rows.Count <> tht.Count Then
            Me.dgv_ThornManu.Rows.Clear()
            If tht.Count > 0 Then
                Me.dgv_ThornManu.Rows.Add(tht.Count)
            End If
        End If


        Dim i As Integer
        For i = 0 To tht.Count - 1
            Dim locThorn As ThrustThorn = tht.Item(i)
            Me.dgv_ThornManu.Rows(i).Cells("NoOfDowel").Value = (i + 1).ToString
            Me.dgv_ThornManu.Rows(i).Cells("Designation").Value = locThorn.Designation
            Me.dgv_ThornManu.Rows(i).Cells("placeXDirection").Value = locThorn.PlaceXDirection(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            Me.dgv_ThornManu.Rows(i).Cells("placeYDirection").Value = locThorn.PlaceYDirection(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        Next
    End Sub

    ''' <summary>
    ''' Adds a thorn with the first designation of the grid's Designation column, re-sorts, redraws,
    ''' and opens the third cell of the first row for editing so typing starts straight away.
    ''' </summary>
    Private Sub btn_TrustThornAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TrustThornAdd.Click
        Dim addThrust As New ThrustThorn

        'Auto pre-selection in DisplayMember in DataGridView
        addThrust.Designation = Me.Designation.Items(0).ToString


        _locPos.Geometry.BounderyConditions.ThrustThornList.Add(addThrust)

        ' sort List
        _locPos.Geometry.BounderyConditions.ThrustThornList.List.Sort()
        Me.RefreshThrustThornTable()
        'ÄM for the automatic focus on a text box and automatic activation of the composition mode
        Me.dgv_ThornManu.SelectedCells(0).Selected = False
        Me.dgv_ThornManu.CurrentCell = Me.dgv_ThornManu.Rows(0).Cells(2)
        Me.dgv_ThornManu.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' Deletes every row that has at least one selected cell, after confirmation with No as the
    ''' default button.
    ''' </summary>
    Private Sub btn_ThrustThornDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ThrustThornDel.Click
        Dim selectedCells As DataGridViewSelectedCellCollection
        Dim selectedRowIndices As List(Of Integer)
        Dim i As Integer

        If Me.dgv_ThornManu.CurrentRow Is Nothing Then Exit Sub
        If MessageBox.Show(My.Resources.ShouldTheMarkedShareDowelDeleted, My.Resources.Deletion, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

            selectedCells = Me.dgv_ThornManu.SelectedCells
            If selectedCells.Count = 0 Then Exit Sub

            selectedRowIndices = New List(Of Integer)

            ' Several selected cells in one row give a single index.
            For i = 0 To selectedCells.Count - 1
                If Not selectedRowIndices.Contains(selectedCells(i).RowIndex) Then
                    selectedRowIndices.Add(selectedCells(i).RowIndex)
                End If
            Next
            selectedRowIndices.Sort()

            'da auch mehrere gelöscht werden, muss von hinten an gelöscht werden
            For i = selectedRowIndices.Count - 1 To 0 Step -1
                Me.dgv_ThornManu.Rows.RemoveAt(selectedRowIndices(i))
                _locPos.Geometry.BounderyConditions.ThrustThornList.RemoveAt(selectedRowIndices(i))
            Next
            ' Renumbers NoOfDowel after the gaps left by the removal.
            Me.RefreshThrustThornTable()
        End If

    End Sub


    ''' <summary>
    ''' Decides which boundary condition inputs are available: edge distance and thorn count can be
    ''' combined, but intermediate distance excludes both. Each value editor is enabled only while
    ''' its own box is checked. With nothing checked, all three boxes are offered and all editors
    ''' are disabled.
    ''' </summary>
    Private Sub CheckBoxSetting()
        If Me.ckBx_EdgeDist.Checked = True Then
            If Me.ckBx_NumOfThorn.Checked = True Then
                Me.ckBx_NumOfThorn.Enabled = True
                Me.ckBx_InterDist.Enabled = False
                Me.ckBx_EdgeDist.Enabled = True
                Me.nEd_EdgeDist.Enabled = True
                Me.nEd_InterDist.Enabled = False
                Me.nEd_thornCount.Enabled = True
            Else
                Me.ckBx_NumOfThorn.Enabled = True
                Me.ckBx_InterDist.Enabled = False
                Me.ckBx_EdgeDist.Enabled = True
                Me.nEd_EdgeDist.Enabled = True
                Me.nEd_InterDist.Enabled = False
                Me.nEd_thornCount.Enabled = False
            End If
        Else
            If Me.ckBx_NumOfThorn.Checked = True Then
                Me.ckBx_NumOfThorn.Enabled = True
                Me.ckBx_InterDist.Enabled = False
                Me.ckBx_EdgeDist.Enabled = True
                Me.nEd_EdgeDist.Enabled = False
                Me.nEd_InterDist.Enabled = False
                Me.nEd_thornCount.Enabled = True
            Else
                If Me.ckBx_InterDist.Checked = True Then
                    Me.ckBx_NumOfThorn.Enabled = False
                    Me.ckBx_InterDist.Enabled = True
                    Me.ckBx_EdgeDist.Enabled = False
                    Me.nEd_EdgeDist.Enabled = False
                    Me.nEd_InterDist.Enabled = True
                    Me.nEd_thornCount.Enabled = False
                Else
                    Me.ckBx_NumOfThorn.Enabled = True
                    Me.ckBx_InterDist.Enabled = True
                    Me.ckBx_EdgeDist.Enabled = True
                    Me.nEd_EdgeDist.Enabled = False
                    Me.nEd_InterDist.Enabled = False
                    Me.nEd_thornCount.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen designation on the user-defined thorn only if the design code lists it.
    ''' The leading "Automatic" entry is not in that list, so choosing it stores an empty
    ''' designation.
    ''' </summary>
    Private Sub cbx_ThornType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_ThornType.SelectedIndexChanged
        Dim thr As ThrustThorn = _locPos.Geometry.BounderyConditions.UserDefinedThorn
        Dim DesCode As CRET.Project.DesignCode = CType(_DesignCode.Code, Project.DesignCode)

        If DesCode.ThornList.Contains(cbx_ThornType.Text) Then thr.Designation = cbx_ThornType.Text Else thr.Designation = String.Empty
    End Sub

    ''' <summary>
    ''' Both lists are cleared even when no design code is set. Otherwise index 0 of the type box is
    ''' the "Automatic" entry, so design code entry i appears at index i + 1 there and at index i in
    ''' the grid column.
    ''' </summary>
    Private Sub FillThornLTypeComboBox()

        Dim DesCode As CRET.Project.DesignCode = CType(_DesignCode.Code, Project.DesignCode)
        Me.cbx_ThornType.Items.Clear()
        Me.Designation.Items.Clear()
        If DesCode Is Nothing Then Exit Sub
        Me.cbx_ThornType.Items.Add(My.Resources.Automatic)

        Dim i As Integer
        For i = 0 To DesCode.ThornList.Count - 1
            Me.cbx_ThornType.Items.Add(DesCode.ThornList(i))
            Me.Designation.Items.Add(DesCode.ThornList(i))
        Next

        ' Setting SelectedIndex after Clear always changes it and fires
        ' cbx_ThornType_SelectedIndexChanged. A stored designation that is not listed falls back
        ' to Automatic and is therefore written back as empty.
        If Me.cbx_ThornType.Items.Contains(_locPos.Geometry.BounderyConditions.UserDefinedThorn.Designation) Then

            Me.cbx_ThornType.SelectedIndex = Me.cbx_ThornType.Items.IndexOf(_locPos.Geometry.BounderyConditions.UserDefinedThorn.Designation)
        Else
            Me.cbx_ThornType.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Stores the enum value of the chosen item as an integer into the model.
    ''' </summary>
    Private Sub cBx_OptimationMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBx_OptimationMode.SelectedIndexChanged
        Dim vlItem As ValueListItem = CType(Me.cBx_OptimationMode.SelectedItem, ValueListItem)
        _locPos.GeneralStatements.OptimationMode = CInt(vlItem.Value)
    End Sub


    ''' <summary>
    ''' Builds one item per OptimationType value in enum order, skipping Minimum_Area unless hidden
    ''' plus is on. Setting SelectedIndex at the end fires the selection handler, so when the
    ''' model's mode is no longer offered the first item is written back into the model.
    ''' </summary>
    Private Sub Fill_cBx_OptimationMode()
        Me.cBx_OptimationMode.Items.Clear()

        Dim selIndex As Integer = 0

        Dim foundOm As Boolean = False
        
        Dim vlItem As ValueListItem

        Dim i As Integer = 0
        ' i counts only the items actually added, so selIndex is a combo position rather than an
        ' enum position: if Minimum_Area were the second value and the model held the third, that
        ' mode would be selected at index 1 while Minimum_Area is hidden.
        For Each om As Project.GeneralStatements.OptimationType In [Enum].GetValues(GetType(Project.GeneralStatements.OptimationType))
            If Not _Plus.HiddenPlusOn = True _
                AndAlso om = GeneralStatements.OptimationType.Minimum_Area Then

            Else
                vlItem = New ValueListItem()
                ' The display text is the resource string named by the value's Description
                ' attribute.
                vlItem.Text = My.Resources.ResourceManager.GetString(HDFrame.DescriptionAttribute.GetDescription(om))
                vlItem.Value = om
                Me.cBx_OptimationMode.Items.Add(vlItem)
                If _locPos.GeneralStatements.OptimationMode = om Then
                    foundOm = True
                    selIndex = i
                End If
                i += 1
            End If
        Next

        If foundOm = True Then
            Me.cBx_OptimationMode.SelectedIndex = selIndex
        Else
            Me.cBx_OptimationMode.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' A value the model rejects throws; the exception text is shown on the control, focus stays
    ''' there, and the editor is cleared. NumEditNL_Validated removes the mark once a later value is
    ''' accepted.
    ''' </summary>
    Private Sub nEd_EdgeDist_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nEd_EdgeDist.Validating
        Try
            _locPos.Geometry.BounderyConditions.EdgeDistance(_locMeasureUnit.MainLinearUnit) = Me.nEd_EdgeDist.GetValue(Of Double)()
        Catch ex As Exception
            Me.ErrorProvider1.SetError(CType(sender, Control), ex.Message)
            e.Cancel = True
            Me.nEd_EdgeDist.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Checking the box switches the mode to Derived and copies the current editor value into the
    ''' model at once; unchecking returns the mode to Predefined.
    ''' </summary>
    Private Sub ckBx_EdgeDist_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_EdgeDist.CheckedChanged
        If _isDataRestore = False Then
            _locPos.Geometry.BounderyConditions.EdgeDistanceChecked = Me.ckBx_EdgeDist.Checked
            If Me.ckBx_EdgeDist.Checked = True Then
                _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Derived
                _locPos.Geometry.BounderyConditions.EdgeDistance(_locMeasureUnit.MainLinearUnit) = Me.nEd_EdgeDist.GetValue(Of Double)()

            Else
                _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Predefined
            End If

            Me.CheckBoxSetting()
        End If


    End Sub


    ''' <summary>
    ''' Unlike the edge-distance handler this one does not test _isDataRestore. Checking sets the
    ''' mode to Predefined and stores the editor value; unchecking only stores the flag.
    ''' </summary>
    Private Sub ckBx_InterDist_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_InterDist.CheckedChanged
        _locPos.Geometry.BounderyConditions.InterDistChecked = Me.ckBx_InterDist.Checked
        If Me.ckBx_InterDist.Checked = True Then
            _locPos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.Predefined
            _locPos.Geometry.BounderyConditions.IntermediateDistance(_locMeasureUnit.MainLinearUnit) = Me.nEd_InterDist.GetValue(Of Double)()
        Else
        End If
        Me.CheckBoxSetting()

    End Sub

    ''' <summary>
    ''' Same error handling as the edge-distance editor.
    ''' </summary>
    Private Sub nEd_InterDist_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nEd_InterDist.Validating
        Try
            _locPos.Geometry.BounderyConditions.IntermediateDistance(_locMeasureUnit.MainLinearUnit) = Me.nEd_InterDist.GetValue(Of Double)()
        Catch ex As Exception
            Me.ErrorProvider1.SetError(CType(sender, Control), ex.Message)
            e.Cancel = True
            Me.nEd_InterDist.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the editor as an Integer; a value the model rejects is reported, focus is kept and the
    ''' editor is cleared.
    ''' </summary>
    Private Sub nEd_thornCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nEd_thornCount.Validating
        Try
            _locPos.Geometry.BounderyConditions.NumberOfThorns = Me.nEd_thornCount.GetValue(Of Integer)()
        Catch ex As Exception
            Me.ErrorProvider1.SetError(CType(sender, Control), ex.Message)
            e.Cancel = True
            Me.nEd_thornCount.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the flag at once and updates which inputs are enabled; it also runs during restore.
    ''' </summary>
    Private Sub ckBx_NumOfThorn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_NumOfThorn.CheckedChanged
        _locPos.Geometry.BounderyConditions.NumberOfThornsChecked = Me.ckBx_NumOfThorn.Checked
        Me.CheckBoxSetting()
    End Sub

    ''' <summary>
    ''' Writes the factor only when it differs from the stored one; the item is converted with CInt.
    ''' </summary>
    Private Sub cbbx_DistFactor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbx_DistFactor.SelectedIndexChanged
        If Me.cbbx_DistFactor.SelectedIndex > Me.cbbx_DistFactor.Items.Count - 1 Then Exit Sub
        If _locPos.Geometry.BounderyConditions.DistanceFactor <> CInt(Me.cbbx_DistFactor.Items(Me.cbbx_DistFactor.SelectedIndex)) Then
            _locPos.Geometry.BounderyConditions.DistanceFactor = CInt(Me.cbbx_DistFactor.Items(Me.cbbx_DistFactor.SelectedIndex))
        End If
    End Sub

    ''' <summary>
    ''' Lists the model's allowed factors and selects the stored one. If the stored factor is
    ''' missing, SetDistFactor picks the design code default, which the selection handler then
    ''' writes into the model.
    ''' </summary>
    Private Sub FillDistFactorComboBox()
        Me.cbbx_DistFactor.Items.Clear()
        If sMainoptions Is Nothing Then Exit Sub
        Dim i As Integer
        For i = 0 To _locPos.Geometry.BounderyConditions.DistFactList.Count - 1

            Me.cbbx_DistFactor.Items.Add(_locPos.Geometry.BounderyConditions.DistFactList(i))
        Next

        If Me.cbbx_DistFactor.Items.Contains(_locPos.Geometry.BounderyConditions.DistanceFactor) Then
            Me.cbbx_DistFactor.SelectedIndex = Me.cbbx_DistFactor.Items.IndexOf(_locPos.Geometry.BounderyConditions.DistanceFactor)
        Else
            Me.SetDistFactor()
        End If
        Me.cbbx_DistFactor.Enabled = True
    End Sub

    ''' <summary>
    ''' Chooses by value rather than by position, so it depends on the list holding Integer items
    ''' equal to these numbers; when absent, IndexOf gives -1 and the selection is cleared.
    ''' </summary>
    Private Sub SetDistFactor()
        If _locPos.GeneralStatements.DesignCode = "PL" Then
            Me.cbbx_DistFactor.SelectedIndex = Me.cbbx_DistFactor.Items.IndexOf(10)
        Else
            Me.cbbx_DistFactor.SelectedIndex = Me.cbbx_DistFactor.Items.IndexOf(5)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the V-zone choices consistent: a checked left or right zone unchecks and disables the
    ''' overall box, and a checked overall box unchecks and disables both side boxes and their
    ''' length editors. A length editor is enabled only while its own side is checked.
    ''' </summary>
    Private Sub V_TypeSetting()
        If Me.ckBx_leftArea.Checked Then
            Me.nEd_leftV.Enabled = True
            Me.ckBx_OverallV.Enabled = False
            ' Unchecking here fires ckBx_OverallV_CheckedChanged, which outside a restore zeroes
            ' both lengths and re-enters this method.
            Me.ckBx_OverallV.Checked = False
        Else
            If Me.ckBx_right.Checked = False Then
                Me.ckBx_OverallV.Enabled = True
                Me.nEd_leftV.Enabled = False
            Else
                Me.nEd_leftV.Enabled = False
            End If
        End If

        If Me.ckBx_right.Checked Then
            Me.nEd_rightV.Enabled = True

            Me.ckBx_OverallV.Enabled = False
            Me.ckBx_OverallV.Checked = False
        Else
            If Me.ckBx_leftArea.Checked = False Then
                Me.ckBx_OverallV.Enabled = True
                Me.nEd_rightV.Enabled = False
            Else
                Me.nEd_rightV.Enabled = False
            End If
        End If

        If Me.ckBx_OverallV.Checked Then
            Me.nEd_leftV.Enabled = False
            Me.nEd_rightV.Enabled = False
            ' These unchecks fire the side handlers, which store the side flags as false and zero
            ' their lengths.
            Me.ckBx_leftArea.Checked = False
            Me.ckBx_leftArea.Enabled = False
            Me.ckBx_right.Checked = False
            Me.ckBx_right.Enabled = False
        Else
            Me.ckBx_leftArea.Enabled = True
            Me.ckBx_right.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The enabled states are updated first, then the flag is saved and the length is reset to 0 in
    ''' both model and editor, so toggling a side always starts from a zero length.
    ''' </summary>
    Private Sub ckBx_leftArea_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_leftArea.CheckedChanged
        If _isDataRestore = False Then
            Me.V_TypeSetting()

            'Save to Datacontainer
            _locPos.Geometry.UnitJoint.VTypLeftChecked = Me.ckBx_leftArea.Checked
            _locPos.Geometry.UnitJoint.VTypLeftLength(_locMeasureUnit.MainLinearUnit) = 0
            Me.nEd_leftV.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies the editor value into the model in the main unit, with no error handling.
    ''' </summary>
    Private Sub nEd_leftV_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nEd_leftV.Validating
        _locPos.Geometry.UnitJoint.VTypLeftLength(_locMeasureUnit.MainLinearUnit) = Me.nEd_leftV.Value
    End Sub

    ''' <summary>
    ''' Mirrors the left-zone handler for the right side.
    ''' </summary>
    Private Sub ckBx_right_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_right.CheckedChanged
        If _isDataRestore = False Then
            Me.V_TypeSetting()

            'Save to Datacontainer
            _locPos.Geometry.UnitJoint.VTypRightChecked = Me.ckBx_right.Checked
            _locPos.Geometry.UnitJoint.VTypRightLength(_locMeasureUnit.MainLinearUnit) = 0
            Me.nEd_rightV.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the left-length handler for the right side.
    ''' </summary>
    Private Sub nEd_rightV_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nEd_rightV.Validating
        _locPos.Geometry.UnitJoint.VTypRightLength(_locMeasureUnit.MainLinearUnit) = Me.nEd_rightV.Value
    End Sub


    ''' <summary>
    ''' Saves the overall flag and zeroes both side lengths before V_TypeSetting runs, so a check
    ''' that clears the side boxes leaves no leftover lengths.
    ''' </summary>
    Private Sub ckBx_OverallV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBx_OverallV.CheckedChanged
        If _isDataRestore = False Then

            'Save to Datacontainer
            _locPos.Geometry.UnitJoint.VTypOverallChecked = Me.ckBx_OverallV.Checked
            _locPos.Geometry.UnitJoint.VTypLeftLength(_locMeasureUnit.MainLinearUnit) = 0
            _locPos.Geometry.UnitJoint.VTypRightLength(_locMeasureUnit.MainLinearUnit) = 0
            Me.nEd_leftV.Value = 0
            Me.nEd_rightV.Value = 0
            Me.V_TypeSetting()
        End If
    End Sub


End Class
