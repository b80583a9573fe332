' Sets up the main input form in two stages. The constructor gets the shared measure-unit,
' view-controller, calculation and main-options services from the application service locator,
' subscribes to their events, and takes the current position from the view controller's model. The
' Load handler then lays out the buttons and the options panel, hooks error clearing onto numeric
' edit fields, and fills the design-code combo. The other combos are filled only after a design
' code is selected. The Load step relies on the services and position the constructor has already
' stored.
Imports HDFrame.Common
Imports CRET.Project
Imports CRET.Interfaces
Imports HDFrame.Data
Imports HDFrame.SoftReg

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements IDataSelectedElementHandling
    Implements IView

    Private ReadOnly AppData As CRETData = CRETData.GetInstance
    Private WithEvents _ViewContr As IViewController
    Private WithEvents _locMeasureUnit As AppMeasureUnit
    'Position Items
    'Calculation
    Private WithEvents _Calculation As ICalculation
    'Options
    Private _LineLoadBeginEdit As Boolean = False
    Private _PointLoadBeginEdit As Boolean = False
    'active registration
    Private _WorkPlaceName As String
    'Design Code

#Region "IView Member"

    Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged

    End Sub

    Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging

    End Sub

#End Region

#Region "Private Method"

    ''' <summary>
    ''' Walks the whole control tree recursively, so numeric edit fields nested in group boxes or
    ''' panels at any depth are also hooked up. Each call adds another handler, so running it twice
    ''' on the same tree would attach duplicates.
    ''' </summary>
    Private Sub SetClearErrorProvider(ByVal MainCon As Control)
        For Each Con As Control In MainCon.Controls
            If TypeOf Con Is HDFrame.Windows.NumEditNL Then
                AddHandler DirectCast(Con, HDFrame.Windows.NumEditNL).Validated, AddressOf NumEditNL_Validated
            End If
            SetClearErrorProvider(Con)
        Next
    End Sub
    ''' <summary>
    ''' The sender is whichever numeric edit field has just passed validation.
    ''' </summary>
    Private Sub NumEditNL_Validated(ByVal sender As Object, ByVal e As EventArgs)
        Me.ErrorProvider1.SetError(DirectCast(sender, Control), "")
    End Sub
    ''' <summary>
    ''' Simulates the text as if the typed character were added at the end, whatever the caret
    ''' position. Example: with "12", typing "5" gives "125", which parses, so the key is kept.
    ''' Typing "a" gives "12a", which fails, so the key is swallowed. Control keys such as Backspace
    ''' are never blocked.
    ''' </summary>
    Private Sub EditControlTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim value As Decimal
        If Char.IsControl(e.KeyChar) = False Then
            e.Handled = Not Decimal.TryParse(_EditControlTextBox.Text & e.KeyChar, value)
        End If
    End Sub
#End Region

#Region "Constructor"
    Public Sub New()


        Call InitializeComponent()
        ' DirectCast needs the service to be a concrete AppMeasureUnit. A Nothing result is
        ' allowed and simply skips the subscription.
        Me._locMeasureUnit = DirectCast(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IMeasureUnitService)), CRET.Project.AppMeasureUnit)
        If Not Me._locMeasureUnit Is Nothing Then
            AddHandler Me._locMeasureUnit.MeasureUnitChanged, AddressOf Me.locAppMeasureUnit_MeasureUnitChanged
        End If
        Me._ViewContr = DirectCast(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IViewController)), HDFrame.Common.IViewController)
        ' The view controller is not null-checked. _WorkPlaceManage refers to the same controller
        ' object.
        Me._ViewContr.Attach(Me)
        Me._WorkPlaceManage = Me._ViewContr

        If Not Me._WorkPlaceManage Is Nothing Then
            AddHandler Me._WorkPlaceManage.WorkPlaceChanged, AddressOf Me.WorkPlace_WorkPlaceChanged
        End If
        '######### Position

        Me._locPos = DirectCast(Me._ViewContr.Model, CRETPosition)
        Me._locPos.Position = "1"

        'Default Position for new Component
        Me._Comp1 = Me._locPos.Geometry.Component1
        Me._Comp2 = Me._locPos.Geometry.Component2

        ' New structure components take this form's position as their default specification
        ' through this shared setting.
        HDFrame.Data.StructureComponent.SpecificationForNewPosition = Me._locPos

        ' Both calculation events are subscribed without a null check, so the service must be
        ' registered.
        Me._Calculation = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(ICalculation)), ICalculation)
        AddHandler Me._Calculation.Started, AddressOf Me.Calculation_Started
        AddHandler Me._Calculation.IsCalculated, AddressOf Me.Calculation_Calculated

        Me._sMainoptions = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(CRET.Interfaces.IMainOptions)), CRET.Project.MainOptions)

        AddHandler Me._sMainoptions.OptionChanged, AddressOf Me.sMainoptions_optionChanges


    End Sub

#End Region

#Region "Load"
    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim stdCodeIdx As Integer

        btn_calculate.Visible = _sMainoptions.ShowCalcButton
        btn_calculateDef.Visible = False
        btn_calculateDef.Enabled = False

        ' This frmOptions instance is used only to lend its DockPanel, which is moved into
        ' gBx_Options at offset (3, 10).
        Dim frmOptions As New frmOptions
        With frmOptions.DockPanel
            .Parent = gBx_Options
            .Location = New Point(3, 10)
        End With

        SetClearErrorProvider(Me)

        'Filling DesignCodeComboBox
        _DesignCode = DirectCast(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IDesignCodeService)), IDesignCodeService)

        For i = 0 To _DesignCode.AvailableCodes.Count - 1
            Dim idx As Integer = 0
            ' Maps the country ID to an image index in the combo. Any ID not listed keeps index 0,
            ' the same image as "D".
            Select Case _DesignCode.AvailableCodes(i).ContryID
                Case "D"
                    idx = 0
                Case "NL"
                    idx = 1
                Case "PL"
                    idx = 2
                Case "CZ"
                    idx = 3
                Case "A"
                    idx = 4
                Case "CH"
                    idx = 5
                Case "GB"
                    idx = 6
                Case "S"
                    idx = 7
                Case "B"
                    idx = 8
                Case "ITA"
                    idx = 9
            End Select

            DesignCodeComboBox.Items.Add(New ImageComboItem(_DesignCode.AvailableCodes(i).ToString, idx, _DesignCode.AvailableCodes(i).ID))
            ' If several codes share the current code's country, the last one wins. Example:
            ' countries D, NL, D with current D gives stdCodeIdx 2. If none match, it stays 0.
            If _DesignCode.AvailableCodes(i).ContryID = _DesignCode.Code.ContryID Then
                stdCodeIdx = i
            End If
        Next
        'set model
        Me._ViewContr.Model = Me._locPos

        ' The guard matters because setting SelectedIndex to 0 on an empty ComboBox throws.
        If DesignCodeComboBox.Items.Count > 0 Then
            DesignCodeComboBox.SelectedIndex = stdCodeIdx
        End If

        ' These combos are filled only after the design code selection and the model assignment
        ' above.
        FillGeoUnitJointWidthComboBox()
        FillFireResistanceComboBox()
        FillGeoCom1UnitKindComboBox()
        FillGeoCom2UnitKindComboBox()

    End Sub
#End Region

End Class
