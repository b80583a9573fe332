<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbx_automatic = New System.Windows.Forms.GroupBox()
        Me.cBx_OptimationMode = New System.Windows.Forms.ComboBox()
        Me.lbl_optimationMode = New System.Windows.Forms.Label()
        Me.gBx_BounderyConditions = New System.Windows.Forms.GroupBox()
        Me.ckBx_InterDist = New System.Windows.Forms.CheckBox()
        Me.ckBx_EdgeDist = New System.Windows.Forms.CheckBox()
        Me.ckBx_NumOfThorn = New System.Windows.Forms.CheckBox()
        Me.iLbl_ThornCount = New HDFrame.Windows.IndexLabel()
        Me.iLbl_EdgeDist = New HDFrame.Windows.IndexLabel()
        Me.iLbL_InterDist = New HDFrame.Windows.IndexLabel()
        Me.nEd_EdgeDist = New HDFrame.Windows.NumEditNL()
        Me.nEd_InterDist = New HDFrame.Windows.NumEditNL()
        Me.nEd_thornCount = New HDFrame.Windows.NumEditNL()
        Me.rBtn_automatic = New System.Windows.Forms.RadioButton()
        Me.gbx_specialV = New System.Windows.Forms.GroupBox()
        Me.ckBx_OverallV = New System.Windows.Forms.CheckBox()
        Me.ckBx_right = New System.Windows.Forms.CheckBox()
        Me.ckBx_leftArea = New System.Windows.Forms.CheckBox()
        Me.iLbl_left = New HDFrame.Windows.IndexLabel()
        Me.IndexLabel2 = New HDFrame.Windows.IndexLabel()
        Me.nEd_rightV = New HDFrame.Windows.NumEditNL()
        Me.nEd_leftV = New HDFrame.Windows.NumEditNL()
        Me.cbx_ThornType = New System.Windows.Forms.ComboBox()
        Me.lbl_ThornType = New System.Windows.Forms.Label()
        Me.gBx_manual = New System.Windows.Forms.GroupBox()
        Me.btn_ThrustThornDel = New System.Windows.Forms.Button()
        Me.btn_TrustThornAdd = New System.Windows.Forms.Button()
        Me.dgv_ThornManu = New System.Windows.Forms.DataGridView()
        Me.NoOfDowel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Designation = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.placeXDirection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.placeYDirection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rBtn_manual = New System.Windows.Forms.RadioButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.DockPanel = New System.Windows.Forms.Panel()
        Me.xhLabel = New System.Windows.Forms.Label()
        Me.cbbx_DistFactor = New System.Windows.Forms.ComboBox()
        Me.lbl_DistFactor = New System.Windows.Forms.Label()
        Me.gbx_automatic.SuspendLayout()
        Me.gBx_BounderyConditions.SuspendLayout()
        Me.gbx_specialV.SuspendLayout()
        Me.gBx_manual.SuspendLayout()
        CType(Me.dgv_ThornManu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbx_automatic
        '
        Me.gbx_automatic.Controls.Add(Me.cBx_OptimationMode)
        Me.gbx_automatic.Controls.Add(Me.lbl_optimationMode)
        Me.gbx_automatic.Controls.Add(Me.gBx_BounderyConditions)
        Me.gbx_automatic.Controls.Add(Me.rBtn_automatic)
        Me.gbx_automatic.Controls.Add(Me.gbx_specialV)
        Me.gbx_automatic.Controls.Add(Me.cbx_ThornType)
        Me.gbx_automatic.Controls.Add(Me.lbl_ThornType)
        resources.ApplyResources(Me.gbx_automatic, "gbx_automatic")
        Me.gbx_automatic.Name = "gbx_automatic"
        Me.gbx_automatic.TabStop = False
        '
        'cBx_OptimationMode
        '
        Me.cBx_OptimationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cBx_OptimationMode, "cBx_OptimationMode")
        Me.cBx_OptimationMode.FormattingEnabled = True
        Me.cBx_OptimationMode.Name = "cBx_OptimationMode"
        '
        'lbl_optimationMode
        '
        resources.ApplyResources(Me.lbl_optimationMode, "lbl_optimationMode")
        Me.lbl_optimationMode.Name = "lbl_optimationMode"
        '
        'gBx_BounderyConditions
        '
        Me.gBx_BounderyConditions.Controls.Add(Me.ckBx_InterDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.ckBx_EdgeDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.ckBx_NumOfThorn)
        Me.gBx_BounderyConditions.Controls.Add(Me.iLbl_ThornCount)
        Me.gBx_BounderyConditions.Controls.Add(Me.iLbl_EdgeDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.iLbL_InterDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.nEd_EdgeDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.nEd_InterDist)
        Me.gBx_BounderyConditions.Controls.Add(Me.nEd_thornCount)
        resources.ApplyResources(Me.gBx_BounderyConditions, "gBx_BounderyConditions")
        Me.gBx_BounderyConditions.Name = "gBx_BounderyConditions"
        Me.gBx_BounderyConditions.TabStop = False
        '
        'ckBx_InterDist
        '
        resources.ApplyResources(Me.ckBx_InterDist, "ckBx_InterDist")
        Me.ckBx_InterDist.Name = "ckBx_InterDist"
        Me.ckBx_InterDist.UseVisualStyleBackColor = True
        '
        'ckBx_EdgeDist
        '
        resources.ApplyResources(Me.ckBx_EdgeDist, "ckBx_EdgeDist")
        Me.ckBx_EdgeDist.Name = "ckBx_EdgeDist"
        Me.ckBx_EdgeDist.UseVisualStyleBackColor = True
        '
        'ckBx_NumOfThorn
        '
        resources.ApplyResources(Me.ckBx_NumOfThorn, "ckBx_NumOfThorn")
        Me.ckBx_NumOfThorn.Name = "ckBx_NumOfThorn"
        Me.ckBx_NumOfThorn.UseVisualStyleBackColor = True
        '
        'iLbl_ThornCount
        '
        resources.ApplyResources(Me.iLbl_ThornCount, "iLbl_ThornCount")
        Me.iLbl_ThornCount.BackColor = System.Drawing.Color.Transparent
        Me.iLbl_ThornCount.MinimumSize = New System.Drawing.Size(60, 16)
        Me.iLbl_ThornCount.Name = "iLbl_ThornCount"
        '
        'iLbl_EdgeDist
        '
        resources.ApplyResources(Me.iLbl_EdgeDist, "iLbl_EdgeDist")
        Me.iLbl_EdgeDist.BackColor = System.Drawing.Color.Transparent
        Me.iLbl_EdgeDist.MinimumSize = New System.Drawing.Size(60, 16)
        Me.iLbl_EdgeDist.Name = "iLbl_EdgeDist"
        '
        'iLbL_InterDist
        '
        resources.ApplyResources(Me.iLbL_InterDist, "iLbL_InterDist")
        Me.iLbL_InterDist.BackColor = System.Drawing.Color.Transparent
        Me.iLbL_InterDist.MinimumSize = New System.Drawing.Size(60, 16)
        Me.iLbL_InterDist.Name = "iLbL_InterDist"
        '
        'nEd_EdgeDist
        '
        resources.ApplyResources(Me.nEd_EdgeDist, "nEd_EdgeDist")
        Me.nEd_EdgeDist.MaximumSize = New System.Drawing.Size(60, 20)
        Me.nEd_EdgeDist.Name = "nEd_EdgeDist"
        Me.nEd_EdgeDist.Value = 1.0R
        Me.nEd_EdgeDist.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'nEd_InterDist
        '
        resources.ApplyResources(Me.nEd_InterDist, "nEd_InterDist")
        Me.nEd_InterDist.MaximumSize = New System.Drawing.Size(60, 20)
        Me.nEd_InterDist.Name = "nEd_InterDist"
        Me.nEd_InterDist.Value = 1.0R
        Me.nEd_InterDist.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'nEd_thornCount
        '
        resources.ApplyResources(Me.nEd_thornCount, "nEd_thornCount")
        Me.nEd_thornCount.MaximumSize = New System.Drawing.Size(60, 20)
        Me.nEd_thornCount.Name = "nEd_thornCount"
        Me.nEd_thornCount.Value = 1.0R
        Me.nEd_thornCount.ValueType = HDFrame.Windows.NumEditNL.EditType.IntegerType
        '
        'rBtn_automatic
        '
        resources.ApplyResources(Me.rBtn_automatic, "rBtn_automatic")
        Me.rBtn_automatic.Name = "rBtn_automatic"
        Me.rBtn_automatic.TabStop = True
        Me.rBtn_automatic.UseVisualStyleBackColor = True
        '
        'gbx_specialV
        '
        Me.gbx_specialV.Controls.Add(Me.ckBx_OverallV)
        Me.gbx_specialV.Controls.Add(Me.ckBx_right)
        Me.gbx_specialV.Controls.Add(Me.ckBx_leftArea)
        Me.gbx_specialV.Controls.Add(Me.iLbl_left)
        Me.gbx_specialV.Controls.Add(Me.IndexLabel2)
        Me.gbx_specialV.Controls.Add(Me.nEd_rightV)
        Me.gbx_specialV.Controls.Add(Me.nEd_leftV)
        resources.ApplyResources(Me.gbx_specialV, "gbx_specialV")
        Me.gbx_specialV.Name = "gbx_specialV"
        Me.gbx_specialV.TabStop = False
        '
        'ckBx_OverallV
        '
        resources.ApplyResources(Me.ckBx_OverallV, "ckBx_OverallV")
        Me.ckBx_OverallV.Name = "ckBx_OverallV"
        Me.ckBx_OverallV.UseVisualStyleBackColor = True
        '
        'ckBx_right
        '
        resources.ApplyResources(Me.ckBx_right, "ckBx_right")
        Me.ckBx_right.Name = "ckBx_right"
        Me.ckBx_right.UseVisualStyleBackColor = True
        '
        'ckBx_leftArea
        '
        resources.ApplyResources(Me.ckBx_leftArea, "ckBx_leftArea")
        Me.ckBx_leftArea.Name = "ckBx_leftArea"
        Me.ckBx_leftArea.UseVisualStyleBackColor = True
        '
        'iLbl_left
        '
        resources.ApplyResources(Me.iLbl_left, "iLbl_left")
        Me.iLbl_left.BackColor = System.Drawing.Color.Transparent
        Me.iLbl_left.MinimumSize = New System.Drawing.Size(60, 16)
        Me.iLbl_left.Name = "iLbl_left"
        '
        'IndexLabel2
        '
        resources.ApplyResources(Me.IndexLabel2, "IndexLabel2")
        Me.IndexLabel2.BackColor = System.Drawing.Color.Transparent
        Me.IndexLabel2.MinimumSize = New System.Drawing.Size(60, 16)
        Me.IndexLabel2.Name = "IndexLabel2"
        '
        'nEd_rightV
        '
        resources.ApplyResources(Me.nEd_rightV, "nEd_rightV")
        Me.nEd_rightV.MaximumSize = New System.Drawing.Size(60, 20)
        Me.nEd_rightV.Name = "nEd_rightV"
        Me.nEd_rightV.Value = 1.0R
        Me.nEd_rightV.ValueType = HDFrame.Windows.NumEditNL.EditType.DoubleType
        '
        'nEd_leftV
        '
        resources.ApplyResources(Me.nEd_leftV, "nEd_leftV")
        Me.nEd_leftV.MaximumSize = New System.Drawing.Size(60, 20)
        Me.nEd_leftV.Name = "nEd_leftV"
        Me.nEd_leftV.Value = 1.0R
        Me.nEd_leftV.ValueType = HDFrame.Windows.NumEditNL.EditType.IntegerType
        '
        'cbx_ThornType
        '
        Me.cbx_ThornType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbx_ThornType, "cbx_ThornType")
        Me.cbx_ThornType.FormattingEnabled = True
        Me.cbx_ThornType.Items.AddRange(New Object() {resources.GetString("cbx_ThornType.Items"), resources.GetString("cbx_ThornType.Items1"), resources.GetString("cbx_ThornType.Items2"), resources.GetString("cbx_ThornType.Items3"), resources.GetString("cbx_ThornType.Items4"), resources.GetString("cbx_ThornType.Items5"), resources.GetString("cbx_ThornType.Items6"), resources.GetString("cbx_ThornType.Items7"), resources.GetString("cbx_ThornType.Items8"), resources.GetString("cbx_ThornType.Items9"), resources.GetString("cbx_ThornType.Items10"), resources.GetString("cbx_ThornType.Items11")})
        Me.cbx_ThornType.Name = "cbx_ThornType"
        '
        'lbl_ThornType
        '
        resources.ApplyResources(Me.lbl_ThornType, "lbl_ThornType")
        Me.lbl_ThornType.Name = "lbl_ThornType"
        '
        'gBx_manual
        '
        Me.gBx_manual.Controls.Add(Me.btn_ThrustThornDel)
        Me.gBx_manual.Controls.Add(Me.btn_TrustThornAdd)
        Me.gBx_manual.Controls.Add(Me.dgv_ThornManu)
        Me.gBx_manual.Controls.Add(Me.rBtn_manual)
        resources.ApplyResources(Me.gBx_manual, "gBx_manual")
        Me.gBx_manual.Name = "gBx_manual"
        Me.gBx_manual.TabStop = False
        '
        'btn_ThrustThornDel
        '
        resources.ApplyResources(Me.btn_ThrustThornDel, "btn_ThrustThornDel")
        Me.btn_ThrustThornDel.Name = "btn_ThrustThornDel"
        Me.btn_ThrustThornDel.UseVisualStyleBackColor = True
        '
        'btn_TrustThornAdd
        '
        resources.ApplyResources(Me.btn_TrustThornAdd, "btn_TrustThornAdd")
        Me.btn_TrustThornAdd.Name = "btn_TrustThornAdd"
        Me.btn_TrustThornAdd.UseVisualStyleBackColor = True
        '
        'dgv_ThornManu
        '
        Me.dgv_ThornManu.AllowUserToAddRows = False
        Me.dgv_ThornManu.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ThornManu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_ThornManu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_ThornManu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NoOfDowel, Me.Designation, Me.placeXDirection, Me.placeYDirection})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_ThornManu.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgv_ThornManu, "dgv_ThornManu")
        Me.dgv_ThornManu.Name = "dgv_ThornManu"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ThornManu.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_ThornManu.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgv_ThornManu.RowsDefaultCellStyle = DataGridViewCellStyle4
        '
        'NoOfDowel
        '
        resources.ApplyResources(Me.NoOfDowel, "NoOfDowel")
        Me.NoOfDowel.Name = "NoOfDowel"
        '
        'Designation
        '
        Me.Designation.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        resources.ApplyResources(Me.Designation, "Designation")
        Me.Designation.Name = "Designation"
        Me.Designation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Designation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'placeXDirection
        '
        resources.ApplyResources(Me.placeXDirection, "placeXDirection")
        Me.placeXDirection.Name = "placeXDirection"
        '
        'placeYDirection
        '
        resources.ApplyResources(Me.placeYDirection, "placeYDirection")
        Me.placeYDirection.Name = "placeYDirection"
        '
        'rBtn_manual
        '
        Me.rBtn_manual.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        resources.ApplyResources(Me.rBtn_manual, "rBtn_manual")
        Me.rBtn_manual.Name = "rBtn_manual"
        Me.rBtn_manual.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'DockPanel
        '
        Me.DockPanel.Controls.Add(Me.xhLabel)
        Me.DockPanel.Controls.Add(Me.cbbx_DistFactor)
        Me.DockPanel.Controls.Add(Me.lbl_DistFactor)
        Me.DockPanel.Controls.Add(Me.gbx_automatic)
        Me.DockPanel.Controls.Add(Me.gBx_manual)
        resources.ApplyResources(Me.DockPanel, "DockPanel")
        Me.DockPanel.Name = "DockPanel"
        '
        'xhLabel
        '
        resources.ApplyResources(Me.xhLabel, "xhLabel")
        Me.xhLabel.Name = "xhLabel"
        '
        'cbbx_DistFactor
        '
        Me.cbbx_DistFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbx_DistFactor, "cbbx_DistFactor")
        Me.cbbx_DistFactor.FormattingEnabled = True
        Me.cbbx_DistFactor.Items.AddRange(New Object() {resources.GetString("cbbx_DistFactor.Items"), resources.GetString("cbbx_DistFactor.Items1"), resources.GetString("cbbx_DistFactor.Items2"), resources.GetString("cbbx_DistFactor.Items3"), resources.GetString("cbbx_DistFactor.Items4"), resources.GetString("cbbx_DistFactor.Items5"), resources.GetString("cbbx_DistFactor.Items6"), resources.GetString("cbbx_DistFactor.Items7"), resources.GetString("cbbx_DistFactor.Items8"), resources.GetString("cbbx_DistFactor.Items9"), resources.GetString("cbbx_DistFactor.Items10"), resources.GetString("cbbx_DistFactor.Items11")})
        Me.cbbx_DistFactor.Name = "cbbx_DistFactor"
        '
        'lbl_DistFactor
        '
        resources.ApplyResources(Me.lbl_DistFactor, "lbl_DistFactor")
        Me.lbl_DistFactor.Name = "lbl_DistFactor"
        '
        'frmOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DockPanel)
        Me.Name = "frmOptions"
        Me.gbx_automatic.ResumeLayout(False)
        Me.gbx_automatic.PerformLayout()
        Me.gBx_BounderyConditions.ResumeLayout(False)
        Me.gBx_BounderyConditions.PerformLayout()
        Me.gbx_specialV.ResumeLayout(False)
        Me.gbx_specialV.PerformLayout()
        Me.gBx_manual.ResumeLayout(False)
        Me.gBx_manual.PerformLayout()
        CType(Me.dgv_ThornManu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel.ResumeLayout(False)
        Me.DockPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbx_automatic As System.Windows.Forms.GroupBox
    Friend WithEvents gbx_specialV As System.Windows.Forms.GroupBox
    Friend WithEvents cbx_ThornType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ThornType As System.Windows.Forms.Label
    Friend WithEvents rBtn_automatic As System.Windows.Forms.RadioButton
    Friend WithEvents ckBx_right As System.Windows.Forms.CheckBox
    Friend WithEvents ckBx_leftArea As System.Windows.Forms.CheckBox
    Friend WithEvents iLbl_left As HDFrame.Windows.IndexLabel
    Friend WithEvents IndexLabel2 As HDFrame.Windows.IndexLabel
    Friend WithEvents nEd_rightV As HDFrame.Windows.NumEditNL
    Friend WithEvents nEd_leftV As HDFrame.Windows.NumEditNL
    Friend WithEvents ckBx_OverallV As System.Windows.Forms.CheckBox
    Friend WithEvents gBx_BounderyConditions As System.Windows.Forms.GroupBox
    Friend WithEvents ckBx_InterDist As System.Windows.Forms.CheckBox
    Friend WithEvents ckBx_EdgeDist As System.Windows.Forms.CheckBox
    Friend WithEvents ckBx_NumOfThorn As System.Windows.Forms.CheckBox
    Friend WithEvents iLbl_ThornCount As HDFrame.Windows.IndexLabel
    Friend WithEvents iLbl_EdgeDist As HDFrame.Windows.IndexLabel
    Friend WithEvents iLbL_InterDist As HDFrame.Windows.IndexLabel
    Friend WithEvents nEd_EdgeDist As HDFrame.Windows.NumEditNL
    Friend WithEvents nEd_InterDist As HDFrame.Windows.NumEditNL
    Friend WithEvents nEd_thornCount As HDFrame.Windows.NumEditNL
    Friend WithEvents gBx_manual As System.Windows.Forms.GroupBox
    Friend WithEvents btn_ThrustThornDel As System.Windows.Forms.Button
    Friend WithEvents btn_TrustThornAdd As System.Windows.Forms.Button
    Friend WithEvents dgv_ThornManu As System.Windows.Forms.DataGridView
    Friend WithEvents rBtn_manual As System.Windows.Forms.RadioButton
    Friend WithEvents cBx_OptimationMode As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_optimationMode As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DockPanel As System.Windows.Forms.Panel
    Friend WithEvents cbbx_DistFactor As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_DistFactor As System.Windows.Forms.Label
    Friend WithEvents xhLabel As System.Windows.Forms.Label
    Friend WithEvents NoOfDowel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Designation As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents placeXDirection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents placeYDirection As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
