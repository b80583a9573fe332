Partial Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling
    Implements HDFrame.Common.IView

#Region "Material Designer"

    Friend WithEvents Line3D2 As HDFrame.Windows.Line3D
    Friend WithEvents ReceivePositionButton As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
#End Region

#Region "Geometry Designer"

    Friend WithEvents tc_frmInput As System.Windows.Forms.TabControl
    Friend WithEvents tp_geometry As System.Windows.Forms.TabPage
    Friend WithEvents GeneralGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents tp_loads As System.Windows.Forms.TabPage
    Friend WithEvents CommonContinueButton As System.Windows.Forms.Button
    Friend WithEvents GeometryContinueButton As System.Windows.Forms.Button
    Friend WithEvents GeometryBackButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tp_options As System.Windows.Forms.TabPage
    Friend WithEvents GeoCo1Label As System.Windows.Forms.Label
    Friend WithEvents Line3D3 As HDFrame.Windows.Line3D
    Friend WithEvents GeoCom1LenLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoCo1LenNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCom1WidthLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoCo1WidthNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCom1HightLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoCo1HightNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo1CoCoUpNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo1CoCoDownNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo1ConClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoUniFireResComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoCo2CoClassComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GeoCo2CoCoUpNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoUniLenNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo2CoCoDownNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoUniFireResLabel As System.Windows.Forms.Label
    Friend WithEvents GeoUniDisXNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo2LenNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoUniDisYNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo2WidthNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoUnitJointLabel As System.Windows.Forms.Label
    Friend WithEvents GeoCom2HightNumEdit As HDFrame.Windows.NumEditNL
    Friend WithEvents GeoCo2Label As System.Windows.Forms.Label
    Friend WithEvents GeoComCoCoUpIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoComCoCoDownIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoUniDisYIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoUniWidthIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoUniLenIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoUniDisXIndexLabel As HDFrame.Windows.IndexLabel
    Friend WithEvents GeoComCoCoLabel As System.Windows.Forms.Label

#End Region

#Region "Loads Designer"
    Friend WithEvents LoadLinDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents LoadPointDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents LoadLinWorkOnButton As System.Windows.Forms.Button

#End Region

End Class
