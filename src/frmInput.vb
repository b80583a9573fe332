' Declares the designer-side half of an input form that also implements the HDFrame
' selected-element-handling and view interfaces. Private fields keep per-window state for the
' other half of the partial class: the current position, a text box for passing edits between a
' grid and a numeric editor, a design-code service, a workplace reference, two components and the
' main options. Dispose releases the designer's component container before the base form cleans
' up. The remaining fields are the form's controls: combo boxes, check boxes, buttons, labels,
' grid columns and picture boxes.
Imports System.Drawing.Design.UITypeEditor
Imports System.Windows.Forms.Design
Imports CRET.Project
Imports CRET.Interfaces
Imports HDFrame.Data
Imports HDFrame.Common
Imports HDFrame

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling, HDFrame.Common.IView

#Region "Attributes"

    ''' <summary>
    ''' current work position
    ''' </summary>
    Private _locPos As CRETPosition
    ''' <summary>
    ''' attributes to transfer the datas between grid and numedit
    ''' </summary>
    Private _EditControlTextBox As TextBox
    ''' <summary>
    ''' Design Code Interface
    ''' </summary>
    Private _DesignCode As HDFrame.Common.IDesignCodeService
    ''' <summary>
    ''' Reference to study case manage of the current window
    ''' </summary>
    Private _WorkPlaceManage As HDFrame.Common.IWorkPlace
    ''' <summary>
    ''' Refer to the first Component
    ''' </summary>
    Private _Comp1 As CRET.Project.Component
    ''' <summary>
    ''' Refer to the Second Component
    ''' </summary>
    Private _Comp2 As CRET.Project.Component

    ''' <summary>
    ''' Main Options object
    ''' </summary>
    Private _sMainoptions As CRET.Project.MainOptions

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, not from the finalizer. It is
        ' Nothing when the form owns no container-managed components, so the check is needed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path so the base form frees its window handle and child controls even
        ' without a container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class attach to each control, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents GeoBondReeinfCom1ASYNbIComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoBondReeinfCom2ASX1DmComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoBondReeinfCom2ASX2DmComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoBondReeinfCom2ASX2NbIComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoBondReeinfCom1ASX2DmComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoBondReeinfCom1ASX2NbIComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The two reinforcement check boxes follow the same one-per-component pattern as _Comp1 and
    ''' _Comp2.
    ''' </summary>
    Friend WithEvents ckBx_comp1userdefReinfchecked As System.Windows.Forms.CheckBox
    Friend WithEvents btn_calculate As System.Windows.Forms.Button
    Friend WithEvents ckBx_Comp2UserdefReinfchecked As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ReinfContinue As System.Windows.Forms.Button
    Friend WithEvents btn_calculateDef As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckbx_ConcretCovEqual As System.Windows.Forms.CheckBox
    Friend WithEvents GeoCo2CoCoNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents ckBx_generalReinfDiameter As System.Windows.Forms.CheckBox
    Friend WithEvents cbBx_generalReinfDiameter As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_lineLoads As HDFrame.Windows.IndexLabel
    Friend WithEvents lbl_pointloads As HDFrame.Windows.IndexLabel
    ''' <summary>
    ''' The six DataGridViewTextBoxColumn fields only describe columns; cell values live in the rows
    ''' of whatever grid holds them.
    ''' </summary>
    Friend WithEvents LoadStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadAtStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadAtEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadAtPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_reinfCarryComp As System.Windows.Forms.Label
    Friend WithEvents lbl_reinfBearingComp As System.Windows.Forms.Label
    ''' <summary>
    ''' Each PictureBox name, apart from the general one, matches the stem of a combo box or another
    ''' reinforcement control, and the general one pairs with cbBx_generalReinfDiameter.
    ''' </summary>
    Friend WithEvents generalReinfDiameterImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom1ASX1DmImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom2ASX1DmImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom1ASYDmImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom2ASYDmImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom1ASX2DmImage As System.Windows.Forms.PictureBox
    Friend WithEvents GeoBondReeinfCom2ASX2DmImage As System.Windows.Forms.PictureBox

End Class
