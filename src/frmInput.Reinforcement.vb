' Binds the reinforcement, unit joint geometry, fire resistance and design code inputs of the form
' to the position model held in _locPos. Checkbox handlers switch between one general bar diameter
' for the whole joint and per-component user-defined bars, enabling or disabling controls and
' setting flags in the model. Fill routines rebuild a combobox's items and then select the entry
' that matches the model, falling back to a fixed index. Selection and validation handlers write
' the chosen value back into the model, usually only when it differs. The combos must be filled
' before the selection routines run, and _locPos must be assigned before the per-position combos
' raise SelectedIndexChanged, because those handlers read it without a check.
Imports HDFrame
Imports HDFrame.Globalization
Imports CRET.Project

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region "Plate Interface"


#End Region

#End Region


#Region "Input Method"

    ''' <summary>
    ''' Set User Defined Combobox Nb
    ''' </summary>
    ''' <param name="ReinfPos"></param>
    ''' <param name="NbiComboBox"></param>
    ''' <remarks></remarks>
    Public Sub setUserdefinedReinforcementBarCount(ByVal ReinfPos As ReinforcementPosition, ByVal NbiComboBox As ComboBox)

        ' Only consulted after the loop finishes, because a match returns from the method at once.
        Dim found As Boolean = False

        ' With no position the current selection is left untouched, unlike the diameter routine,
        ' which then resets to the first entry.
        If Not (ReinfPos Is Nothing) Then
            Dim selectedNb As Integer = ReinfPos.NumberOfItems
            'now compare the theoretical possible values
            Dim i As Integer
            ' Each item is converted with CInt, so the combobox must hold numeric items. The first
            ' item equal to the model count is selected. Example: items 1, 2, 3 and NumberOfItems
            ' = 2 selects index 1.
            For i = 0 To NbiComboBox.Items.Count - 1
                If CInt(NbiComboBox.Items.Item(i)) = selectedNb Then
                    NbiComboBox.SelectedIndex = i
                    found = True
                    Exit Sub
                End If
            Next

            'if the number could not be found
            If Not found Then
                ' No item matched, so the first entry is shown; the combobox needs at least one
                ' item for this assignment to succeed.
                NbiComboBox.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set User Defined Combobox Diameter
    ''' </summary>
    ''' <param name="ReinfPos"></param>
    ''' <param name="DCode"></param>
    ''' <param name="DmComboBox"></param>
    ''' <remarks></remarks>
    Public Sub setUserdefinedReinforcementDiameter(ByVal ReinfPos As ReinforcementPosition, ByVal DCode As DesignCode, ByVal DmComboBox As ComboBox)



        Dim found As Boolean = False
        'get the selectedvalue
        If Not (ReinfPos Is Nothing) Then

            ' The model diameter is read in millimetres, the unit in which BarDiameterList is
            ' compared.
            Dim selectedDm As Double = ReinfPos.Diameter(Measurement.Linear.mm)
            'assume default setting
            If selectedDm >= 6 Then

                ' Without a design code there is nothing to compare against, so the method returns
                ' and the selection is left as it was.
                If DCode Is Nothing Then
                    Exit Sub
                End If

                'loop through, and compare
                Dim i As Integer
                ' The loop index is used directly as the combobox index, so the combobox must list
                ' the diameters in exactly the order of BarDiameterList. Example: list 8, 10, 12
                ' and a model diameter of 10 selects index 1. The comparison is exact, with no
                ' tolerance.
                For i = 0 To DCode.BarDiameterList.Count - 1

                    If Not DCode.BarDiameterList(i) = selectedDm Then
                        Continue For
                    End If

                    DmComboBox.SelectedIndex = i
                    found = True
                    Exit Sub

                Next i
            End If
        End If

        'failed
        If Not found Then
            ' Reached when there is no position, the diameter is below 6 mm, or no exact match
            ' exists; each of these selects the first diameter.
            DmComboBox.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies the model's user-reinforcement flags into the two checkboxes. A checkbox is assigned
    ''' only when it disagrees with the model, so CheckedChanged runs only for a real change. That
    ''' handler then fades the inputs and updates the general-diameter controls. Component 1 is
    ''' synchronised first, so its handler still sees the checkbox state of component 2 from before
    ''' this call.
    ''' </summary>
    Public Sub SetUserReinforcementChecked()
        If _locPos.Geometry.Component1.Armouring.UserReinforcementchecked <> ckBx_comp1userdefReinfchecked.Checked Then
            If _locPos.Geometry.Component1.Armouring.UserReinforcementchecked = True Then
                ckBx_comp1userdefReinfchecked.Checked = True
            Else
                ckBx_comp1userdefReinfchecked.Checked = False
            End If
        End If
        If _locPos.Geometry.Component2.Armouring.UserReinforcementchecked <> ckBx_Comp2UserdefReinfchecked.Checked Then
            If _locPos.Geometry.Component2.Armouring.UserReinforcementchecked = True Then
                ckBx_Comp2UserdefReinfchecked.Checked = True
            Else
                ckBx_Comp2UserdefReinfchecked.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggle the General Reinforcementcombobox if the option is checked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ckBx_generalReinfDiameter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBx_generalReinfDiameter.CheckedChanged
        ' CheckedChanged can fire while the form is built, before a model is assigned.
        If _locPos Is Nothing Then Exit Sub

        ' Enabling the general diameter greys out both components' inputs and locks their
        ' checkboxes. It does not clear their Checked state or the user-reinforcement flags in the
        ' model.
        If ckBx_generalReinfDiameter.Checked Then
            Comp1InputFadeout()
            Comp2InputFadeout()

            'Activate Global diameter
            _locPos.Geometry.UnitJoint.GeneralReinfChecked = True

            cbBx_generalReinfDiameter.Enabled = True
            'set image
            Me.generalReinfDiameterImage.Image = My.Resources.DiameterChar
            ckBx_comp1userdefReinfchecked.Enabled = False
            ckBx_Comp2UserdefReinfchecked.Enabled = False
        Else
            'Deactivate the global diameter
            _locPos.Geometry.UnitJoint.GeneralReinfChecked = False
            ' Turning the general diameter off only unlocks the component checkboxes; the
            ' component inputs stay faded until one of those checkboxes is checked.
            cbBx_generalReinfDiameter.Enabled = False
            'set image
            Me.generalReinfDiameterImage.Image = My.Resources.DiameterChar_Disebled
            ckBx_comp1userdefReinfchecked.Enabled = True
            ckBx_Comp2UserdefReinfchecked.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' -> global amouring diameter 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbBx_generalReinfDiameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBx_generalReinfDiameter.SelectedIndexChanged
        ' The selected item is rounded to a whole number by CInt; with no selection CInt(Nothing)
        ' yields 0. The model is written only when the value differs.
        If _locPos.Geometry.UnitJoint.GeneralReinfDiameter(Measurement.Linear.mm) <> CInt(cbBx_generalReinfDiameter.SelectedItem) Then
            _locPos.Geometry.UnitJoint.GeneralReinfDiameter(Measurement.Linear.mm) = CInt(cbBx_generalReinfDiameter.SelectedItem)
        End If
    End Sub

    'fill the amouring bar Diameter combobox with all possible diameters
    Public Sub FillArmouringComboBox(ByVal DCode As DesignCode)
        ' Cleared first so that refilling after a design code change does not append duplicates.
        cbBx_generalReinfDiameter.Items.Clear()

        Dim i As Integer
        ' Items are added in list order, which keeps combobox index i equal to BarDiameterList
        ' index i. The selection routines rely on this.
        For i = 0 To DCode.BarDiameterList.Count - 1
            cbBx_generalReinfDiameter.Items.Add(DCode.BarDiameterList(i))
        Next
    End Sub
    'if the design code has been changed in the project info
    'recalculate everything

    Private Sub generalAmouringComboBoxSetting()
        ' DirectCast throws if the current code object is not a DesignCode.
        Dim DCode As DesignCode = DirectCast(_DesignCode.Code, DesignCode)

        'now compare the theoretical possible values
        Dim selectedDm As Integer = CInt(_locPos.Geometry.UnitJoint.GeneralReinfDiameter(Measurement.Linear.mm))
        ' Refilling empties the list and leaves SelectedIndex at -1, which the fallback below
        ' depends on.
        FillArmouringComboBox(DCode)

        'comparison

        Dim i As Integer
        ' Selecting an index raises SelectedIndexChanged. Because the matched value equals the
        ' model value, that handler writes nothing.
        For i = 0 To DCode.BarDiameterList.Count - 1

            If Not DCode.BarDiameterList(i) = selectedDm Then
                Continue For
            End If

            cbBx_generalReinfDiameter.SelectedIndex = i
            Exit Sub

        Next i

        ' With no match the first diameter is selected, and the change handler then stores it in
        ' the model. Example: model 11 mm with list 8, 10, 12 selects 8, and GeneralReinfDiameter
        ' becomes 8. An empty list makes this assignment fail.
        If cbBx_generalReinfDiameter.SelectedIndex < 0 Then cbBx_generalReinfDiameter.SelectedIndex = 0

    End Sub

