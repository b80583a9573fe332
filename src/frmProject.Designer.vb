<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProject
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProject))
        Me.lblPrjectNr = New System.Windows.Forms.Label
        Me.lblDesigner = New System.Windows.Forms.Label
        Me.lblProject = New System.Windows.Forms.Label
        Me.Project_Num = New System.Windows.Forms.TextBox
        Me.Designer_2 = New System.Windows.Forms.TextBox
        Me.Designer_1 = New System.Windows.Forms.TextBox
        Me.Project_3 = New System.Windows.Forms.TextBox
        Me.Project_2 = New System.Windows.Forms.TextBox
        Me.Project_1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblPrjectNr
        '
        resources.ApplyResources(Me.lblPrjectNr, "lblPrjectNr")
        Me.lblPrjectNr.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrjectNr.Name = "lblPrjectNr"
        '
        'lblDesigner
        '
        resources.ApplyResources(Me.lblDesigner, "lblDesigner")
        Me.lblDesigner.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesigner.Name = "lblDesigner"
        '
        'lblProject
        '
        resources.ApplyResources(Me.lblProject, "lblProject")
        Me.lblProject.BackColor = System.Drawing.SystemColors.Control
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Name = "lblProject"
        '
        'Project_Num
        '
        resources.ApplyResources(Me.Project_Num, "Project_Num")
        Me.Project_Num.Name = "Project_Num"
        Me.Project_Num.Tag = "Project_Num"
        '
        'Designer_2
        '
        resources.ApplyResources(Me.Designer_2, "Designer_2")
        Me.Designer_2.Name = "Designer_2"
        Me.Designer_2.Tag = "Designer_2"
        '
        'Designer_1
        '
        resources.ApplyResources(Me.Designer_1, "Designer_1")
        Me.Designer_1.Name = "Designer_1"
        Me.Designer_1.Tag = "Designer_1"
        '
        'Project_3
        '
        resources.ApplyResources(Me.Project_3, "Project_3")
        Me.Project_3.Name = "Project_3"
        Me.Project_3.Tag = "Project_3"
        '
        'Project_2
        '
        resources.ApplyResources(Me.Project_2, "Project_2")
        Me.Project_2.Name = "Project_2"
        Me.Project_2.Tag = "Project_2"
        '
        'Project_1
        '
        resources.ApplyResources(Me.Project_1, "Project_1")
        Me.Project_1.Name = "Project_1"
        Me.Project_1.Tag = "Project_1"
        '
        'frmProject
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblPrjectNr)
        Me.Controls.Add(Me.lblDesigner)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.Project_Num)
        Me.Controls.Add(Me.Designer_2)
        Me.Controls.Add(Me.Designer_1)
        Me.Controls.Add(Me.Project_3)
        Me.Controls.Add(Me.Project_2)
        Me.Controls.Add(Me.Project_1)
        Me.Name = "frmProject"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPrjectNr As System.Windows.Forms.Label
    Friend WithEvents lblDesigner As System.Windows.Forms.Label
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents Project_Num As System.Windows.Forms.TextBox
    Friend WithEvents Designer_2 As System.Windows.Forms.TextBox
    Friend WithEvents Designer_1 As System.Windows.Forms.TextBox
    Friend WithEvents Project_3 As System.Windows.Forms.TextBox
    Friend WithEvents Project_2 As System.Windows.Forms.TextBox
    Friend WithEvents Project_1 As System.Windows.Forms.TextBox
End Class
