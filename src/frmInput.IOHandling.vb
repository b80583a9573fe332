' Keeps one position model and the input form in step in both directions. Model notifications
' arrive in ModelPropertyChanged, which refreshes only the controls tied to each changed property;
' on a whole-model change it re-reads the position and calls RestoreFormValues to repaint
' everything. Validation handlers and radio-button handlers write user edits back into the same
' cached position, _locPos. ReceivePositionButton_Click copies the chosen calculation results into
' that position, sets its status, and then adds or replaces it in the application data. Every
' routine here reads _locPos, so it must be assigned (the IModel case) before any of them runs.
Imports HDFrame
Imports CRET.Project
Imports CRET.Interfaces

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling, HDFrame.Common.IView


#Region "IO Handling"

''' <summary>
''' One notification can carry several property names joined by "|". For example,
''' "UnitJoint.Length|Component.ConcreteCovering" splits into two entries, and both cases run in
''' that order. Names that match no case are ignored.
''' </summary>
Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements HDFrame.Common.IView.ModelPropertyChanged
    Dim changedProperties() As String = e.PropertyName.Split("|"c)

    For i As Integer = 0 To changedProperties.Length - 1
        Dim property_IN As String = changedProperties(i)
        Select Case property_IN
            Case "IModel"
                ' The cached position and both components must be taken from the view controller
                ' before RestoreFormValues runs, because that routine reads only _locPos.
                _locPos = _ViewContr.Model
                _Comp1 = _locPos.Geometry.Component1
                _Comp2 = _locPos.Geometry.Component2
                RestoreFormValues()

            ' DesignCodeChanged refills the concrete classes and sets the reinforcement visibility
            ' for the new code before the two reinforcement combo box setups run.
            Case "GeneralStatements.DesignCode"
                DesignCodeChanged()
                ArmouringComboBoxSetting()
                generalAmouringComboBoxSetting()

            Case "GeneralStatements.UnitJointCalcMode"
                CheckUnitJointMode()

            Case "UnitJoint.Length"
                ' The edit is written only when its text differs from the model length, converted
                ' to the main linear unit and formatted with that unit's format. An edit that
                ' already shows the value is not set again.
                If GeoUniLenNumEdit.Text <> _locPos.Geometry.UnitJoint.Length(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit)) Then
                    GeoUniLenNumEdit.Text = _locPos.Geometry.UnitJoint.Length(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
                End If
            Case "UnitJoint.JointDisalignmentX"
                If GeoUniDisXNumEdit.Text <> _locPos.Geometry.UnitJoint.JointDisalignmentX(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit)) Then
                    GeoUniDisXNumEdit.Text = _locPos.Geometry.UnitJoint.JointDisalignmentX(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
                End If
            Case "Component.ConcreteCovering"
                ' The covering display follows the model's equal-covering flag, so it can switch
                ' between the equal and unequal layouts after any covering change.
                If _locPos.Geometry.IsConcreteCoveringEqual Then
                    ShowEqualCoCo()
                Else
                    ShowUnequalCoCo()
                End If
            ' Only PutComponentDependentData reacts here, and it looks at Component2 alone.
            Case "Component.ConstrUnitKind"
                PutComponentDependentData()
        End Select
    Next
End Sub

''' <summary>
''' Only Component2's kind decides what happens to loads. ST, A2S, LBZ and TBZ offer to delete both
''' load lists and show the line-load controls. FBZ removes line loads without asking and hides
''' their controls. Any other kind, such as W, leaves loads and controls as they are.
''' </summary>
Private Sub PutComponentDependentData()
    Select Case _locPos.Geometry.Component2.ConstrUnitKind
        Case UnitKind.ST
            deleteLoads()
            enableLineLoads(True)
        Case UnitKind.A2S
            deleteLoads()
            enableLineLoads(True)
        Case UnitKind.LBZ
            deleteLoads()
            enableLineLoads(True)
        Case UnitKind.FBZ
            ' For FBZ, point loads are kept but every line load is cleared without a prompt, and
            ' the line-load grid and its buttons disappear.
            deleteLineLoadsStrictly()
            enableLineLoads(False)
        Case UnitKind.TBZ
            deleteLoads()
            enableLineLoads(True)
    End Select
End Sub

