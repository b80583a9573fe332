<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashScreen))
    Me.StartButton = New System.Windows.Forms.Button()
    Me.Logo = New System.Windows.Forms.PictureBox()
    Me.LanguageImageComboBox = New System.Windows.Forms.ImageCombo()
    Me.lblInfoExpiryDate = New System.Windows.Forms.Label()
    Me.RegistrationPanel = New System.Windows.Forms.Panel()
    CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'StartButton
    '
    resources.ApplyResources(Me.StartButton, "StartButton")
    Me.StartButton.Name = "StartButton"
    Me.StartButton.UseVisualStyleBackColor = true
    '
    'Logo
    '
    Me.Logo.BackColor = System.Drawing.Color.Transparent
    Me.Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Logo.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.Logo, "Logo")
    Me.Logo.Name = "Logo"
    Me.Logo.TabStop = false
    '
    'LanguageImageComboBox
    '
    Me.LanguageImageComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.LanguageImageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.LanguageImageComboBox, "LanguageImageComboBox")
    Me.LanguageImageComboBox.Name = "LanguageImageComboBox"
    '
    'lblInfoExpiryDate
    '
    Me.lblInfoExpiryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
    Me.lblInfoExpiryDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    resources.ApplyResources(Me.lblInfoExpiryDate, "lblInfoExpiryDate")
    Me.lblInfoExpiryDate.Name = "lblInfoExpiryDate"
    '
    'RegistrationPanel
    '
    resources.ApplyResources(Me.RegistrationPanel, "RegistrationPanel")
    Me.RegistrationPanel.Name = "RegistrationPanel"
    '
    'frmSplashScreen
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.lblInfoExpiryDate)
    Me.Controls.Add(Me.RegistrationPanel)
    Me.Controls.Add(Me.StartButton)
    Me.Controls.Add(Me.Logo)
    Me.Controls.Add(Me.LanguageImageComboBox)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "frmSplashScreen"
    CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents LanguageImageComboBox As System.Windows.Forms.ImageCombo
    Friend WithEvents lblInfoExpiryDate As System.Windows.Forms.Label
    Friend WithEvents RegistrationPanel As System.Windows.Forms.Panel

End Class