#Region " User defined Input"
#Region " Fade In Fade out"

    ''' <summary>
    ''' Checking component 1 enables its inputs and flags it in the model. It also locks the
    ''' general-diameter checkbox and combo so that both modes cannot be active at once.
    ''' </summary>
    Private Sub ckBx_Comp1UcerdefReinfChecked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBx_comp1userdefReinfchecked.CheckedChanged
        If _locPos Is Nothing Then Exit Sub

        If ckBx_comp1userdefReinfchecked.Checked Then

            Comp1InputFadeIn()
            'set user reinforcement as used
            _locPos.Geometry.Component1.Armouring.UserReinforcementchecked = True

            'Disable global Diameter checkbox
            ckBx_generalReinfDiameter.Enabled = False
            'Disable global Diameter combobox
            cbBx_generalReinfDiameter.Enabled = False
        Else
            ' The general checkbox is unlocked only when component 2 is also unchecked. The
            ' general combo stays disabled until the general checkbox itself is toggled.
            Comp1InputFadeout()
            'set user reinforcement as not used
            _locPos.Geometry.Component1.Armouring.UserReinforcementchecked = False

            'reenable the global Diameter checkbox, if component 2 is not checked
            If Not ckBx_Comp2UserdefReinfchecked.Checked Then
                ckBx_generalReinfDiameter.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The three position labels are shared by both components. The fade-out routines leave them as
    ''' they are, so they stay enabled once either component has been enabled.
    ''' </summary>
    Public Sub Comp1InputFadeIn()
        'enable labels
        GeoBondReeinfASX1Label.Enabled = True
        GeoBondReeinfASX2Label.Enabled = True
        GeoBondReeinfASYLabel.Enabled = True

        GeoBondReeinfCom1ASX1DmComboBox.Enabled = True
        GeoBondReeinfCom1ASX1DmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom1ASX1NbIComboBox1.Enabled = True
        GeoBondReeinfCom1ASX1NbILabel.Enabled = True

        GeoBondReeinfCom1ASX2DmComboBox.Enabled = True
        GeoBondReeinfCom1ASX2DmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom1ASX2NbIComboBox.Enabled = True
        GeoBondReeinfCom1ASX2NbILabel.Enabled = True

        GeoBondReeinfCom1ASYDmComboBox.Enabled = True
        GeoBondReeinfCom1ASYDmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom1ASYNbIComboBox.Enabled = True
        GeoBondReeinfCom1ASZNbILabel.Enabled = True

    End Sub

    ''' <summary>
    ''' Only the controls are disabled and the images swapped to the disabled variant. The selected
    ''' values and the model's bar data are kept.
    ''' </summary>
    Public Sub Comp1InputFadeout()
        'disable labels

        GeoBondReeinfCom1ASX1DmComboBox.Enabled = False
        GeoBondReeinfCom1ASX1DmImage.Image = My.Resources.DiameterChar_Disebled
        GeoBondReeinfCom1ASX1NbIComboBox1.Enabled = False
        GeoBondReeinfCom1ASX1NbILabel.Enabled = False

        GeoBondReeinfCom1ASX2DmComboBox.Enabled = False
        GeoBondReeinfCom1ASX2DmImage.Image = My.Resources.DiameterChar_Disebled
        GeoBondReeinfCom1ASX2NbIComboBox.Enabled = False
        GeoBondReeinfCom1ASX2NbILabel.Enabled = False

        GeoBondReeinfCom1ASYDmComboBox.Enabled = False
        GeoBondReeinfCom1ASYDmImage.Image = My.Resources.DiameterChar_Disebled
        GeoBondReeinfCom1ASYNbIComboBox.Enabled = False
        GeoBondReeinfCom1ASZNbILabel.Enabled = False
    End Sub
