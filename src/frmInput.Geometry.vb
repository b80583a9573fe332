' Editing of the geometry tab for the two components of the current position
' (_locPos.Geometry.Component1 and Component2). Text boxes write into the model only on
' Validating, in the main linear unit of _locMeasureUnit; a bad entry shows its message through
' ErrorProvider1 and keeps focus on the box. Combo boxes are rebuilt from the UnitKind enum,
' UnitKindFilter and the design code, and the model's current value is reselected; that selection
' raises the combo's change handler, which writes the value back. Changing Component1's unit kind
' rebuilds Component2's list. The fill methods need _locPos, _DesignCode and _locMeasureUnit to be
' set beforehand.
#Region "   Imports"

Imports CRET.Interfaces
Imports CRET.Project
Imports HDFrame.Measurement
Imports HDFrame.Common
Imports HDFrame.Windows
Imports HDFrame.Data

#End Region

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling, HDFrame.Common.IView

#Region "   Event handling on GeoTab"

    ''' <summary>
    ''' Advances the tab control that hosts tp_armouring by one page.
    ''' </summary>
    Private Sub btn_ReinfContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ReinfContinue.Click
        'Move to next tab
        Dim tab As TabControl = CType(tp_armouring.Parent, TabControl)
        ' The guard stops the index from being pushed past the last page, so on the final tab the
        ' click does nothing.
        If tab.SelectedIndex < tab.TabCount - 1 Then
            tab.SelectedIndex += 1
        End If
    End Sub

    ''' <summary>
    ''' Every Validating handler below follows the same pattern. It parses the box text and writes
    ''' it to the model in the main linear unit. If the text cannot be converted, or the model's
    ''' setter throws, the handler cancels validation.
    ''' </summary>
    Private Sub GeoCo1LenNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo1LenNumEdit.Validating
        Try
            ' CType to Double throws on empty or non-numeric text, so a blank box counts as an
            ' error, not as zero.
            _locPos.Geometry.Component1.len(_locMeasureUnit.MainLinearUnit) = CType(GeoCo1LenNumEdit.Text, Double)
        Catch ex As Exception
            ' The exception message is attached to the sending control itself, so each box carries
            ' its own error marker.
            ErrorProvider1.SetError(sender, ex.Message)
            ' Setting Cancel keeps the focus in the box until the value is accepted.
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same parse, write and cancel pattern as the length box, for Component1's width.
    ''' </summary>
    Private Sub GeoCo1WidthNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo1WidthNumEdit.Validating
        Try
            _locPos.Geometry.Component1.Width(_locMeasureUnit.MainLinearUnit) = CType(GeoCo1WidthNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same parse, write and cancel pattern, for Component1's height.
    ''' </summary>
    Private Sub GeoCo1HightNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo1HightNumEdit.Validating
        Try
            _locPos.Geometry.Component1.Hight(_locMeasureUnit.MainLinearUnit) = CType(GeoCo1HightNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes Component1's upper concrete cover. These boxes are disabled while the equal-cover
    ''' checkbox is checked.
    ''' </summary>
    Private Sub GeoCo1CoCoUpNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo1CoCoUpNumEdit.Validating
        Try
            _locPos.Geometry.Component1.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit) = CType(GeoCo1CoCoUpNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes Component1's lower concrete cover, following the same rules as the upper one.
    ''' </summary>
    Private Sub GeoCo1CoCoDownNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo1CoCoDownNumEdit.Validating
        Try
            _locPos.Geometry.Component1.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit) = CType(GeoCo1CoCoDownNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    Private Sub GeoCo1ConClassComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoCo1ConClassComboBox.SelectedIndexChanged

        ' Stores the selected Concrete object itself. The combo items are the design code's
        ' Concrete entries added by FillConcreteComboBox.
        _locPos.Geometry.Component1.ConcreteClass = CType(GeoCo1ConClassComboBox.SelectedItem, Concrete)

    End Sub


    ''' <summary>
    ''' Handles a unit-kind choice for Component1. The kind is stored first, and then the dimension
    ''' boxes are refreshed from the model.
    ''' </summary>
    Private Sub GeoCom1UnitKindComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoCom1UnitKindComboBox.SelectedIndexChanged
        ' Calling this method directly with Nothing arguments makes it do nothing. Events raised
        ' by the combo pass both arguments.
        If Not sender Is Nothing AndAlso Not e Is Nothing Then
            ' The comparison prevents a reselection of the stored kind from rebuilding
            ' Component2's list again.
            If Not _locPos.Geometry.Component1.ConstrUnitKind = CInt(CType(GeoCom1UnitKindComboBox.SelectedItem, HDFrame.ValueListItem).Value) Then
                _locPos.Geometry.Component1.ConstrUnitKind = CInt(CType(GeoCom1UnitKindComboBox.SelectedItem, HDFrame.ValueListItem).Value)
                ' Component2's choices come from UnitKindFilter, so that list is rebuilt after
                ' every change of Component1's kind.
                FillGeoCom2UnitKindComboBox()

            End If
            ' The boxes are reloaded from the model rather than kept, so they show whatever
            ' length, width and height the component holds after the kind change.
            GeoCo1LenNumEdit.Text = _locPos.Geometry.Component1.len(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            GeoCo1WidthNumEdit.Text = _locPos.Geometry.Component1.Width(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            GeoCo1HightNumEdit.Text = _locPos.Geometry.Component1.Hight(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            CheckUnitJointMode()
        End If
    End Sub

    ''' <summary>
    ''' Builds Component1's unit-kind list from every UnitKind value except NotDefined, then selects
    ''' the model's stored kind.
    ''' </summary>
    Private Sub FillGeoCom1UnitKindComboBox()
        GeoCom1UnitKindComboBox.Items.Clear()

        Dim isFinded As Boolean = False
        ' nr counts only the items actually added. It matches the combo index even though
        ' NotDefined is skipped. For example, if NotDefined is the first enum value and the stored
        ' kind is the third, found becomes 1.
        Dim nr As Integer = 0
        Dim found As Integer = 0
        For Each unit As UnitKind In System.Enum.GetValues(GetType(UnitKind))
            If Not unit = UnitKind.NotDefined Then

                Dim unitItem As New HDFrame.ValueListItem
                ' The display text is looked up in the resources using the enum value's
                ' description as the key. The enum value itself is kept as the item's Value.
                unitItem.Text = My.Resources.ResourceManager.GetString(HDFrame.DescriptionAttribute.GetDescription(unit))
                unitItem.Value = unit

                GeoCom1UnitKindComboBox.Items.Add(unitItem)
                If _locPos.Geometry.Component1.ConstrUnitKind = unit Then
                    isFinded = True
                    found = nr
                End If
                nr += 1
            End If
        Next

        ' Setting SelectedIndex raises SelectedIndexChanged. The handler then writes the kind to
        ' Component1 if it differs and refreshes the dimension boxes.
        If isFinded Then
            GeoCom1UnitKindComboBox.SelectedIndex = found
        Else
            ' If the stored kind is not in the list, the first item is selected and its kind
            ' replaces the stored one through the change handler. At least one kind other than
            ' NotDefined must exist for index 0 to be valid.
            GeoCom1UnitKindComboBox.SelectedIndex = 0
        End If

        ' Joint mode is checked again after the list is rebuilt.
        CheckUnitJointMode()
    End Sub

    ''' <summary>
    ''' Same parse, write and cancel pattern as Component1, for Component2's length.
    ''' </summary>
    Private Sub GeoCo2LenNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo2LenNumEdit.Validating
        Try
            _locPos.Geometry.Component2.len(_locMeasureUnit.MainLinearUnit) = CType(GeoCo2LenNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for Component2's width.
    ''' </summary>
    Private Sub GeoCo2WidthNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo2WidthNumEdit.Validating
        Try
            _locPos.Geometry.Component2.Width(_locMeasureUnit.MainLinearUnit) = CType(GeoCo2WidthNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for Component2's height.
    ''' </summary>
    Private Sub GeoCom2HightNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCom2HightNumEdit.Validating
        Try
            _locPos.Geometry.Component2.Hight(_locMeasureUnit.MainLinearUnit) = CType(GeoCom2HightNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes Component2's upper cover. The box is disabled in equal-cover mode.
    ''' </summary>
    Private Sub GeoCo2CoCoUpNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo2CoCoUpNumEdit.Validating
        Try
            _locPos.Geometry.Component2.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit) = CType(GeoCo2CoCoUpNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes Component2's lower cover. The box is disabled in equal-cover mode.
    ''' </summary>
    Private Sub GeoCo2CoCoDownNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo2CoCoDownNumEdit.Validating
        Try
            _locPos.Geometry.Component2.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit) = CType(GeoCo2CoCoDownNumEdit.Text, Double)
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected Concrete object as Component2's concrete class.
    ''' </summary>
    Private Sub GeoCo2CoClassComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoCo2CoClassComboBox.SelectedIndexChanged
        _locPos.Geometry.Component2.ConcreteClass = CType(GeoCo2CoClassComboBox.SelectedItem, Concrete)
    End Sub

    ''' <summary>
    ''' Mirrors the Component1 handler, except that no other list is rebuilt afterwards.
    ''' </summary>
    Private Sub GeoCom2UnitKindComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoCom2UnitKindComboBox.SelectedIndexChanged
        If Not sender Is Nothing AndAlso Not e Is Nothing Then
            ' The kind is written only when it differs from the stored one.
            If Not _locPos.Geometry.Component2.ConstrUnitKind = CInt(CType(GeoCom2UnitKindComboBox.SelectedItem, HDFrame.ValueListItem).Value) Then
                _locPos.Geometry.Component2.ConstrUnitKind = CInt(CType(GeoCom2UnitKindComboBox.SelectedItem, HDFrame.ValueListItem).Value)
            End If
            ' Length, width and height are reloaded from the model so the boxes match the
            ' component after a kind change.
            GeoCo2LenNumEdit.Text = _locPos.Geometry.Component2.len(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            GeoCo2WidthNumEdit.Text = _locPos.Geometry.Component2.Width(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            GeoCom2HightNumEdit.Text = _locPos.Geometry.Component2.Hight(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
            CheckUnitJointMode()
        End If
    End Sub

    ''' <summary>
    ''' Builds Component2's unit-kind list from the list UnitKindFilter.GetInstance.GetList returns
    ''' at the time of the call, skipping NotDefined.
    ''' </summary>
    Private Sub FillGeoCom2UnitKindComboBox()
        GeoCom2UnitKindComboBox.Items.Clear()

        Dim unitKinds As List(Of UnitKind) = UnitKindFilter.GetInstance.GetList

        Dim isFinded As Boolean = False
        Dim nr As Integer = 0
        Dim found As Integer = 0
        ' As in the Component1 list, nr counts only the added items, so found is the combo index
        ' of the stored kind.
        For Each unit As UnitKind In unitKinds
            If Not unit = UnitKind.NotDefined Then

                Dim unitItem As New HDFrame.ValueListItem
                unitItem.Text = My.Resources.ResourceManager.GetString(HDFrame.DescriptionAttribute.GetDescription(unit))
                unitItem.Value = unit

                GeoCom2UnitKindComboBox.Items.Add(unitItem)

                If _locPos.Geometry.Component2.ConstrUnitKind = unit Then
                    isFinded = True
                    found = nr
                End If
                nr += 1
            End If
        Next

        If isFinded Then
            ' Items.Clear left no selection, so assigning found raises SelectedIndexChanged. The
            ' handler then stores the kind and refreshes Component2's dimension boxes.
            If Not GeoCom2UnitKindComboBox.SelectedIndex = found Then
                GeoCom2UnitKindComboBox.SelectedIndex = found
            End If
        Else
            ' If the filtered list does not contain Component2's current kind, index 0 is selected
            ' and that first kind is written into Component2 by the change handler. An empty
            ' filtered list leaves nothing for index 0 to select.
            GeoCom2UnitKindComboBox.SelectedIndex = 0
        End If

        CheckUnitJointMode()
    End Sub

    ''' <summary>
    ''' The single cover box is visible only in equal-cover mode. It writes one value to the
    ''' ConcreteCovering of both components.
    ''' </summary>
    Private Sub GeoCo2CoCoNumEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoCo2CoCoNumEdit.Validating
        Try
            Dim value As Double = CType(GeoCo2CoCoNumEdit.Text, Double)
            ' Component2 is written before Component1. If Component2's setter throws, Component1
            ' keeps its previous covering.
            _locPos.Geometry.Component2.ConcreteCovering(_locMeasureUnit.MainLinearUnit) = value
            _locPos.Geometry.Component1.ConcreteCovering(_locMeasureUnit.MainLinearUnit) = value
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Switches between one shared cover value and four separate upper and lower values. The model
    ''' flag is set after the display has been updated.
    ''' </summary>
    Private Sub ckbx_ConcretCovEqual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbx_ConcretCovEqual.CheckedChanged
        ' The controls are toggled before the null checks, so the display changes even when no
        ' position or geometry is loaded. Only the model flag is skipped then.
        If Not ckbx_ConcretCovEqual.Checked Then
            EnableCoCoInput()
            ShowUnequalCoCo()
            If _locPos Is Nothing Then Return
            If _locPos.Geometry Is Nothing Then Return
            _locPos.Geometry.IsConcreteCoveringEqual = False
        End If
        ' A separate If is used rather than Else. Neither branch changes Checked, so only one of
        ' them runs per event.
        If ckbx_ConcretCovEqual.Checked Then
            DisableCoCoInput()
            ShowEqualCoCo()
            If _locPos Is Nothing Then Return
            If _locPos.Geometry Is Nothing Then Return
            _locPos.Geometry.IsConcreteCoveringEqual = True
        End If
    End Sub

    ''' <summary>
    ''' Unequal mode: the four upper and lower boxes become editable and the shared box is hidden.
    ''' </summary>
    Private Sub EnableCoCoInput()

        GeoCo1CoCoDownNumEdit.Enabled = True
        GeoCo1CoCoUpNumEdit.Enabled = True
        GeoCo2CoCoUpNumEdit.Enabled = True
        GeoCo2CoCoDownNumEdit.Enabled = True
        GeoCo2CoCoNumEdit.Visible = False
    End Sub

    ''' <summary>
    ''' Equal mode: the four boxes are locked and the shared box is shown instead.
    ''' </summary>
    Private Sub DisableCoCoInput()
        GeoCo1CoCoDownNumEdit.Enabled = False
        GeoCo1CoCoUpNumEdit.Enabled = False
        GeoCo2CoCoUpNumEdit.Enabled = False
        GeoCo2CoCoDownNumEdit.Enabled = False
        GeoCo2CoCoNumEdit.Visible = True
    End Sub

    ''' <summary>
    ''' Spreads Component1's ConcreteCovering to the upper and lower covers of both components, then
    ''' displays it in all five boxes.
    ''' </summary>
    Private Sub ShowEqualCoCo()
        ' Only _Comp1 is checked. _Comp2 is used as well and must be set whenever _Comp1 is.
        If _Comp1 Is Nothing Then Return

        ' Component1's covering is the source value. For example, a covering of 30 sets all four
        ' upper and lower covers to 30.
        Dim cover As Double = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit)


        _Comp1.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit) = cover
        _Comp1.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit) = cover
        _Comp2.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit) = cover
        _Comp2.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit) = cover

        ' Each box is filled from _Comp1's covering, which now equals every value just written.
        GeoCo1CoCoUpNumEdit.Text = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        GeoCo1CoCoDownNumEdit.Text = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

        GeoCo2CoCoUpNumEdit.Text = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        GeoCo2CoCoDownNumEdit.Text = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

        GeoCo2CoCoNumEdit.Text = _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

    End Sub

    ''' <summary>
    ''' Derives the shared covering from the smallest of the four upper and lower covers, then shows
    ''' each component's own upper and lower values.
    ''' </summary>
    Private Sub ShowUnequalCoCo()
        If _Comp1 Is Nothing Then Return

        ' Example: Component1 up 25 and down 30 gives 25. Component2 up 35 and down 40 gives 35.
        ' The overall minimum is 25, which becomes the covering of both components.
        Dim mincover1 As Double = Math.Min(_Comp1.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit), _Comp1.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit))
        Dim mincover2 As Double = Math.Min(_Comp2.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit), _Comp2.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit))
        Dim mincover As Double = Math.Min(mincover1, mincover2)

        'ConCov uses for shearing, therefore, it should be equal to mincover
        _Comp1.ConcreteCovering(_locMeasureUnit.MainLinearUnit) = mincover
        ' The upper and lower covers themselves are left unchanged. Only the shared covering is
        ' replaced.
        _Comp2.ConcreteCovering(_locMeasureUnit.MainLinearUnit) = mincover

        GeoCo1CoCoUpNumEdit.Text = _Comp1.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        GeoCo1CoCoDownNumEdit.Text = _Comp1.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

        GeoCo2CoCoUpNumEdit.Text = _Comp2.ConcreteCoveringUp(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))
        GeoCo2CoCoDownNumEdit.Text = _Comp2.ConcreteCoveringDown(_locMeasureUnit.MainLinearUnit).ToString(_locMeasureUnit.Format(_locMeasureUnit.MainLinearUnit))

    End Sub

    ''' <summary>
    ''' Fills both concrete-class combos with the design code's Concrete list and reselects each
    ''' component's class by name.
    ''' </summary>
    Private Sub FillConcreteComboBox()

        Dim comp As Component
        Dim combo As ComboBox
        ' _DesignCode.Code is cast to DesignCode, which supplies both the concrete list and the
        ' country rules used below.
        Dim code As DesignCode = CType(_DesignCode.Code, DesignCode)
        Dim IsFound As Boolean = False

        ' Pass 1 handles Component1 and its combo, and pass 2 handles Component2 and its combo.
        For i As Integer = 1 To 2
            IsFound = False
            If i = 1 Then
                combo = GeoCo1ConClassComboBox
                comp = _locPos.Geometry.Component1
            Else
                combo = GeoCo2CoClassComboBox
                comp = _locPos.Geometry.Component2
            End If

            ' The items are the Concrete objects themselves, so the combo index j is the same as
            ' the list index j.
            combo.Items.Clear()
            For j As Integer = 0 To code.Concrete.Count - 1
                combo.Items.Add(code.Concrete(j))
            Next

            If Not comp.ConcreteClass Is Nothing Then
                For j As Integer = 0 To code.Concrete.Count - 1
                    ' The match is by Name, not by reference, so a class loaded separately from
                    ' the design code is still found.
                    If code.Concrete(j).Name = comp.ConcreteClass.Name Then
                        combo.SelectedIndex = j
                        IsFound = True
                        Exit For
                    End If
                Next
            End If
            ' A missing or unknown class falls back to the first concrete. The change handler then
            ' stores it in the component, and an empty concrete list leaves nothing for index 0 to
            ' select.
            If Not IsFound Then
                combo.SelectedIndex = 0
            End If
        Next

    End Sub


    ''' <summary>
    ''' Fills and presets the bar-count and diameter combos for six slots: ASX1, ASY and ASX2 of
    ''' Component1 (slots 1 to 3) and of Component2 (slots 4 to 6).
    ''' </summary>
    Private Sub ArmouringComboBoxSetting()

        Dim useReinf1 As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring
        Dim useReinf2 As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring
        ' The list counts gate each lookup. Slot k of a component is read only if that component's
        ' list has at least k entries. Otherwise locReinfPos stays Nothing and the combos are
        ' filled but not preset.
        Dim countUsereinf1 As Integer = useReinf1.Count
        Dim countUsereinf2 As Integer = useReinf2.Count
        Dim locReinfPos As ReinforcementPosition = Nothing
        Dim Dcode As DesignCode = CType(_DesignCode.Code, DesignCode)

        For i As Integer = 1 To 6
            Dim NbIComboBox As ComboBox
            Dim DmComboBox As ComboBox
            locReinfPos = Nothing
            Select Case i
                Case 1
                    NbIComboBox = GeoBondReeinfCom1ASX1NbIComboBox1
                    DmComboBox = GeoBondReeinfCom1ASX1DmComboBox
                    ' Slot 1 needs at least one entry in Component1's list before the position is
                    ' looked up by the name ASX1.
                    If countUsereinf1 >= i Then locReinfPos = useReinf1.GetReinforcementPosition("ASX1")

                Case 2
                    NbIComboBox = GeoBondReeinfCom1ASYNbIComboBox
                    DmComboBox = GeoBondReeinfCom1ASYDmComboBox
                    ' ASY is looked up only if Component1's list has at least two entries.
                    If countUsereinf1 >= i Then locReinfPos = useReinf1.GetReinforcementPosition("ASY")

                Case 3
                    NbIComboBox = GeoBondReeinfCom1ASX2NbIComboBox
                    DmComboBox = GeoBondReeinfCom1ASX2DmComboBox
                    If countUsereinf1 >= i Then

                        ' For these country codes, ASX2 is not read from the list. A fresh
                        ' position with zero bars is used instead, so the slot is preset to zero
                        ' bars.
                        Select Case Dcode.ContryID
                            Case "PL", "ITA", "A", "NL"
                                'there is no ASX2 reinforcement (only symmetrical one)
                                locReinfPos = New ReinforcementPosition
                                ' Zero bars matches the first entry offered to non-ASY combos for
                                ' these countries only if that entry is zero.
                                ' FillArmouringComboBox offers 2 to 10 there, so the setter
                                ' decides what is shown.
                                locReinfPos.NumberOfItems = 0
                            Case Else
                                locReinfPos = useReinf1.GetReinforcementPosition("ASX2")
                        End Select
                    End If

                Case 4
                    NbIComboBox = GeoBondReeinfCom2ASX1NbIComboBox
                    DmComboBox = GeoBondReeinfCom2ASX1DmComboBox
                    ' i - 3 maps slots 4 to 6 onto positions 1 to 3 of Component2's list, using
                    ' the same count rule as Component1.
                    If countUsereinf2 >= i - 3 Then locReinfPos = useReinf2.GetReinforcementPosition("ASX1")

                Case 5
                    NbIComboBox = GeoBondReeinfCom2ASYNbIComboBox
                    DmComboBox = GeoBondReeinfCom2ASYDmComboBox
                    If countUsereinf2 >= i - 3 Then locReinfPos = useReinf2.GetReinforcementPosition("ASY")

                Case Else
                    NbIComboBox = GeoBondReeinfCom2ASX2NbIComboBox
                    DmComboBox = GeoBondReeinfCom2ASX2DmComboBox
                    ' Component2's ASX2 follows the same country rule as Component1's ASX2.
                    If countUsereinf2 >= i - 3 Then
                        Select Case Dcode.ContryID

                            Case "PL", "ITA", "A", "NL"
                                'there is no ASX2 reinforcement (only symmetrical one)
                                locReinfPos = New ReinforcementPosition
                                locReinfPos.NumberOfItems = 0

                            Case Else
                                locReinfPos = useReinf2.GetReinforcementPosition("ASX2")
                        End Select
                    End If
            End Select

            'fill armouringcombobox (nb and dm) for specific area
            FillArmouringComboBox(NbIComboBox, DmComboBox, DCode)


            'fill Nb and Dm specific user reinforcement
            If Not locReinfPos Is Nothing Then

                'setting the number of current reinforcement bars (used by user bar.nb<>0) --> only for these components which are in Userproject
                setUserdefinedReinforcementBarCount(locReinfPos, NbIComboBox)

                'setting the current ReinfDiameter (used by user bar.nb<>0) --> only for these components which are in Userproject
                setUserdefinedReinforcementDiameter(locReinfPos, DCode, DmComboBox)

                ' This runs once for each slot that has a position, so it can run up to six times
                ' in one pass.
                SetUserReinforcementChecked()

            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills a bar-count combo and a diameter combo for one slot, according to the design code's
    ''' country.
    ''' </summary>
    Public Sub FillArmouringComboBox(ByVal NbiComboBox As ComboBox, _
                                     ByVal DmComboBox As ComboBox, _
                                     ByVal DCode As DesignCode)
        NbiComboBox.Items.Clear()
        DmComboBox.Items.Clear()

        ' The ASY combos are recognised by comparing control names with the two ASY combos. Every
        ' other combo is treated as an ASX combo.
        Select Case DCode.ContryID
            Case "PL", "ITA", "A", "NL"
                For intI As Integer = 0 To 10
                    ' For PL, ITA, A and NL, the ASY combos get the counts 0 to 10, which is 11
                    ' items.
                    If NbiComboBox.Name = GeoBondReeinfCom1ASYNbIComboBox.Name Then
                        NbiComboBox.Items.Add(intI)
                    ElseIf NbiComboBox.Name = GeoBondReeinfCom2ASYNbIComboBox.Name Then
                        NbiComboBox.Items.Add(intI)
                    ElseIf intI < 5 Then
                        ' For PL, ITA, A and NL, the ASX combos get only even counts from the
                        ' first five passes: 2, 4, 6, 8 and 10.
                        NbiComboBox.Items.Add(2 * (intI + 1))
                    End If
                Next
            Case Else
                ' For all other countries, the ASY combos get 1 to 11 and the ASX combos get the
                ' even counts 2 to 22, eleven items each.
                For intI As Integer = 0 To 10
                    If NbiComboBox.Name = GeoBondReeinfCom1ASYNbIComboBox.Name Then
                        NbiComboBox.Items.Add(intI + 1)
                    ElseIf NbiComboBox.Name = GeoBondReeinfCom2ASYNbIComboBox.Name Then
                        NbiComboBox.Items.Add(intI + 1)
                    Else
                        NbiComboBox.Items.Add(2 * (intI + 1))
                    End If
                Next

        End Select

        ' The diameter combo gets every entry of the design code's bar-diameter list, in list
        ' order.
        For intI As Integer = 0 To DCode.BarDiameterList.Count - 1
            DmComboBox.Items.Add(DCode.BarDiameterList(intI))
        Next
    End Sub


#End Region

End Class