''' <summary>
''' The label, grid, add button and delete button are toggled together. Only Visible changes;
''' Enabled is left as it is.
''' </summary>
Private Sub enableLineLoads(ByVal isVisible As Boolean)
    lbl_lineLoads.Visible = isVisible
    LoadLinDataGridView.Visible = isVisible

    LoadLinAddButton.Visible = isVisible
    LoadLinDeleteButton.Visible = isVisible
End Sub

''' <summary>
''' Both lists are checked for Nothing and for emptiness before any prompt, so an empty list never
''' raises a question.
''' </summary>
Private Sub deleteLoads()
    If Not _locPos.Loads Is Nothing Then
        ' The workplace switches to "Loads" whenever a load container exists, even if both lists
        ' are empty or the user answers No.
        _WorkPlaceManage.WorkPlace = "Loads"
        'Linienlasten löschen
        If Not _locPos.Loads.LinearLoadList Is Nothing Then
            'Zuerst kontrollieren, ob überhaupt Linienlasten vorhanden sind in der Liste.
            If _locPos.Loads.LinearLoadList.Count > 0 Then
                'Nur wenn etwas in der Liste ist soll gefragt werden 
                'ob es gelöscht werden soll oder nicht.
                ' Each list gets its own question, so answering No keeps that list and its table
                ' unchanged.
                If MessageBox.Show("Sollen die vorhandenen Linienlasten gelöscht werden?", "Bauteilart geändert!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    _locPos.Loads.LinearLoadList.Clear()
                    ' The table refresh comes after the clear so that it reads the emptied list.
                    RefreshLineLoadTable()

                End If
            End If

        End If
        'Einzellasten löschen
        If Not _locPos.Loads.IndividualLoadList Is Nothing Then
            'Zuerst kontrollieren, ob überhaupt Einzellasten vorhanden sind in der Liste.
            If _locPos.Loads.IndividualLoadList.Count > 0 Then
                'Nur wenn etwas in der Liste ist soll gefragt werden 
                'ob es gelöscht werden soll oder nicht.

                If MessageBox.Show("Sollen die vorhandenen Einzellasten gelöscht werden?", "Bauteilart geändert!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    _locPos.Loads.IndividualLoadList.Clear()
                    ' The point-load table is refreshed only when the user chose to delete,
                    ' matching the line-load branch above.
                    RefreshPointLoadTable()
                End If
            End If

        End If
    End If


End Sub
''' <summary>
''' Uses the same guards as deleteLoads but covers line loads only and asks no question. Any
''' existing line loads are lost as soon as this runs.
''' </summary>
Private Sub deleteLineLoadsStrictly()
    If Not _locPos.Loads Is Nothing Then
        _WorkPlaceManage.WorkPlace = "Loads"
        'Linienlasten löschen
        If Not _locPos.Loads.LinearLoadList Is Nothing Then
            'Zuerst kontrollieren, ob überhaupt Linienlasten vorhanden sind in der Liste.
            If _locPos.Loads.LinearLoadList.Count > 0 Then
                    _locPos.Loads.LinearLoadList.Clear()
                    RefreshLineLoadTable()
                End If

            End If
        
    End If


End Sub

''' <summary>
''' Repaints every input from _locPos. The order matters: the design code and its concrete classes
''' come first, the Component2 kind list is filled before it is selected, and the visibility and
''' reinforcement routines run after the component kinds are in place.
''' </summary>
Private Sub RestoreFormValues()

    PositionTextBox.Text = _locPos.Text
    CommentTextBox.Text = _locPos.Comment
    CountNumEdit.Value = _locPos.Count

    'Den Code ermitteln zu dem die gespeicherten Bereiche gehören
    If Me._DesignCode.Code.ID <> Me._locPos.GeneralStatements.DesignCode Then
        ' The stored code is made current only when its ID differs from the one already held,
        ' which avoids rebuilding lists needlessly.
        Me._DesignCode.SetCodeAsString(Me._locPos.GeneralStatements.DesignCode)
        DesignCodeChanged()
    End If
    ' DesignCodeChanged, which calls FillConcreteComboBox, also runs when the first concrete combo
    ' box is still empty. This covers a first load where the IDs already matched, and ensures the
    ' concrete class names written below have items to match.
    If GeoCo1ConClassComboBox.Items.Count = 0 Then
        DesignCodeChanged()
    End If

    ' Each dimension is converted to the main linear unit and formatted with that unit's own
    ' format, the same way ModelPropertyChanged compares them.
    GeoCo1LenNumEdit.Text = _locPos.Geometry.Component1.len(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCo1WidthNumEdit.Text = _locPos.Geometry.Component1.Width(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCo1HightNumEdit.Text = _locPos.Geometry.Component1.Hight(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCo1ConClassComboBox.Text = _locPos.Geometry.Component1.ConcreteClass.Name
    ' The index is taken straight from the enum value, which relies on Component1's combo items
    ' being in UnitKind order.
    GeoCom1UnitKindComboBox.SelectedIndex = _locPos.Geometry.Component1.ConstrUnitKind


    ' Component2's list must be filled before the matching loop below searches it.
    FillGeoCom2UnitKindComboBox()

    GeoCo2LenNumEdit.Text = _locPos.Geometry.Component2.len(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCo2WidthNumEdit.Text = _locPos.Geometry.Component2.Width(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCom2HightNumEdit.Text = _locPos.Geometry.Component2.Hight(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoCo2CoClassComboBox.Text = _locPos.Geometry.Component2.ConcreteClass.Name
    ' Component2 is matched by the item's stored value, not its position. If the kind's integer is
    ' 4 and the item holding 4 sits at index 1, index 1 is selected. If no item matches, the
    ' selection stays as it was.
    For i As Integer = 0 To Me.GeoCom2UnitKindComboBox.Items.Count - 1
        Dim kindItem As HDFrame.ValueListItem = CType(Me.GeoCom2UnitKindComboBox.Items(i), HDFrame.ValueListItem)
        If CInt(kindItem.Value) = CInt(Me._locPos.Geometry.Component2.ConstrUnitKind) Then

            Me.GeoCom2UnitKindComboBox.SelectedIndex = i
            Exit For
        End If
    Next
    GeoUniDisXNumEdit.Text = _locPos.Geometry.UnitJoint.JointDisalignmentX(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    GeoUniDisYNumEdit.Text = _locPos.Geometry.UnitJoint.JointDisalignmentY(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
    FillGeoUnitJointWidthComboBox()

    GeoUniLenNumEdit.Text = _locPos.Geometry.UnitJoint.Length(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

    ' Like Component1's kind, the fire resistance index is set directly from the model value.
    GeoUniFireResComboBox.SelectedIndex = _locPos.Geometry.UnitJoint.FireResistance

    RefreshLineLoadTable()
    RefreshPointLoadTable()

    ' Setting Checked to True raises CheckedChanged, whose handlers write the same mode back to
    ' the model. For any mode other than these two, neither button is touched.
    Select Case _locPos.GeneralStatements.UnitJointCalcMode
        Case GeneralStatements.UnitJointCalcType.AutomaticCalc
            GeoUnitCalcModAutoButton.Checked = True
        Case GeneralStatements.UnitJointCalcType.ManCalc
            GeoUnitCalcModeManButton.Checked = True
    End Select
    ' Runs after both component kinds are selected, because the visibility depends on them.
    CheckUnitJointMode()
    ArmouringComboBoxSetting()
    generalAmouringComboBoxSetting()
    ckBx_generalReinfDiameter.Checked = _locPos.Geometry.UnitJoint.GeneralReinfChecked
    ckbx_ConcretCovEqual.Checked = _locPos.Geometry.IsConcreteCoveringEqual
    ' With equal covering, the inputs are locked and the shared values are shown. Otherwise each
    ' covering is editable on its own.
    If _locPos.Geometry.IsConcreteCoveringEqual Then
        DisableCoCoInput()
        ShowEqualCoCo()
    Else
        EnableCoCoInput()
        ShowUnequalCoCo()
    End If
End Sub

#End Region


#Region "DesignCode Handling"

''' <summary>
''' Finds the current code's position in AvailableCodes by ID and selects the same index in the
''' combo box, which assumes both lists share one order. The index is assigned only when it differs,
''' so no needless selection change is raised. If no ID matches, the combo box keeps its selection,
''' but the model still receives the code ID.
''' </summary>
Private Sub DesignCodeChanged()

    For n As Integer = 0 To _DesignCode.AvailableCodes.Count - 1
        If _DesignCode.Code.ID = _DesignCode.AvailableCodes(n).id Then
            'exact the designcode

            If (Not DesignCodeComboBox.SelectedIndex = n) Then DesignCodeComboBox.selectedindex = n
            Exit For
        End If
    Next

    ' The model is written before the concrete list is refilled, so the model and the combo box
    ' agree on the code.
    _locPos.GeneralStatements.DesignCode = _DesignCode.Code.id
    FillConcreteComboBox()
    SetItemsVisibility()
End Sub

''' <summary>
''' Four country IDs (PL, ITA, A, NL) hide the ASX2 and ASY reinforcement inputs and use the single
''' label "Asx". Every other country shows them and labels the first group "Asx1".
''' </summary>
Private Sub SetItemsVisibility()
    Dim code As CRET.Project.DesignCode = _DesignCode.Code
    Select Case code.ContryID
        Case "PL", "ITA", "A", "NL"
            'all disable 
            Me.GeoBondReeinfCom1ASX2NbIComboBox.Visible = False
            Me.GeoBondReeinfCom1ASX2DmComboBox.Visible = False
            Me.GeoBondReeinfCom2ASX2NbIComboBox.Visible = False
            Me.GeoBondReeinfCom2ASX2DmComboBox.Visible = False
            Me.GeoBondReeinfCom1ASX2NbILabel.Visible = False
            Me.GeoBondReeinfCom1ASX2DmImage.Visible = False
            Me.GeoBondReeinfCom2ASX2NbILabel.Visible = False
            Me.GeoBondReeinfCom2ASX2DmImage.Visible = False
            Me.GeoBondReeinfCom1ASYDmComboBox.Visible = False
            Me.GeoBondReeinfCom1ASYDmImage.Visible = False
            Me.GeoBondReeinfCom1ASYNbIComboBox.Visible = False
            Me.GeoBondReeinfCom1ASZNbILabel.Visible = False
            Me.GeoBondReeinfCom2ASYDmComboBox.Visible = False
            Me.GeoBondReeinfCom2ASYDmImage.Visible = False
            Me.GeoBondReeinfCom2ASYNbIComboBox.Visible = False
            Me.GeoBondReeinfCom2ASYNbILabel.Visible = False
            Me.GeoBondReeinfASYLabel.Visible = False
            Me.GeoBondReeinfASX2Label.Visible = False
            Me.GeoBondReeinfASX1Label.Text = "Asx"
            Me.GeoBondReeinforceASX2TopLabel.Visible = False
            ' The top labels take their texts from the resource file, so they follow the UI
            ' language.
            Me.GeoBondReeinforceASX1TopLabel.Text = My.Resources.HangerReinforcement
            Me.GeoBondReeinforceASYTopLabel.Text = My.Resources.TransverseReinforcement
            Me.GeoBondReeinforceASYTopLabel.Visible = False
        Case Else
            Me.GeoBondReeinfCom1ASX2NbIComboBox.Visible = True
            Me.GeoBondReeinfCom1ASX2DmComboBox.Visible = True
            Me.GeoBondReeinfCom2ASX2NbIComboBox.Visible = True
            Me.GeoBondReeinfCom2ASX2DmComboBox.Visible = True
            Me.GeoBondReeinfCom1ASX2NbILabel.Visible = True
            Me.GeoBondReeinfCom1ASX2DmImage.Visible = True
            Me.GeoBondReeinfCom2ASX2NbILabel.Visible = True
            Me.GeoBondReeinfCom2ASX2DmImage.Visible = True
            Me.GeoBondReeinfCom1ASYDmComboBox.Visible = True
            Me.GeoBondReeinfCom1ASYDmImage.Visible = True
            Me.GeoBondReeinfCom1ASYNbIComboBox.Visible = True
            Me.GeoBondReeinfCom1ASZNbILabel.Visible = True
            Me.GeoBondReeinfCom2ASYDmComboBox.Visible = True
            Me.GeoBondReeinfCom2ASYDmImage.Visible = True
            Me.GeoBondReeinfCom2ASYNbIComboBox.Visible = True
            Me.GeoBondReeinfCom2ASYNbILabel.Visible = True
            Me.GeoBondReeinfASYLabel.Visible = True
            Me.GeoBondReeinfASX2Label.Visible = True
            Me.GeoBondReeinfASX1Label.Text = "Asx1"
            Me.GeoBondReeinforceASX2TopLabel.Visible = True
            Me.GeoBondReeinforceASX1TopLabel.Text = My.Resources.HangerReinforcementAsx1
            Me.GeoBondReeinforceASYTopLabel.Text = My.Resources.TransverseReinforcementAsy
            Me.GeoBondReeinforceASYTopLabel.Visible = True
    End Select
End Sub


Private Sub SetCurrentUnits()

End Sub

''' <summary>
''' With no Handles clause, this runs only if it is attached with AddHandler.
''' </summary>
Private Sub locAppMeasureUnit_MeasureUnitChanged(ByVal sender As Object, ByVal e As EventArgs)
    SetCurrentUnits()
End Sub

#End Region


#Region "Handle Form Buttons"
''' <summary>
''' AcceptResults runs before the overwrite question. The results and status are therefore copied
''' into _locPos even when the user answers No and nothing is stored.
''' </summary>
Private Sub ReceivePositionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceivePositionButton.Click
    'Zuerst kontrollieren, ob das Bauteil vorhanden ist in der entsprechenden bauteilart
    Dim elem As HDFrame.Data.StructureElement = AppData.CurrentComponentContains(PositionTextBox.Text)
    'Before receiving the new values the values from form can put in temporary lists
    AcceptResults()
    If Not elem Is Nothing Then
        If MessageBox.Show(My.Resources.ShouldThePositionBeOverwritten, My.Resources.Note, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            ' Yes replaces the existing element that has the same position text. No returns
            ' without any change to the application data.
            Me.AppData.ReplaceElement(elem, _locPos)
        Else
            Return
        End If
    Else
        ' A position text not yet known to the current component list adds a new element.
        Me.AppData.AddElement(_locPos)

    End If

End Sub

''' <summary>
''' The old results are cleared first. If there is no calculation or result list, the list stays
''' empty and the status is not recomputed.
''' </summary>
Private Sub AcceptResults()
    'Clear the old Result
    _locPos.Results.ThrustThornList.Clear()
    ' The joint width is read in centimetres and stored in an Integer, so a fractional width is
    ' rounded by the conversion.
    Dim jointWidthCm As Integer = _locPos.Geometry.UnitJoint.Width(Measurement.Linear.cm)
    Dim imperfection As Boolean
    ' Both branches set the flag to True, so every result is added with imperfection whatever the
    ' fire resistance.
    If _locPos.Geometry.UnitJoint.FireResistance = UnitJoint.FireResistanceType.Not_required Then
        imperfection = True
    Else
        imperfection = True 'in future could be differencing
    End If
    If Not _Calculation Is Nothing AndAlso Not _Calculation.ResultList Is Nothing Then
        ' The selected index must lie inside the result list. If it does not, no results are
        ' added, and setPositionStatus then reports NotCalculated.
        If _Calculation.ResultList.Count > _Calculation.selectedIndex And _Calculation.selectedIndex >= 0 Then
            For k As Integer = 0 To _Calculation.ResultList(_Calculation.selectedIndex).calcList().Count - 1
                ' Each calculation entry of the selected result is added together with the same
                ' joint width and flag.
                _locPos.Results.ThrustThornList.Add(_Calculation.ResultList(_Calculation.selectedIndex).calcList()(k), jointWidthCm, imperfection)
            Next

        End If
        setPositionStatus()
    End If

End Sub

''' <summary>
''' An empty result list gives NotCalculated. Otherwise the highest load degree decides: 0.95 gives
''' OK, while 1.0 or more gives NotDesigned.
''' </summary>
Private Sub setPositionStatus()

    'setPositionstatus
    If _locPos.Results.ThrustThornList.Count = 0 Then
        'keine Ergebnisse!

        _locPos.setStatus = HDFrame.Data.PositionStatus.NotCalculated
    Else
        'minimale Auslastung
        If _locPos.Results.ThrustThornList.maxLoadDegree < 1.0 Then
            _locPos.setStatus = HDFrame.Data.PositionStatus.OK
        Else
            _locPos.setStatus = HDFrame.Data.PositionStatus.NotDesigned
        End If

    End If
End Sub

''' <summary>
''' The position text reaches the model only after the control validates, that is, when focus leaves
''' it.
''' </summary>
Private Sub PositionTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles PositionTextBox.Validated
    _locPos.Text = PositionTextBox.Text
End Sub

Private Sub CommentTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.Validated
    _locPos.Comment = CommentTextBox.Text
End Sub

''' <summary>
''' The text is converted implicitly on assignment. Input that cannot be converted throws, the
''' message is shown next to the control, and e.Cancel keeps focus there.
''' </summary>
Private Sub CountNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CountNumEdit.Validating

    Try
        _locPos.Count = CountNumEdit.Text
    Catch ex As Exception
        ErrorProvider1.SetError(sender, ex.Message)
        e.Cancel = True
    End Try
End Sub

#End Region


#Region "Handle Visibility of UnitJoint Dimensions"

''' <summary>
''' Whatever UnitJointCalcMode holds, the manual-mode visibility is applied.
''' </summary>
Public Sub CheckUnitJointMode()
    SetComUnitJointModeVisibleMan()

End Sub
''' <summary>
''' Enabled is reset to True first, so only the Case Else branches can disable the joint length. For
''' example, with Component1 ST and Component2 A2S, the first switch reaches Case Else and disables
''' the length edit, the second switch leaves it alone, and the final check shows the label. The
''' edit ends visible but disabled.
''' </summary>
Public Sub SetComUnitJointModeVisibleMan()
    GeoUniLenNumEdit.Enabled = True

    Select Case _locPos.Geometry.Component1.ConstrUnitKind
        Case UnitKind.A2S
            GeoCo1HightNumEdit.Visible = True
            GeoCo1LenNumEdit.Visible = True
            GeoCo1WidthNumEdit.Visible = True
        Case UnitKind.LBZ
            GeoCo1HightNumEdit.Visible = True
            GeoCo1LenNumEdit.Visible = True
            ' LBZ and W hide the width, while FBZ and TBZ hide the height. Every kind keeps its
            ' length edit.
            GeoCo1WidthNumEdit.Visible = False
        Case UnitKind.FBZ
            GeoCo1HightNumEdit.Visible = False
            GeoCo1LenNumEdit.Visible = True
            GeoCo1WidthNumEdit.Visible = True
        Case UnitKind.W
            GeoCo1HightNumEdit.Visible = True
            GeoCo1LenNumEdit.Visible = True
            GeoCo1WidthNumEdit.Visible = False
        Case UnitKind.TBZ
            GeoCo1HightNumEdit.Visible = False
            GeoCo1LenNumEdit.Visible = True
            GeoCo1WidthNumEdit.Visible = True
        ' ST and any other unlisted kind show all three dimensions and lock the joint length.
        Case Else
            GeoCo1HightNumEdit.Visible = True
            GeoCo1LenNumEdit.Visible = True
            GeoCo1WidthNumEdit.Visible = True
            GeoUniLenNumEdit.Visible = True
            GeoUniLenNumEdit.Enabled = False
            'BCS hier unterstellt, das Element wird über BCS analysiert. Es gibt keinen Kraftfluss.
    End Select

    'Hier darf nur für bestimmte Bauteiltypen das Feld nicht sichtbar sein
    Select Case _locPos.Geometry.Component2.ConstrUnitKind
        Case UnitKind.A2S
            GeoCom2HightNumEdit.Visible = True
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = True
        Case UnitKind.LBZ
            GeoCom2HightNumEdit.Visible = True
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = False
        Case UnitKind.FBZ
            GeoCom2HightNumEdit.Visible = False
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = True
        Case UnitKind.W
            GeoCom2HightNumEdit.Visible = True
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = False
        Case UnitKind.TBZ
            GeoCom2HightNumEdit.Visible = False
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = True
        Case Else
            GeoCom2HightNumEdit.Visible = True
            GeoCo2LenNumEdit.Visible = True
            GeoCo2WidthNumEdit.Visible = True
            GeoUniLenNumEdit.Visible = True
            GeoUniLenNumEdit.Enabled = False
            'BCS hier unterstellt, das Element wird über BCS analysiert. Es gibt keinen Kraftfluss.
    End Select
    'Only if there is no Beamelement the button should be visible.
    If Not (_locPos.Geometry.Component2.ConstrUnitKind = UnitKind.ST And _locPos.Geometry.Component1.ConstrUnitKind = UnitKind.ST) Then
        GeoUniLenIndexLabel.Visible = True
        GeoUniLenNumEdit.Visible = True
    End If
End Sub

''' <summary>
''' Shows every dimension edit and label, and keeps the joint length visible but not editable.
''' </summary>
Public Sub SetComUnitJointModeVisibleAut()
    GeoCo1HightNumEdit.Visible = True
    GeoCo1LenNumEdit.Visible = True
    GeoCo1WidthNumEdit.Visible = True

    GeoCom1HightLabel.Visible = True
    GeoCom1LenLabel.Visible = True
    GeoCom1WidthLabel.Visible = True

    GeoCo2LenNumEdit.Visible = True
    GeoCo2WidthNumEdit.Visible = True
    GeoCom2HightNumEdit.Visible = True

    GeoUniDisXIndexLabel.Visible = True
    GeoUniDisXNumEdit.Visible = True

    GeoUniDisYIndexLabel.Visible = True
    GeoUniDisYNumEdit.Visible = True

    GeoUniLenIndexLabel.Visible = True
    GeoUniLenNumEdit.Visible = True
    GeoUniLenNumEdit.Enabled = False
End Sub

''' <summary>
''' CheckedChanged also fires on the button being unchecked, so the mode is written only by the
''' button that becomes checked.
''' </summary>
Private Sub GeoUnitCalcModeManButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoUnitCalcModeManButton.CheckedChanged
    If GeoUnitCalcModeManButton.Checked = True Then
        _locPos.GeneralStatements.UnitJointCalcMode = CRET.Project.GeneralStatements.UnitJointCalcType.ManCalc
    End If
End Sub

Private Sub GeoUnitCalcModAutoButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoUnitCalcModAutoButton.CheckedChanged
    If GeoUnitCalcModAutoButton.Checked = True Then
        _locPos.GeneralStatements.UnitJointCalcMode = CRET.Project.GeneralStatements.UnitJointCalcType.AutomaticCalc
    End If
End Sub
#End Region


    ''' <summary>
    ''' Every tab button finds its TabControl through a tab page's Parent. It then steps from the
    ''' currently selected tab, not from the page the button sits on, and stays within the range 0
    ''' to TabCount - 1.
    ''' </summary>
    Private Sub OptionBackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionBackButton.Click

        Dim parentTabControl As TabControl = tp_options.Parent
        If parentTabControl.SelectedIndex > 0 Then
            parentTabControl.SelectedIndex -= 1
        End If

    End Sub

    Private Sub GeometryBackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeometryBackButton.Click

        ' GeometryBackButton and GeometryContinueButton both reach the TabControl through
        ' tp_loads, and GeometryForwardButton and GeometriesBackButton through tp_geometry.
        Dim parentTabControl As TabControl = tp_loads.Parent
        If parentTabControl.SelectedIndex > 0 Then
            parentTabControl.SelectedIndex -= 1
        End If


    End Sub

    Private Sub GeometryContinueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeometryContinueButton.Click
        Dim parentTabControl As TabControl = tp_loads.Parent
        If parentTabControl.SelectedIndex < parentTabControl.TabCount - 1 Then
            parentTabControl.SelectedIndex += 1
        End If

    End Sub

    Private Sub GeometryForwardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeometryForwardButton.Click
        ' On the last tab, the index stays unchanged and the forward click does nothing.
        Dim parentTabControl As TabControl = tp_geometry.Parent
        If parentTabControl.SelectedIndex < parentTabControl.TabCount - 1 Then
            parentTabControl.SelectedIndex += 1
        End If


    End Sub

    Private Sub GeometriesBackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeometriesBackButton.Click
        Dim parentTabControl As TabControl = tp_geometry.Parent
        If parentTabControl.SelectedIndex > 0 Then
            parentTabControl.SelectedIndex -= 1
        End If


    End Sub

    Private Sub GenerallyForwardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerallyForwardButton.Click
        Dim parentTabControl As TabControl = tp_general.Parent
        If parentTabControl.SelectedIndex < parentTabControl.TabCount - 1 Then
            parentTabControl.SelectedIndex += 1
        End If


    End Sub

    Private Sub ReinforcementBackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReinforcementBackButton.Click
        ' On the first tab, the index stays at 0 and the back click does nothing.
        Dim parentTabControl As TabControl = tp_armouring.Parent
        If parentTabControl.SelectedIndex > 0 Then
            parentTabControl.SelectedIndex -= 1
        End If

    End Sub


End Class