#End Region

    'Component 1
    Private Sub GeoBondReeinfCom1ASX1NbIComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASX1NbIComboBox1.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        ' An empty armouring list has no positions to update. _locPos is dereferenced here without
        ' a null check.
        If ReinfPosList.Count < 1 Then Exit Sub

        ' Positions are looked up by key. If the key is missing, the selection is ignored.
        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX1")
        If Not Pos Is Nothing Then
            ' The count is written only when it differs, so re-selecting the value already in the
            ' model leaves it untouched. With no selection CInt(Nothing) gives 0.
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASX1NbIComboBox1.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASX1NbIComboBox1.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the count handler, but for the diameter in millimetres.
    ''' </summary>
    Private Sub GeoBondReeinfCom1ASX1DmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASX1DmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX1")
        If Not Pos Is Nothing Then
            ' CInt rounds the selected diameter to a whole millimetre before it is compared and
            ' stored.
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASX1DmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASX1DmComboBox.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the bar count of position ASY of component 1.
    ''' </summary>
    Private Sub GeoBondReeinfCom1ASYNbIComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASYNbIComboBox.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASY")
        If Not Pos Is Nothing Then
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASYNbIComboBox.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASYNbIComboBox.SelectedItem)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates the diameter of position ASY of component 1.
    ''' </summary>
    Private Sub GeoBondReeinfCom1ASYDmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASYDmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASY")
        If Not Pos Is Nothing Then
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASYDmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASYDmComboBox.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the bar count of position ASX2 of component 1.
    ''' </summary>
    Private Sub GeoBondReeinfCom1ASX2NbIComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASX2NbIComboBox.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX2")
        If Not Pos Is Nothing Then
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASX2NbIComboBox.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom1ASX2NbIComboBox.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the diameter of position ASX2 of component 1.
    ''' </summary>
    Private Sub GeoBondReeinfCom1ASX2DmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom1ASX2DmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component1.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX2")
        If Not Pos Is Nothing Then
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASX2DmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom1ASX2DmComboBox.SelectedItem)
            End If
        End If
    End Sub

#Region " Component 2 options"
    ''' <summary>
    ''' Mirrors the component 1 handler. It reads the component 1 checkbox to decide whether the
    ''' general checkbox may be unlocked again.
    ''' </summary>
    Private Sub ckBx_Comp2UserdefReinfchecked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBx_Comp2UserdefReinfchecked.CheckedChanged
        If _locPos Is Nothing Then Exit Sub

        If ckBx_Comp2UserdefReinfchecked.Checked Then
            Comp2InputFadeIn()

            'set user reinforcement as used
            _locPos.Geometry.Component2.Armouring.UserReinforcementchecked = True
            'Disable global Diameter checkbox
            ckBx_generalReinfDiameter.Enabled = False
            'Disable global Diameter combobox
            cbBx_generalReinfDiameter.Enabled = False
        Else
            Comp2InputFadeout()

            'set user reinforcement as not used
            _locPos.Geometry.Component2.Armouring.UserReinforcementchecked = False
            'reenable the global Diameter checkbox, if component 1 is not checked
            If Not ckBx_comp1userdefReinfchecked.Checked Then
                ckBx_generalReinfDiameter.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the same shared position labels as Comp1InputFadeIn, plus the component 2 combos,
    ''' count labels and images.
    ''' </summary>
    Public Sub Comp2InputFadeIn()
        'enable labels
        GeoBondReeinfASX1Label.Enabled = True
        GeoBondReeinfASX2Label.Enabled = True
        GeoBondReeinfASYLabel.Enabled = True

        GeoBondReeinfCom2ASX1DmComboBox.Enabled = True
        GeoBondReeinfCom2ASX1DmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom2ASX1NbIComboBox.Enabled = True
        GeoBondReeinfCom2ASX1NbILabel.Enabled = True

        GeoBondReeinfCom2ASX2DmComboBox.Enabled = True
        GeoBondReeinfCom2ASX2DmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom2ASX2NbIComboBox.Enabled = True
        GeoBondReeinfCom2ASX2NbILabel.Enabled = True

        GeoBondReeinfCom2ASYDmComboBox.Enabled = True
        GeoBondReeinfCom2ASYDmImage.Image = My.Resources.DiameterChar
        GeoBondReeinfCom2ASYNbIComboBox.Enabled = True
        GeoBondReeinfCom2ASYNbILabel.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables only the component 2 controls and leaves the shared labels and model values as they
    ''' are.
    ''' </summary>
    Public Sub Comp2InputFadeout()
        'disable Inputlabels
        GeoBondReeinfCom2ASX1DmComboBox.Enabled = False
        GeoBondReeinfCom2ASX1DmImage.Image = My.Resources.DiameterChar_Disebled

        GeoBondReeinfCom2ASX1NbIComboBox.Enabled = False
        GeoBondReeinfCom2ASX1NbILabel.Enabled = False

        GeoBondReeinfCom2ASX2DmComboBox.Enabled = False
        GeoBondReeinfCom2ASX2DmImage.Image = My.Resources.DiameterChar_Disebled
        GeoBondReeinfCom2ASX2NbIComboBox.Enabled = False
        GeoBondReeinfCom2ASX2NbILabel.Enabled = False

        GeoBondReeinfCom2ASYDmComboBox.Enabled = False
        GeoBondReeinfCom2ASYDmImage.Image = My.Resources.DiameterChar_Disebled
        GeoBondReeinfCom2ASYNbIComboBox.Enabled = False
        GeoBondReeinfCom2ASYNbILabel.Enabled = False
    End Sub
#End Region

    'COMPONENT 2
    Private Sub GeoBondReeinfCom2ASX1NbIComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASX1NbIComboBox.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        ' These handlers repeat the component 1 pattern against the Component2 armouring list.
        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX1")
        If Not Pos Is Nothing Then
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASX1NbIComboBox.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASX1NbIComboBox.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the diameter of position ASX1 of component 2.
    ''' </summary>
    Private Sub GeoBondReeinfCom2ASX1DmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASX1DmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX1")
        If Not Pos Is Nothing Then
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASX1DmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASX1DmComboBox.SelectedItem)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates the bar count of position ASY of component 2.
    ''' </summary>
    Private Sub GeoBondReeinfCom2ASYNbIComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASYNbIComboBox.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASY")
        If Not Pos Is Nothing Then
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASYNbIComboBox.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASYNbIComboBox.SelectedItem)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates the diameter of position ASY of component 2.
    ''' </summary>
    Private Sub GeoBondReeinfCom2ASYDmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASYDmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASY")
        If Not Pos Is Nothing Then
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASYDmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASYDmComboBox.SelectedItem)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates the bar count of position ASX2 of component 2.
    ''' </summary>
    Private Sub GeoBondReeinfCom2ASX2NbIComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASX2NbIComboBox.SelectedIndexChanged
        'Number
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX2")
        If Not Pos Is Nothing Then
            If Not Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASX2NbIComboBox.SelectedItem) Then
                Pos.NumberOfItems = CInt(GeoBondReeinfCom2ASX2NbIComboBox.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the diameter of position ASX2 of component 2.
    ''' </summary>
    Private Sub GeoBondReeinfCom2ASX2DmComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoBondReeinfCom2ASX2DmComboBox.SelectedIndexChanged
        Dim ReinfPosList As UserReinforcementPosList = _locPos.Geometry.Component2.Armouring

        If ReinfPosList.Count < 1 Then Exit Sub

        Dim Pos As ReinforcementPosition = ReinfPosList.GetReinforcementPosition("ASX2")
        If Not Pos Is Nothing Then
            If Not Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASX2DmComboBox.SelectedItem) Then
                Pos.Diameter(Measurement.Linear.mm) = CInt(GeoBondReeinfCom2ASX2DmComboBox.SelectedItem)
            End If
        End If
    End Sub
