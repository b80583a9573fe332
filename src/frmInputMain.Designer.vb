<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InputPanel = New System.Windows.Forms.Panel()
        Me.GraphicPanel = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'InputPanel
        '
        Me.InputPanel.BackColor = System.Drawing.SystemColors.Control
        Me.InputPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InputPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.InputPanel.Location = New System.Drawing.Point(0, 0)
        Me.InputPanel.Name = "InputPanel"
        Me.InputPanel.Size = New System.Drawing.Size(340, 873)
        Me.InputPanel.TabIndex = 32
        '
        'GraphicPanel
        '
        Me.GraphicPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GraphicPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphicPanel.Location = New System.Drawing.Point(340, 0)
        Me.GraphicPanel.Name = "GraphicPanel"
        Me.GraphicPanel.Size = New System.Drawing.Size(767, 873)
        Me.GraphicPanel.TabIndex = 33
        '
        'frmInputMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1107, 873)
        Me.Controls.Add(Me.GraphicPanel)
        Me.Controls.Add(Me.InputPanel)
        Me.Name = "frmInputMain"
        Me.Text = "frmInputMain"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InputPanel As System.Windows.Forms.Panel
    Friend WithEvents GraphicPanel As System.Windows.Forms.Panel
End Class
