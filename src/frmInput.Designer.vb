Imports HDFrame.Windows
Imports System.Windows.Forms
Imports UtilCSharp.FormUtilities

Partial Class frmInput
    Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Line3D2 = New HDFrame.Windows.Line3D()
        Me.ReceivePositionButton = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tc_frmInput = New System.Windows.Forms.TabControl()
        Me.tp_general = New System.Windows.Forms.TabPage()
        Me.GenerallyForwardButton = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DesignCodeComboBox = New System.Windows.Forms.ImageCombo()
        Me.DesignCodeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Line3D5 = New HDFrame.Windows.Line3D()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PositionTextBox = New HDFrame.Windows.NumEditNL()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Line3D6 = New HDFrame.Windows.Line3D()
        Me.CountNumEdit = New HDFrame.Windows.NumEditNL()
        Me.CommentTextBox = New HDFrame.Windows.NumEditNL()
        Me.tp_geometry = New System.Windows.Forms.TabPage()
        Me.GeometriesBackButton = New System.Windows.Forms.Button()
        Me.GeometryForwardButton = New System.Windows.Forms.Button()
        Me.CommonContinueButton = New System.Windows.Forms.Button()
        Me.GeneralGroupBox = New System.Windows.Forms.GroupBox()
        Me.ckbx_ConcretCovEqual = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GeoCo2LenNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo1LenNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo1WidthNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo2WidthNumEdit = New HDFrame.Windows.NumEditNL()
        Me.gpBx_UnitJointLengthMode = New System.Windows.Forms.GroupBox()
        Me.GeoUnitCalcModAutoButton = New System.Windows.Forms.RadioButton()
        Me.GeoUnitCalcModeManButton = New System.Windows.Forms.RadioButton()
        Me.GeoCom2HightNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo1HightNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoUnitJointWidthComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoCom1UnitKindComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoCom2UnitKindComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoComCoCoLabel = New System.Windows.Forms.Label()
        Me.GeoUniDisYIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoUniWidthIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoUniLenIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoUniDisXIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoComCoCoUpIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoComCoCoDownIndexLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoUniFireResComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoCo2CoClassComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoCo2CoCoNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo2CoCoUpNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoUniLenNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo2CoCoDownNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoUniFireResLabel = New System.Windows.Forms.Label()
        Me.GeoUniDisXNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoUniDisYNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoUnitJointLabel = New System.Windows.Forms.Label()
        Me.GeoCo2Label = New System.Windows.Forms.Label()
        Me.GeoCo1ConClassComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoCo1CoCoUpNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCo1CoCoDownNumEdit = New HDFrame.Windows.NumEditNL()
        Me.GeoCom1LenLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoCom1WidthLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoCom1HightLabel = New HDFrame.Windows.IndexLabel()
        Me.GeoCo1Label = New System.Windows.Forms.Label()
        Me.Line3D3 = New HDFrame.Windows.Line3D()
        Me.tp_loads = New System.Windows.Forms.TabPage()
        Me.GeometryContinueButton = New System.Windows.Forms.Button()
        Me.GeometryBackButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_pointloads = New HDFrame.Windows.IndexLabel()
        Me.lbl_lineLoads = New HDFrame.Windows.IndexLabel()
        Me.LoadPointWorkOnButton = New System.Windows.Forms.Button()
        Me.ButtonLoadPointDelete = New System.Windows.Forms.Button()
        Me.LoadPointAddButton = New System.Windows.Forms.Button()
        Me.LoadLinWorkOnButton = New System.Windows.Forms.Button()
        Me.LoadLinDeleteButton = New System.Windows.Forms.Button()
        Me.LoadLinAddButton = New System.Windows.Forms.Button()
        Me.LoadPointDataGridView = New System.Windows.Forms.DataGridView()
        Me.LoadPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadAtPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadLinDataGridView = New System.Windows.Forms.DataGridView()
        Me.LoadStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadAtStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadAtEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tp_armouring = New System.Windows.Forms.TabPage()
        Me.btn_ReinfContinue = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GeoBondReeinfCom2ASX2DmImage = New System.Windows.Forms.PictureBox()
        Me.GeoBondReeinfCom1ASX2DmImage = New System.Windows.Forms.PictureBox()
        Me.GeoBondReeinfCom2ASYDmImage = New System.Windows.Forms.PictureBox()
        Me.GeoBondReeinfCom1ASYDmImage = New System.Windows.Forms.PictureBox()
        Me.GeoBondReeinfCom2ASX1DmImage = New System.Windows.Forms.PictureBox()
        Me.GeoBondReeinfCom1ASX1DmImage = New System.Windows.Forms.PictureBox()
        Me.generalReinfDiameterImage = New System.Windows.Forms.PictureBox()
        Me.lbl_reinfCarryComp = New System.Windows.Forms.Label()
        Me.lbl_reinfBearingComp = New System.Windows.Forms.Label()
        Me.ckBx_generalReinfDiameter = New System.Windows.Forms.CheckBox()
        Me.cbBx_generalReinfDiameter = New System.Windows.Forms.ComboBox()
        Me.ckBx_Comp2UserdefReinfchecked = New System.Windows.Forms.CheckBox()
        Me.ckBx_comp1userdefReinfchecked = New System.Windows.Forms.CheckBox()
        Me.GeoBondReeinfCom2ASX2DmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom2ASX2NbIComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASX2DmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASX2NbIComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom2ASYDmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom2ASYNbIComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASYDmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASYNbIComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom2ASX1DmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom2ASX1NbIComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASX1DmComboBox = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfCom1ASX1NbIComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GeoBondReeinfASYLabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfASX2Label = New System.Windows.Forms.Label()
        Me.GeoBondReeinfASX1Label = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom2ASX1NbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom1ASZNbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom2ASYNbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom1ASX2NbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom2ASX2NbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinfCom1ASX1NbILabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinforceASYTopLabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinforceASX2TopLabel = New System.Windows.Forms.Label()
        Me.GeoBondReeinforceASX1TopLabel = New System.Windows.Forms.Label()
        Me.ReinforcementBackButton = New System.Windows.Forms.Button()
        Me.tp_options = New System.Windows.Forms.TabPage()
        Me.btn_calculateDef = New System.Windows.Forms.Button()
        Me.gBx_Options = New System.Windows.Forms.GroupBox()
        Me.OptionBackButton = New System.Windows.Forms.Button()
        Me.btn_calculate = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tc_frmInput.SuspendLayout()
        Me.tp_general.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tp_geometry.SuspendLayout()
        Me.GeneralGroupBox.SuspendLayout()
        Me.gpBx_UnitJointLengthMode.SuspendLayout()
        Me.tp_loads.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.LoadPointDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadLinDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_armouring.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GeoBondReeinfCom2ASX2DmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeoBondReeinfCom1ASX2DmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeoBondReeinfCom2ASYDmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeoBondReeinfCom1ASYDmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeoBondReeinfCom2ASX1DmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeoBondReeinfCom1ASX1DmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.generalReinfDiameterImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_options.SuspendLayout()
        Me.SuspendLayout()
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.Gray
        Me.Line3D2.Color2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.TabStop = False
        '
        'ReceivePositionButton
        '
        resources.ApplyResources(Me.ReceivePositionButton, "ReceivePositionButton")
        Me.ReceivePositionButton.MaximumSize = New System.Drawing.Size(135, 25)
        Me.ReceivePositionButton.MinimumSize = New System.Drawing.Size(135, 25)
        Me.ReceivePositionButton.Name = "ReceivePositionButton"
        Me.ReceivePositionButton.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tc_frmInput
        '
        resources.ApplyResources(Me.tc_frmInput, "tc_frmInput")
        Me.tc_frmInput.Controls.Add(Me.tp_general)
        Me.tc_frmInput.Controls.Add(Me.tp_geometry)
        Me.tc_frmInput.Controls.Add(Me.tp_loads)
        Me.tc_frmInput.Controls.Add(Me.tp_armouring)
        Me.tc_frmInput.Controls.Add(Me.tp_options)
        Me.tc_frmInput.MaximumSize = New System.Drawing.Size(333, 590)
        Me.tc_frmInput.MinimumSize = New System.Drawing.Size(333, 590)
        Me.tc_frmInput.Name = "tc_frmInput"
        Me.tc_frmInput.SelectedIndex = 0
        '
        'tp_general
        '
        Me.tp_general.Controls.Add(Me.GenerallyForwardButton)
        Me.tp_general.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.tp_general, "tp_general")
        Me.tp_general.Name = "tp_general"
        Me.tp_general.UseVisualStyleBackColor = True
        '
        'GenerallyForwardButton
        '
        resources.ApplyResources(Me.GenerallyForwardButton, "GenerallyForwardButton")
        Me.GenerallyForwardButton.Name = "GenerallyForwardButton"
        Me.GenerallyForwardButton.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.DesignCodeComboBox)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Line3D5)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.PositionTextBox)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Line3D6)
        Me.GroupBox5.Controls.Add(Me.CountNumEdit)
        Me.GroupBox5.Controls.Add(Me.CommentTextBox)
        Me.GroupBox5.MaximumSize = New System.Drawing.Size(310, 521)
        Me.GroupBox5.MinimumSize = New System.Drawing.Size(310, 521)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'DesignCodeComboBox
        '
        Me.DesignCodeComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DesignCodeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DesignCodeComboBox.DropDownWidth = 200
        resources.ApplyResources(Me.DesignCodeComboBox, "DesignCodeComboBox")
        Me.DesignCodeComboBox.ImageList = Me.DesignCodeImageList
        Me.DesignCodeComboBox.Name = "DesignCodeComboBox"
        '
        'DesignCodeImageList
        '
        Me.DesignCodeImageList.ImageStream = CType(resources.GetObject("DesignCodeImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.DesignCodeImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.DesignCodeImageList.Images.SetKeyName(0, "")
        Me.DesignCodeImageList.Images.SetKeyName(1, "Niederlande 16x12.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(2, "Polen 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(3, "CSR 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(4, "Österreich 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(5, "")
        Me.DesignCodeImageList.Images.SetKeyName(6, "GBR 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(7, "Sweden 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(8, "Belgien 16x12 schmal.bmp")
        Me.DesignCodeImageList.Images.SetKeyName(9, "")
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.MinimumSize = New System.Drawing.Size(100, 16)
        Me.Label9.Name = "Label9"
        '
        'Line3D5
        '
        Me.Line3D5.Color1 = System.Drawing.Color.Gray
        Me.Line3D5.Color2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.Line3D5, "Line3D5")
        Me.Line3D5.Name = "Line3D5"
        Me.Line3D5.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.MinimumSize = New System.Drawing.Size(100, 16)
        Me.Label10.Name = "Label10"
        '
        'PositionTextBox
        '
        Me.PositionTextBox.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PositionTextBox, "PositionTextBox")
        Me.PositionTextBox.Name = "PositionTextBox"
        Me.PositionTextBox.Value = 1.0R
        Me.PositionTextBox.ValueType = HDFrame.Windows.NumEditNL.EditType.StringType
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.MinimumSize = New System.Drawing.Size(100, 16)
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.MinimumSize = New System.Drawing.Size(100, 16)
        Me.Label12.Name = "Label12"
        '
        'Line3D6
        '
        Me.Line3D6.Color1 = System.Drawing.Color.Gray
        Me.Line3D6.Color2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.Line3D6, "Line3D6")
        Me.Line3D6.Name = "Line3D6"
        Me.Line3D6.TabStop = False
        '
        'CountNumEdit
        '
        resources.ApplyResources(Me.CountNumEdit, "CountNumEdit")
        Me.CountNumEdit.Name = "CountNumEdit"
        Me.CountNumEdit.Value = 1.0R
        Me.CountNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.IntegerType
        '
        'CommentTextBox
        '
        resources.ApplyResources(Me.CommentTextBox, "CommentTextBox")
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Value = 0.0R
        Me.CommentTextBox.ValueType = HDFrame.Windows.NumEditNL.EditType.StringType
        '
        'tp_geometry
        '
        resources.ApplyResources(Me.tp_geometry, "tp_geometry")
        Me.tp_geometry.Controls.Add(Me.GeometriesBackButton)
        Me.tp_geometry.Controls.Add(Me.GeometryForwardButton)
        Me.tp_geometry.Controls.Add(Me.CommonContinueButton)
        Me.tp_geometry.Controls.Add(Me.GeneralGroupBox)
        Me.tp_geometry.Name = "tp_geometry"
        Me.tp_geometry.UseVisualStyleBackColor = True
        '
        'GeometriesBackButton
        '
        resources.ApplyResources(Me.GeometriesBackButton, "GeometriesBackButton")
        Me.GeometriesBackButton.Name = "GeometriesBackButton"
        Me.GeometriesBackButton.UseVisualStyleBackColor = True
        '
        'GeometryForwardButton
        '
        resources.ApplyResources(Me.GeometryForwardButton, "GeometryForwardButton")
        Me.GeometryForwardButton.Name = "GeometryForwardButton"
        Me.GeometryForwardButton.UseVisualStyleBackColor = True
        '
        'CommonContinueButton
        '
        resources.ApplyResources(Me.CommonContinueButton, "CommonContinueButton")
        Me.CommonContinueButton.Name = "CommonContinueButton"
        Me.CommonContinueButton.Tag = "continue"
        '
        'GeneralGroupBox
        '
        resources.ApplyResources(Me.GeneralGroupBox, "GeneralGroupBox")
        Me.GeneralGroupBox.Controls.Add(Me.ckbx_ConcretCovEqual)
        Me.GeneralGroupBox.Controls.Add(Me.Label3)
        Me.GeneralGroupBox.Controls.Add(Me.Label2)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2LenNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1LenNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.Line3D2)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1WidthNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2WidthNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.gpBx_UnitJointLengthMode)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom2HightNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1HightNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUnitJointWidthComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom1UnitKindComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom2UnitKindComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoComCoCoLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniDisYIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniWidthIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniLenIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniDisXIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoComCoCoUpIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoComCoCoDownIndexLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniFireResComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2CoClassComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2CoCoNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2CoCoUpNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniLenNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2CoCoDownNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniFireResLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniDisXNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUniDisYNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoUnitJointLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo2Label)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1ConClassComboBox)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1CoCoUpNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1CoCoDownNumEdit)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom1LenLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom1WidthLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCom1HightLabel)
        Me.GeneralGroupBox.Controls.Add(Me.GeoCo1Label)
        Me.GeneralGroupBox.Controls.Add(Me.Line3D3)
        Me.GeneralGroupBox.MaximumSize = New System.Drawing.Size(310, 521)
        Me.GeneralGroupBox.MinimumSize = New System.Drawing.Size(310, 521)
        Me.GeneralGroupBox.Name = "GeneralGroupBox"
        Me.GeneralGroupBox.TabStop = False
        '
        'ckbx_ConcretCovEqual
        '
        resources.ApplyResources(Me.ckbx_ConcretCovEqual, "ckbx_ConcretCovEqual")
        Me.ckbx_ConcretCovEqual.Checked = True
        Me.ckbx_ConcretCovEqual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbx_ConcretCovEqual.Name = "ckbx_ConcretCovEqual"
        Me.ckbx_ConcretCovEqual.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GeoCo2LenNumEdit
        '
        resources.ApplyResources(Me.GeoCo2LenNumEdit, "GeoCo2LenNumEdit")
        Me.GeoCo2LenNumEdit.Name = "GeoCo2LenNumEdit"
        Me.GeoCo2LenNumEdit.Value = 1.0R
        Me.GeoCo2LenNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo1LenNumEdit
        '
        resources.ApplyResources(Me.GeoCo1LenNumEdit, "GeoCo1LenNumEdit")
        Me.GeoCo1LenNumEdit.Name = "GeoCo1LenNumEdit"
        Me.GeoCo1LenNumEdit.Value = 1.0R
        Me.GeoCo1LenNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo1WidthNumEdit
        '
        resources.ApplyResources(Me.GeoCo1WidthNumEdit, "GeoCo1WidthNumEdit")
        Me.GeoCo1WidthNumEdit.Name = "GeoCo1WidthNumEdit"
        Me.GeoCo1WidthNumEdit.Value = 1.0R
        Me.GeoCo1WidthNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo2WidthNumEdit
        '
        resources.ApplyResources(Me.GeoCo2WidthNumEdit, "GeoCo2WidthNumEdit")
        Me.GeoCo2WidthNumEdit.Name = "GeoCo2WidthNumEdit"
        Me.GeoCo2WidthNumEdit.Value = 1.0R
        Me.GeoCo2WidthNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'gpBx_UnitJointLengthMode
        '
        Me.gpBx_UnitJointLengthMode.Controls.Add(Me.GeoUnitCalcModAutoButton)
        Me.gpBx_UnitJointLengthMode.Controls.Add(Me.GeoUnitCalcModeManButton)
        resources.ApplyResources(Me.gpBx_UnitJointLengthMode, "gpBx_UnitJointLengthMode")
        Me.gpBx_UnitJointLengthMode.Name = "gpBx_UnitJointLengthMode"
        Me.gpBx_UnitJointLengthMode.TabStop = False
        '
        'GeoUnitCalcModAutoButton
        '
        resources.ApplyResources(Me.GeoUnitCalcModAutoButton, "GeoUnitCalcModAutoButton")
        Me.GeoUnitCalcModAutoButton.Name = "GeoUnitCalcModAutoButton"
        Me.GeoUnitCalcModAutoButton.TabStop = True
        Me.GeoUnitCalcModAutoButton.UseVisualStyleBackColor = True
        '
        'GeoUnitCalcModeManButton
        '
        resources.ApplyResources(Me.GeoUnitCalcModeManButton, "GeoUnitCalcModeManButton")
        Me.GeoUnitCalcModeManButton.Name = "GeoUnitCalcModeManButton"
        Me.GeoUnitCalcModeManButton.TabStop = True
        Me.GeoUnitCalcModeManButton.UseVisualStyleBackColor = True
        '
        'GeoCom2HightNumEdit
        '
        resources.ApplyResources(Me.GeoCom2HightNumEdit, "GeoCom2HightNumEdit")
        Me.GeoCom2HightNumEdit.Name = "GeoCom2HightNumEdit"
        Me.GeoCom2HightNumEdit.Value = 1.0R
        Me.GeoCom2HightNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo1HightNumEdit
        '
        resources.ApplyResources(Me.GeoCo1HightNumEdit, "GeoCo1HightNumEdit")
        Me.GeoCo1HightNumEdit.Name = "GeoCo1HightNumEdit"
        Me.GeoCo1HightNumEdit.Value = 1.0R
        Me.GeoCo1HightNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoUnitJointWidthComboBox
        '
        resources.ApplyResources(Me.GeoUnitJointWidthComboBox, "GeoUnitJointWidthComboBox")
        Me.GeoUnitJointWidthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoUnitJointWidthComboBox.FormattingEnabled = True
        Me.GeoUnitJointWidthComboBox.Name = "GeoUnitJointWidthComboBox"
        '
        'GeoCom1UnitKindComboBox
        '
        resources.ApplyResources(Me.GeoCom1UnitKindComboBox, "GeoCom1UnitKindComboBox")
        Me.GeoCom1UnitKindComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoCom1UnitKindComboBox.FormattingEnabled = True
        Me.GeoCom1UnitKindComboBox.Name = "GeoCom1UnitKindComboBox"
        '
        'GeoCom2UnitKindComboBox
        '
        resources.ApplyResources(Me.GeoCom2UnitKindComboBox, "GeoCom2UnitKindComboBox")
        Me.GeoCom2UnitKindComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoCom2UnitKindComboBox.FormattingEnabled = True
        Me.GeoCom2UnitKindComboBox.Name = "GeoCom2UnitKindComboBox"
        '
        'GeoComCoCoLabel
        '
        resources.ApplyResources(Me.GeoComCoCoLabel, "GeoComCoCoLabel")
        Me.GeoComCoCoLabel.Name = "GeoComCoCoLabel"
        '
        'GeoUniDisYIndexLabel
        '
        resources.ApplyResources(Me.GeoUniDisYIndexLabel, "GeoUniDisYIndexLabel")
        Me.GeoUniDisYIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoUniDisYIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoUniDisYIndexLabel.Name = "GeoUniDisYIndexLabel"
        '
        'GeoUniWidthIndexLabel
        '
        resources.ApplyResources(Me.GeoUniWidthIndexLabel, "GeoUniWidthIndexLabel")
        Me.GeoUniWidthIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoUniWidthIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoUniWidthIndexLabel.Name = "GeoUniWidthIndexLabel"
        '
        'GeoUniLenIndexLabel
        '
        resources.ApplyResources(Me.GeoUniLenIndexLabel, "GeoUniLenIndexLabel")
        Me.GeoUniLenIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoUniLenIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoUniLenIndexLabel.Name = "GeoUniLenIndexLabel"
        '
        'GeoUniDisXIndexLabel
        '
        resources.ApplyResources(Me.GeoUniDisXIndexLabel, "GeoUniDisXIndexLabel")
        Me.GeoUniDisXIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoUniDisXIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoUniDisXIndexLabel.Name = "GeoUniDisXIndexLabel"
        '
        'GeoComCoCoUpIndexLabel
        '
        resources.ApplyResources(Me.GeoComCoCoUpIndexLabel, "GeoComCoCoUpIndexLabel")
        Me.GeoComCoCoUpIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoComCoCoUpIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoComCoCoUpIndexLabel.Name = "GeoComCoCoUpIndexLabel"
        '
        'GeoComCoCoDownIndexLabel
        '
        resources.ApplyResources(Me.GeoComCoCoDownIndexLabel, "GeoComCoCoDownIndexLabel")
        Me.GeoComCoCoDownIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoComCoCoDownIndexLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoComCoCoDownIndexLabel.Name = "GeoComCoCoDownIndexLabel"
        '
        'GeoUniFireResComboBox
        '
        resources.ApplyResources(Me.GeoUniFireResComboBox, "GeoUniFireResComboBox")
        Me.GeoUniFireResComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoUniFireResComboBox.FormattingEnabled = True
        Me.GeoUniFireResComboBox.Name = "GeoUniFireResComboBox"
        '
        'GeoCo2CoClassComboBox
        '
        Me.GeoCo2CoClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoCo2CoClassComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoCo2CoClassComboBox, "GeoCo2CoClassComboBox")
        Me.GeoCo2CoClassComboBox.Name = "GeoCo2CoClassComboBox"
        '
        'GeoCo2CoCoNumEdit
        '
        resources.ApplyResources(Me.GeoCo2CoCoNumEdit, "GeoCo2CoCoNumEdit")
        Me.GeoCo2CoCoNumEdit.Name = "GeoCo2CoCoNumEdit"
        Me.GeoCo2CoCoNumEdit.Value = 1.0R
        Me.GeoCo2CoCoNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo2CoCoUpNumEdit
        '
        resources.ApplyResources(Me.GeoCo2CoCoUpNumEdit, "GeoCo2CoCoUpNumEdit")
        Me.GeoCo2CoCoUpNumEdit.Name = "GeoCo2CoCoUpNumEdit"
        Me.GeoCo2CoCoUpNumEdit.Value = 1.0R
        Me.GeoCo2CoCoUpNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoUniLenNumEdit
        '
        resources.ApplyResources(Me.GeoUniLenNumEdit, "GeoUniLenNumEdit")
        Me.GeoUniLenNumEdit.Name = "GeoUniLenNumEdit"
        Me.GeoUniLenNumEdit.Value = 1.0R
        Me.GeoUniLenNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo2CoCoDownNumEdit
        '
        resources.ApplyResources(Me.GeoCo2CoCoDownNumEdit, "GeoCo2CoCoDownNumEdit")
        Me.GeoCo2CoCoDownNumEdit.Name = "GeoCo2CoCoDownNumEdit"
        Me.GeoCo2CoCoDownNumEdit.Value = 1.0R
        Me.GeoCo2CoCoDownNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoUniFireResLabel
        '
        resources.ApplyResources(Me.GeoUniFireResLabel, "GeoUniFireResLabel")
        Me.GeoUniFireResLabel.Name = "GeoUniFireResLabel"
        '
        'GeoUniDisXNumEdit
        '
        resources.ApplyResources(Me.GeoUniDisXNumEdit, "GeoUniDisXNumEdit")
        Me.GeoUniDisXNumEdit.Name = "GeoUniDisXNumEdit"
        Me.GeoUniDisXNumEdit.Value = 1.0R
        Me.GeoUniDisXNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoUniDisYNumEdit
        '
        resources.ApplyResources(Me.GeoUniDisYNumEdit, "GeoUniDisYNumEdit")
        Me.GeoUniDisYNumEdit.Name = "GeoUniDisYNumEdit"
        Me.GeoUniDisYNumEdit.Value = 1.0R
        Me.GeoUniDisYNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoUnitJointLabel
        '
        resources.ApplyResources(Me.GeoUnitJointLabel, "GeoUnitJointLabel")
        Me.GeoUnitJointLabel.BackColor = System.Drawing.Color.SandyBrown
        Me.GeoUnitJointLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GeoUnitJointLabel.MinimumSize = New System.Drawing.Size(0, 18)
        Me.GeoUnitJointLabel.Name = "GeoUnitJointLabel"
        '
        'GeoCo2Label
        '
        resources.ApplyResources(Me.GeoCo2Label, "GeoCo2Label")
        Me.GeoCo2Label.BackColor = System.Drawing.Color.SteelBlue
        Me.GeoCo2Label.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GeoCo2Label.MinimumSize = New System.Drawing.Size(0, 20)
        Me.GeoCo2Label.Name = "GeoCo2Label"
        '
        'GeoCo1ConClassComboBox
        '
        Me.GeoCo1ConClassComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoCo1ConClassComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoCo1ConClassComboBox, "GeoCo1ConClassComboBox")
        Me.GeoCo1ConClassComboBox.Name = "GeoCo1ConClassComboBox"
        '
        'GeoCo1CoCoUpNumEdit
        '
        resources.ApplyResources(Me.GeoCo1CoCoUpNumEdit, "GeoCo1CoCoUpNumEdit")
        Me.GeoCo1CoCoUpNumEdit.Name = "GeoCo1CoCoUpNumEdit"
        Me.GeoCo1CoCoUpNumEdit.Value = 1.0R
        Me.GeoCo1CoCoUpNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCo1CoCoDownNumEdit
        '
        resources.ApplyResources(Me.GeoCo1CoCoDownNumEdit, "GeoCo1CoCoDownNumEdit")
        Me.GeoCo1CoCoDownNumEdit.Name = "GeoCo1CoCoDownNumEdit"
        Me.GeoCo1CoCoDownNumEdit.Value = 1.0R
        Me.GeoCo1CoCoDownNumEdit.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'GeoCom1LenLabel
        '
        resources.ApplyResources(Me.GeoCom1LenLabel, "GeoCom1LenLabel")
        Me.GeoCom1LenLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoCom1LenLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoCom1LenLabel.Name = "GeoCom1LenLabel"
        '
        'GeoCom1WidthLabel
        '
        resources.ApplyResources(Me.GeoCom1WidthLabel, "GeoCom1WidthLabel")
        Me.GeoCom1WidthLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoCom1WidthLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoCom1WidthLabel.Name = "GeoCom1WidthLabel"
        '
        'GeoCom1HightLabel
        '
        resources.ApplyResources(Me.GeoCom1HightLabel, "GeoCom1HightLabel")
        Me.GeoCom1HightLabel.BackColor = System.Drawing.Color.Transparent
        Me.GeoCom1HightLabel.MinimumSize = New System.Drawing.Size(120, 16)
        Me.GeoCom1HightLabel.Name = "GeoCom1HightLabel"
        '
        'GeoCo1Label
        '
        resources.ApplyResources(Me.GeoCo1Label, "GeoCo1Label")
        Me.GeoCo1Label.BackColor = System.Drawing.Color.YellowGreen
        Me.GeoCo1Label.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GeoCo1Label.MinimumSize = New System.Drawing.Size(0, 20)
        Me.GeoCo1Label.Name = "GeoCo1Label"
        '
        'Line3D3
        '
        Me.Line3D3.Color1 = System.Drawing.Color.Gray
        Me.Line3D3.Color2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.Line3D3, "Line3D3")
        Me.Line3D3.Name = "Line3D3"
        Me.Line3D3.TabStop = False
        '
        'tp_loads
        '
        Me.tp_loads.Controls.Add(Me.GeometryContinueButton)
        Me.tp_loads.Controls.Add(Me.GeometryBackButton)
        Me.tp_loads.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tp_loads, "tp_loads")
        Me.tp_loads.Name = "tp_loads"
        Me.tp_loads.UseVisualStyleBackColor = True
        '
        'GeometryContinueButton
        '
        resources.ApplyResources(Me.GeometryContinueButton, "GeometryContinueButton")
        Me.GeometryContinueButton.Name = "GeometryContinueButton"
        Me.GeometryContinueButton.Tag = "continue"
        '
        'GeometryBackButton
        '
        resources.ApplyResources(Me.GeometryBackButton, "GeometryBackButton")
        Me.GeometryBackButton.Name = "GeometryBackButton"
        Me.GeometryBackButton.Tag = "back"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.lbl_pointloads)
        Me.GroupBox1.Controls.Add(Me.lbl_lineLoads)
        Me.GroupBox1.Controls.Add(Me.LoadPointWorkOnButton)
        Me.GroupBox1.Controls.Add(Me.ButtonLoadPointDelete)
        Me.GroupBox1.Controls.Add(Me.LoadPointAddButton)
        Me.GroupBox1.Controls.Add(Me.LoadLinWorkOnButton)
        Me.GroupBox1.Controls.Add(Me.LoadLinDeleteButton)
        Me.GroupBox1.Controls.Add(Me.LoadLinAddButton)
        Me.GroupBox1.Controls.Add(Me.LoadPointDataGridView)
        Me.GroupBox1.Controls.Add(Me.LoadLinDataGridView)
        Me.GroupBox1.MaximumSize = New System.Drawing.Size(310, 521)
        Me.GroupBox1.MinimumSize = New System.Drawing.Size(310, 521)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lbl_pointloads
        '
        resources.ApplyResources(Me.lbl_pointloads, "lbl_pointloads")
        Me.lbl_pointloads.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pointloads.MinimumSize = New System.Drawing.Size(140, 16)
        Me.lbl_pointloads.Name = "lbl_pointloads"
        '
        'lbl_lineLoads
        '
        resources.ApplyResources(Me.lbl_lineLoads, "lbl_lineLoads")
        Me.lbl_lineLoads.BackColor = System.Drawing.Color.Transparent
        Me.lbl_lineLoads.MinimumSize = New System.Drawing.Size(140, 16)
        Me.lbl_lineLoads.Name = "lbl_lineLoads"
        '
        'LoadPointWorkOnButton
        '
        resources.ApplyResources(Me.LoadPointWorkOnButton, "LoadPointWorkOnButton")
        Me.LoadPointWorkOnButton.Name = "LoadPointWorkOnButton"
        Me.LoadPointWorkOnButton.UseVisualStyleBackColor = True
        '
        'ButtonLoadPointDelete
        '
        resources.ApplyResources(Me.ButtonLoadPointDelete, "ButtonLoadPointDelete")
        Me.ButtonLoadPointDelete.Name = "ButtonLoadPointDelete"
        Me.ButtonLoadPointDelete.UseVisualStyleBackColor = True
        '
        'LoadPointAddButton
        '
        resources.ApplyResources(Me.LoadPointAddButton, "LoadPointAddButton")
        Me.LoadPointAddButton.Name = "LoadPointAddButton"
        Me.LoadPointAddButton.UseVisualStyleBackColor = True
        '
        'LoadLinWorkOnButton
        '
        resources.ApplyResources(Me.LoadLinWorkOnButton, "LoadLinWorkOnButton")
        Me.LoadLinWorkOnButton.Name = "LoadLinWorkOnButton"
        Me.LoadLinWorkOnButton.UseVisualStyleBackColor = True
        '
        'LoadLinDeleteButton
        '
        resources.ApplyResources(Me.LoadLinDeleteButton, "LoadLinDeleteButton")
        Me.LoadLinDeleteButton.Name = "LoadLinDeleteButton"
        Me.LoadLinDeleteButton.UseVisualStyleBackColor = True
        '
        'LoadLinAddButton
        '
        resources.ApplyResources(Me.LoadLinAddButton, "LoadLinAddButton")
        Me.LoadLinAddButton.Name = "LoadLinAddButton"
        Me.LoadLinAddButton.UseVisualStyleBackColor = True
        '
        'LoadPointDataGridView
        '
        Me.LoadPointDataGridView.AllowUserToAddRows = False
        Me.LoadPointDataGridView.AllowUserToDeleteRows = False
        Me.LoadPointDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LoadPointDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LoadPoint, Me.LoadAtPoint})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LoadPointDataGridView.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.LoadPointDataGridView, "LoadPointDataGridView")
        Me.LoadPointDataGridView.Name = "LoadPointDataGridView"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LoadPointDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.LoadPointDataGridView.RowHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LoadPointDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle1
        '
        'LoadPoint
        '
        resources.ApplyResources(Me.LoadPoint, "LoadPoint")
        Me.LoadPoint.Name = "LoadPoint"
        '
        'LoadAtPoint
        '
        resources.ApplyResources(Me.LoadAtPoint, "LoadAtPoint")
        Me.LoadAtPoint.Name = "LoadAtPoint"
        '
        'LoadLinDataGridView
        '
        Me.LoadLinDataGridView.AllowUserToAddRows = False
        Me.LoadLinDataGridView.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.LoadLinDataGridView, "LoadLinDataGridView")
        Me.LoadLinDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.LoadLinDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LoadStart, Me.LoadEnd, Me.LoadAtStart, Me.LoadAtEnd})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LoadLinDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.LoadLinDataGridView.Name = "LoadLinDataGridView"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LoadLinDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.LoadLinDataGridView.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LoadLinDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
        '
        'LoadStart
        '
        resources.ApplyResources(Me.LoadStart, "LoadStart")
        Me.LoadStart.Name = "LoadStart"
        '
        'LoadEnd
        '
        resources.ApplyResources(Me.LoadEnd, "LoadEnd")
        Me.LoadEnd.Name = "LoadEnd"
        '
        'LoadAtStart
        '
        resources.ApplyResources(Me.LoadAtStart, "LoadAtStart")
        Me.LoadAtStart.Name = "LoadAtStart"
        '
        'LoadAtEnd
        '
        resources.ApplyResources(Me.LoadAtEnd, "LoadAtEnd")
        Me.LoadAtEnd.Name = "LoadAtEnd"
        '
        'tp_armouring
        '
        Me.tp_armouring.Controls.Add(Me.btn_ReinfContinue)
        Me.tp_armouring.Controls.Add(Me.GroupBox7)
        Me.tp_armouring.Controls.Add(Me.ReinforcementBackButton)
        resources.ApplyResources(Me.tp_armouring, "tp_armouring")
        Me.tp_armouring.Name = "tp_armouring"
        Me.tp_armouring.UseVisualStyleBackColor = True
        '
        'btn_ReinfContinue
        '
        resources.ApplyResources(Me.btn_ReinfContinue, "btn_ReinfContinue")
        Me.btn_ReinfContinue.Name = "btn_ReinfContinue"
        Me.btn_ReinfContinue.Tag = "continue"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX2DmImage)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX2DmImage)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASYDmImage)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASYDmImage)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX1DmImage)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX1DmImage)
        Me.GroupBox7.Controls.Add(Me.generalReinfDiameterImage)
        Me.GroupBox7.Controls.Add(Me.lbl_reinfCarryComp)
        Me.GroupBox7.Controls.Add(Me.lbl_reinfBearingComp)
        Me.GroupBox7.Controls.Add(Me.ckBx_generalReinfDiameter)
        Me.GroupBox7.Controls.Add(Me.cbBx_generalReinfDiameter)
        Me.GroupBox7.Controls.Add(Me.ckBx_Comp2UserdefReinfchecked)
        Me.GroupBox7.Controls.Add(Me.ckBx_comp1userdefReinfchecked)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX2DmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX2NbIComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX2DmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX2NbIComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASYDmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASYNbIComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASYDmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASYNbIComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX1DmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX1NbIComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX1DmComboBox)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX1NbIComboBox1)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfASYLabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfASX2Label)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfASX1Label)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX1NbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASZNbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASYNbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX2NbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom2ASX2NbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinfCom1ASX1NbILabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinforceASYTopLabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinforceASX2TopLabel)
        Me.GroupBox7.Controls.Add(Me.GeoBondReeinforceASX1TopLabel)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'GeoBondReeinfCom2ASX2DmImage
        '
        Me.GeoBondReeinfCom2ASX2DmImage.Image = My.Resources.Resources.DiameterChar_Disebled
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX2DmImage, "GeoBondReeinfCom2ASX2DmImage")
        Me.GeoBondReeinfCom2ASX2DmImage.Name = "GeoBondReeinfCom2ASX2DmImage"
        Me.GeoBondReeinfCom2ASX2DmImage.TabStop = False
        '
        'GeoBondReeinfCom1ASX2DmImage
        '
        Me.GeoBondReeinfCom1ASX2DmImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX2DmImage, "GeoBondReeinfCom1ASX2DmImage")
        Me.GeoBondReeinfCom1ASX2DmImage.Name = "GeoBondReeinfCom1ASX2DmImage"
        Me.GeoBondReeinfCom1ASX2DmImage.TabStop = False
        '
        'GeoBondReeinfCom2ASYDmImage
        '
        Me.GeoBondReeinfCom2ASYDmImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.GeoBondReeinfCom2ASYDmImage, "GeoBondReeinfCom2ASYDmImage")
        Me.GeoBondReeinfCom2ASYDmImage.Name = "GeoBondReeinfCom2ASYDmImage"
        Me.GeoBondReeinfCom2ASYDmImage.TabStop = False
        '
        'GeoBondReeinfCom1ASYDmImage
        '
        Me.GeoBondReeinfCom1ASYDmImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.GeoBondReeinfCom1ASYDmImage, "GeoBondReeinfCom1ASYDmImage")
        Me.GeoBondReeinfCom1ASYDmImage.Name = "GeoBondReeinfCom1ASYDmImage"
        Me.GeoBondReeinfCom1ASYDmImage.TabStop = False
        '
        'GeoBondReeinfCom2ASX1DmImage
        '
        Me.GeoBondReeinfCom2ASX1DmImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX1DmImage, "GeoBondReeinfCom2ASX1DmImage")
        Me.GeoBondReeinfCom2ASX1DmImage.Name = "GeoBondReeinfCom2ASX1DmImage"
        Me.GeoBondReeinfCom2ASX1DmImage.TabStop = False
        '
        'GeoBondReeinfCom1ASX1DmImage
        '
        Me.GeoBondReeinfCom1ASX1DmImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX1DmImage, "GeoBondReeinfCom1ASX1DmImage")
        Me.GeoBondReeinfCom1ASX1DmImage.Name = "GeoBondReeinfCom1ASX1DmImage"
        Me.GeoBondReeinfCom1ASX1DmImage.TabStop = False
        '
        'generalReinfDiameterImage
        '
        Me.generalReinfDiameterImage.Image = My.Resources.Resources.DiameterChar
        resources.ApplyResources(Me.generalReinfDiameterImage, "generalReinfDiameterImage")
        Me.generalReinfDiameterImage.Name = "generalReinfDiameterImage"
        Me.generalReinfDiameterImage.TabStop = False
        '
        'lbl_reinfCarryComp
        '
        resources.ApplyResources(Me.lbl_reinfCarryComp, "lbl_reinfCarryComp")
        Me.lbl_reinfCarryComp.BackColor = System.Drawing.Color.SteelBlue
        Me.lbl_reinfCarryComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_reinfCarryComp.MinimumSize = New System.Drawing.Size(0, 20)
        Me.lbl_reinfCarryComp.Name = "lbl_reinfCarryComp"
        '
        'lbl_reinfBearingComp
        '
        resources.ApplyResources(Me.lbl_reinfBearingComp, "lbl_reinfBearingComp")
        Me.lbl_reinfBearingComp.BackColor = System.Drawing.Color.YellowGreen
        Me.lbl_reinfBearingComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_reinfBearingComp.MinimumSize = New System.Drawing.Size(0, 20)
        Me.lbl_reinfBearingComp.Name = "lbl_reinfBearingComp"
        '
        'ckBx_generalReinfDiameter
        '
        resources.ApplyResources(Me.ckBx_generalReinfDiameter, "ckBx_generalReinfDiameter")
        Me.ckBx_generalReinfDiameter.Checked = True
        Me.ckBx_generalReinfDiameter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBx_generalReinfDiameter.Name = "ckBx_generalReinfDiameter"
        Me.ckBx_generalReinfDiameter.UseVisualStyleBackColor = True
        '
        'cbBx_generalReinfDiameter
        '
        Me.cbBx_generalReinfDiameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBx_generalReinfDiameter.FormattingEnabled = True
        resources.ApplyResources(Me.cbBx_generalReinfDiameter, "cbBx_generalReinfDiameter")
        Me.cbBx_generalReinfDiameter.Name = "cbBx_generalReinfDiameter"
        '
        'ckBx_Comp2UserdefReinfchecked
        '
        resources.ApplyResources(Me.ckBx_Comp2UserdefReinfchecked, "ckBx_Comp2UserdefReinfchecked")
        Me.ckBx_Comp2UserdefReinfchecked.Checked = True
        Me.ckBx_Comp2UserdefReinfchecked.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBx_Comp2UserdefReinfchecked.Name = "ckBx_Comp2UserdefReinfchecked"
        Me.ckBx_Comp2UserdefReinfchecked.UseVisualStyleBackColor = True
        '
        'ckBx_comp1userdefReinfchecked
        '
        resources.ApplyResources(Me.ckBx_comp1userdefReinfchecked, "ckBx_comp1userdefReinfchecked")
        Me.ckBx_comp1userdefReinfchecked.Checked = True
        Me.ckBx_comp1userdefReinfchecked.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBx_comp1userdefReinfchecked.Name = "ckBx_comp1userdefReinfchecked"
        Me.ckBx_comp1userdefReinfchecked.UseVisualStyleBackColor = True
        '
        'GeoBondReeinfCom2ASX2DmComboBox
        '
        Me.GeoBondReeinfCom2ASX2DmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASX2DmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX2DmComboBox, "GeoBondReeinfCom2ASX2DmComboBox")
        Me.GeoBondReeinfCom2ASX2DmComboBox.Name = "GeoBondReeinfCom2ASX2DmComboBox"
        '
        'GeoBondReeinfCom2ASX2NbIComboBox
        '
        Me.GeoBondReeinfCom2ASX2NbIComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASX2NbIComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX2NbIComboBox, "GeoBondReeinfCom2ASX2NbIComboBox")
        Me.GeoBondReeinfCom2ASX2NbIComboBox.Name = "GeoBondReeinfCom2ASX2NbIComboBox"
        '
        'GeoBondReeinfCom1ASX2DmComboBox
        '
        Me.GeoBondReeinfCom1ASX2DmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASX2DmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX2DmComboBox, "GeoBondReeinfCom1ASX2DmComboBox")
        Me.GeoBondReeinfCom1ASX2DmComboBox.Name = "GeoBondReeinfCom1ASX2DmComboBox"
        '
        'GeoBondReeinfCom1ASX2NbIComboBox
        '
        Me.GeoBondReeinfCom1ASX2NbIComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASX2NbIComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX2NbIComboBox, "GeoBondReeinfCom1ASX2NbIComboBox")
        Me.GeoBondReeinfCom1ASX2NbIComboBox.Name = "GeoBondReeinfCom1ASX2NbIComboBox"
        '
        'GeoBondReeinfCom2ASYDmComboBox
        '
        Me.GeoBondReeinfCom2ASYDmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASYDmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASYDmComboBox, "GeoBondReeinfCom2ASYDmComboBox")
        Me.GeoBondReeinfCom2ASYDmComboBox.Name = "GeoBondReeinfCom2ASYDmComboBox"
        '
        'GeoBondReeinfCom2ASYNbIComboBox
        '
        Me.GeoBondReeinfCom2ASYNbIComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASYNbIComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASYNbIComboBox, "GeoBondReeinfCom2ASYNbIComboBox")
        Me.GeoBondReeinfCom2ASYNbIComboBox.Name = "GeoBondReeinfCom2ASYNbIComboBox"
        '
        'GeoBondReeinfCom1ASYDmComboBox
        '
        Me.GeoBondReeinfCom1ASYDmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASYDmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASYDmComboBox, "GeoBondReeinfCom1ASYDmComboBox")
        Me.GeoBondReeinfCom1ASYDmComboBox.Name = "GeoBondReeinfCom1ASYDmComboBox"
        '
        'GeoBondReeinfCom1ASYNbIComboBox
        '
        Me.GeoBondReeinfCom1ASYNbIComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASYNbIComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASYNbIComboBox, "GeoBondReeinfCom1ASYNbIComboBox")
        Me.GeoBondReeinfCom1ASYNbIComboBox.Name = "GeoBondReeinfCom1ASYNbIComboBox"
        '
        'GeoBondReeinfCom2ASX1DmComboBox
        '
        Me.GeoBondReeinfCom2ASX1DmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASX1DmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX1DmComboBox, "GeoBondReeinfCom2ASX1DmComboBox")
        Me.GeoBondReeinfCom2ASX1DmComboBox.Name = "GeoBondReeinfCom2ASX1DmComboBox"
        '
        'GeoBondReeinfCom2ASX1NbIComboBox
        '
        Me.GeoBondReeinfCom2ASX1NbIComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom2ASX1NbIComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX1NbIComboBox, "GeoBondReeinfCom2ASX1NbIComboBox")
        Me.GeoBondReeinfCom2ASX1NbIComboBox.Name = "GeoBondReeinfCom2ASX1NbIComboBox"
        '
        'GeoBondReeinfCom1ASX1DmComboBox
        '
        Me.GeoBondReeinfCom1ASX1DmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASX1DmComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX1DmComboBox, "GeoBondReeinfCom1ASX1DmComboBox")
        Me.GeoBondReeinfCom1ASX1DmComboBox.Name = "GeoBondReeinfCom1ASX1DmComboBox"
        '
        'GeoBondReeinfCom1ASX1NbIComboBox1
        '
        Me.GeoBondReeinfCom1ASX1NbIComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GeoBondReeinfCom1ASX1NbIComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX1NbIComboBox1, "GeoBondReeinfCom1ASX1NbIComboBox1")
        Me.GeoBondReeinfCom1ASX1NbIComboBox1.Name = "GeoBondReeinfCom1ASX1NbIComboBox1"
        '
        'GeoBondReeinfASYLabel
        '
        resources.ApplyResources(Me.GeoBondReeinfASYLabel, "GeoBondReeinfASYLabel")
        Me.GeoBondReeinfASYLabel.Name = "GeoBondReeinfASYLabel"
        '
        'GeoBondReeinfASX2Label
        '
        resources.ApplyResources(Me.GeoBondReeinfASX2Label, "GeoBondReeinfASX2Label")
        Me.GeoBondReeinfASX2Label.Name = "GeoBondReeinfASX2Label"
        '
        'GeoBondReeinfASX1Label
        '
        resources.ApplyResources(Me.GeoBondReeinfASX1Label, "GeoBondReeinfASX1Label")
        Me.GeoBondReeinfASX1Label.Name = "GeoBondReeinfASX1Label"
        '
        'GeoBondReeinfCom2ASX1NbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX1NbILabel, "GeoBondReeinfCom2ASX1NbILabel")
        Me.GeoBondReeinfCom2ASX1NbILabel.Name = "GeoBondReeinfCom2ASX1NbILabel"
        '
        'GeoBondReeinfCom1ASZNbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom1ASZNbILabel, "GeoBondReeinfCom1ASZNbILabel")
        Me.GeoBondReeinfCom1ASZNbILabel.Name = "GeoBondReeinfCom1ASZNbILabel"
        '
        'GeoBondReeinfCom2ASYNbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom2ASYNbILabel, "GeoBondReeinfCom2ASYNbILabel")
        Me.GeoBondReeinfCom2ASYNbILabel.Name = "GeoBondReeinfCom2ASYNbILabel"
        '
        'GeoBondReeinfCom1ASX2NbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX2NbILabel, "GeoBondReeinfCom1ASX2NbILabel")
        Me.GeoBondReeinfCom1ASX2NbILabel.Name = "GeoBondReeinfCom1ASX2NbILabel"
        '
        'GeoBondReeinfCom2ASX2NbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom2ASX2NbILabel, "GeoBondReeinfCom2ASX2NbILabel")
        Me.GeoBondReeinfCom2ASX2NbILabel.Name = "GeoBondReeinfCom2ASX2NbILabel"
        '
        'GeoBondReeinfCom1ASX1NbILabel
        '
        resources.ApplyResources(Me.GeoBondReeinfCom1ASX1NbILabel, "GeoBondReeinfCom1ASX1NbILabel")
        Me.GeoBondReeinfCom1ASX1NbILabel.Name = "GeoBondReeinfCom1ASX1NbILabel"
        '
        'GeoBondReeinforceASYTopLabel
        '
        resources.ApplyResources(Me.GeoBondReeinforceASYTopLabel, "GeoBondReeinforceASYTopLabel")
        Me.GeoBondReeinforceASYTopLabel.MinimumSize = New System.Drawing.Size(200, 15)
        Me.GeoBondReeinforceASYTopLabel.Name = "GeoBondReeinforceASYTopLabel"
        '
        'GeoBondReeinforceASX2TopLabel
        '
        resources.ApplyResources(Me.GeoBondReeinforceASX2TopLabel, "GeoBondReeinforceASX2TopLabel")
        Me.GeoBondReeinforceASX2TopLabel.MinimumSize = New System.Drawing.Size(200, 15)
        Me.GeoBondReeinforceASX2TopLabel.Name = "GeoBondReeinforceASX2TopLabel"
        '
        'GeoBondReeinforceASX1TopLabel
        '
        resources.ApplyResources(Me.GeoBondReeinforceASX1TopLabel, "GeoBondReeinforceASX1TopLabel")
        Me.GeoBondReeinforceASX1TopLabel.MinimumSize = New System.Drawing.Size(200, 15)
        Me.GeoBondReeinforceASX1TopLabel.Name = "GeoBondReeinforceASX1TopLabel"
        '
        'ReinforcementBackButton
        '
        resources.ApplyResources(Me.ReinforcementBackButton, "ReinforcementBackButton")
        Me.ReinforcementBackButton.Name = "ReinforcementBackButton"
        Me.ReinforcementBackButton.Tag = "back"
        '
        'tp_options
        '
        Me.tp_options.Controls.Add(Me.btn_calculateDef)
        Me.tp_options.Controls.Add(Me.gBx_Options)
        Me.tp_options.Controls.Add(Me.OptionBackButton)
        resources.ApplyResources(Me.tp_options, "tp_options")
        Me.tp_options.Name = "tp_options"
        Me.tp_options.UseVisualStyleBackColor = True
        '
        'btn_calculateDef
        '
        resources.ApplyResources(Me.btn_calculateDef, "btn_calculateDef")
        Me.btn_calculateDef.Name = "btn_calculateDef"
        Me.btn_calculateDef.UseVisualStyleBackColor = True
        '
        'gBx_Options
        '
        resources.ApplyResources(Me.gBx_Options, "gBx_Options")
        Me.gBx_Options.MaximumSize = New System.Drawing.Size(310, 521)
        Me.gBx_Options.MinimumSize = New System.Drawing.Size(310, 521)
        Me.gBx_Options.Name = "gBx_Options"
        Me.gBx_Options.TabStop = False
        '
        'OptionBackButton
        '
        resources.ApplyResources(Me.OptionBackButton, "OptionBackButton")
        Me.OptionBackButton.Name = "OptionBackButton"
        Me.OptionBackButton.UseVisualStyleBackColor = True
        '
        'btn_calculate
        '
        resources.ApplyResources(Me.btn_calculate, "btn_calculate")
        Me.btn_calculate.Name = "btn_calculate"
        Me.btn_calculate.UseVisualStyleBackColor = True
        '
        'frmInput
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btn_calculate)
        Me.Controls.Add(Me.tc_frmInput)
        Me.Controls.Add(Me.ReceivePositionButton)
        Me.Name = "frmInput"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tc_frmInput.ResumeLayout(False)
        Me.tp_general.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tp_geometry.ResumeLayout(False)
        Me.GeneralGroupBox.ResumeLayout(False)
        Me.GeneralGroupBox.PerformLayout()
        Me.gpBx_UnitJointLengthMode.ResumeLayout(False)
        Me.gpBx_UnitJointLengthMode.PerformLayout()
        Me.tp_loads.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.LoadPointDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadLinDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_armouring.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.GeoBondReeinfCom2ASX2DmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeoBondReeinfCom1ASX2DmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeoBondReeinfCom2ASYDmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeoBondReeinfCom1ASYDmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeoBondReeinfCom2ASX1DmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeoBondReeinfCom1ASX1DmImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.generalReinfDiameterImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_options.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