#End Region
#End Region

#Region "Geometry"
#Region "Unit Joint - Geometry"


    ''' <summary>
    ''' The text is converted with CDbl and stored in the main linear unit. A conversion failure or
    ''' an exception from the setter is shown on the control, and e.Cancel keeps focus there until
    ''' the input is accepted.
    ''' </summary>
    Private Sub GeoUniDisXNumEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoUniDisXNumEdit.Validating
        Try
            _locPos.Geometry.UnitJoint.JointDisalignmentX(_locMeasureUnit.MainLinearUnit) = CDbl(GeoUniDisXNumEdit.Text)
        Catch exp As Exception
            ErrorProvider1.SetError(sender, exp.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads the control's Value instead of parsing its text; errors are handled the same way.
    ''' </summary>
    Private Sub GeoUniDisYNumEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoUniDisYNumEdit.Validating
        Try
            _locPos.Geometry.UnitJoint.JointDisalignmentY(_locMeasureUnit.MainLinearUnit) = GeoUniDisYNumEdit.Value
        Catch exp As Exception
            ErrorProvider1.SetError(sender, exp.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same validation pattern for the joint length, in the main linear unit.
    ''' </summary>
    Private Sub GeoUniLenNumEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GeoUniLenNumEdit.Validating
        Try
            _locPos.Geometry.UnitJoint.Length(_locMeasureUnit.MainLinearUnit) = CDbl(GeoUniLenNumEdit.Text)
        Catch exp As Exception
            ErrorProvider1.SetError(sender, exp.Message)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Text that does not parse as a Double is ignored, and the model width stays unchanged.
    ''' </summary>
    Private Sub GeoUnitJointWidthComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoUnitJointWidthComboBox.SelectedIndexChanged
        Dim val As Double
        If Double.TryParse(GeoUnitJointWidthComboBox.Text, val) Then
            _locPos.Geometry.UnitJoint.Width(_locMeasureUnit.MainLinearUnit) = val
        End If
    End Sub

    ''' <summary>
    ''' Offers the widths 2 to 6 cm converted to the main linear unit, shown with at most two
    ''' decimals.
    ''' </summary>
    Private Sub FillGeoUnitJointWidthComboBox()
        GeoUnitJointWidthComboBox.Items.Clear()

        Dim bFound As Boolean = False
        Dim tempItem As ValueListItem

        Dim width As Double
        Dim i As Integer

        Dim iVal As Integer = 0
        ' The loop counter starts at 2, so i - 2 is the combobox index. Example: a model width
        ' equal to 4 cm gives index 2.
        For i = 2 To 6
            'trans
            width = Measurement.MeasurementBase(Of Measurement.Linear, Measurement.MeasurementUnit(Of Measurement.Linear)).Convert(i, Measurement.Linear.cm, _locMeasureUnit.MainLinearUnit)

            tempItem = New ValueListItem
            tempItem.Text = width.ToString("0.##")
            tempItem.Value = width
            'fill
            Me.GeoUnitJointWidthComboBox.Items.Add(tempItem)

            'search for the value
            If Math.Abs(_locPos.Geometry.UnitJoint.Width(_locMeasureUnit.MainLinearUnit) - width) < 0.001 Then
                bFound = True
                iVal = i - 2
            End If

        Next

        If bFound Then
            GeoUnitJointWidthComboBox.SelectedIndex = iVal
        Else
            GeoUnitJointWidthComboBox.SelectedIndex = 1
        End If

    End Sub
#End Region

#Region "Fire Resistance "
    ''' <summary>
    ''' Fill the ComboBox with the Values List
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillFireResistanceComboBox()
        GeoUniFireResComboBox.Items.Clear()

        Dim bFound As Boolean = False
        Dim tempItem As ValueListItem


        ' Starts at 0 and counts enum values in GetValues order, so it tracks the index of the
        ' item just added.
        Dim i As Integer

        Dim iVal As Integer = 0
        For Each val As UnitJoint.FireResistanceType In [Enum].GetValues(GetType(UnitJoint.FireResistanceType))
            tempItem = New ValueListItem
            ' The display text is a resource looked up by each value's description key. The change
            ' handler uses the same lookup to map text back to a value.
            tempItem.Text = My.Resources.ResourceManager.GetString(DescriptionAttribute.GetDescription(val))
            tempItem.Value = val
            'fill
            Me.GeoUniFireResComboBox.Items.Add(tempItem)

            'search for the value
            If _locPos.Geometry.UnitJoint.FireResistance = val Then
                bFound = True
                iVal = i
            End If
            i = i + 1
        Next

        If bFound Then
            GeoUniFireResComboBox.SelectedIndex = iVal
        Else
            ' No enum value matched the model, so the first value is shown.
            GeoUniFireResComboBox.SelectedIndex = 0
        End If

    End Sub

    Private Sub GeoUniFireResComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeoUniFireResComboBox.SelectedIndexChanged
        If GeoUniFireResComboBox Is Nothing Then Exit Sub

        ' With no selection the model falls back to Not_required.
        If GeoUniFireResComboBox.SelectedItem Is Nothing Then
            _locPos.Geometry.UnitJoint.FireResistance = UnitJoint.FireResistanceType.Not_required
            Exit Sub
        End If

        ' The selected item's string form is compared against each value's localized text. The
        ' loop does not stop, so if two values share a text, the later one in enum order wins.
        ' With no match, the model is left unchanged.
        Dim selString As String = GeoUniFireResComboBox.Items(GeoUniFireResComboBox.SelectedIndex).ToString

        'get enum 
        For Each val As UnitJoint.FireResistanceType In [Enum].GetValues(GetType(UnitJoint.FireResistanceType))

            Dim str As String = My.Resources.ResourceManager.GetString(DescriptionAttribute.GetDescription(val))
            If selString = str Then _locPos.Geometry.UnitJoint.FireResistance = val

        Next
    End Sub


#End Region

#End Region

#Region "General Statements"
    ''' <summary>
    ''' The selected item's Tag string chooses the code, and the new code's ID is then stored in the
    ''' model. If the cast of the view model fails, _DesignCode has already switched while the model
    ''' keeps the old ID. Any exception, including a missing selection, is reported in a message
    ''' box.
    ''' </summary>
    Private Sub DesignCodeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignCodeComboBox.SelectedIndexChanged
        Try
            _DesignCode.SetCodeAsString(DirectCast(DesignCodeComboBox.SelectedItem, System.Windows.Forms.ImageComboItem).Tag.ToString)
            Dim pos As CRETPosition = DirectCast(_ViewContr.Model, CRETPosition)
            pos.GeneralStatements.DesignCode = _DesignCode.Code.ID
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region
End Class
