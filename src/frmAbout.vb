' About dialog that fills its version label and mail and web links from global product data, and
' closes on OK or Escape. Clicking a link passes its text to the shell: the web text as it stands,
' the mail text with a "mailto:" prefix. The constructor looks up an optional service from the
' application's service registry and subscribes to its property changes, which are shown by name
' in a message box. Double-clicking the picture calls into that service, and closing the form
' unsubscribes again, so the service's lifetime never extends to the closed form.
Imports System.Diagnostics
Imports HDFrame.SZGroup
Imports HDFrame


Imports HDFrame.HDFrameGlobal
Imports CRET.Interfaces
Imports CRET.Project
Imports System.ComponentModel

Public Class frmAbout

#Region " Constructor, Variables, Overridable Methods "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        Me.SetLanguage()

        ' The service may not be registered, so _Plus can stay Nothing, and each later use checks
        ' for that first.
        _Plus = ApplicationServices.GetInstance.GetService(GetType(IHiddenplusService))
        If _Plus IsNot Nothing Then
            AddHandler _Plus.PropertyChanged, AddressOf Plus_PropertyChanged

        End If

    End Sub

    Private Key_ShiftAlt_Press As Boolean = False
    Private _Plus As IHiddenplusService


#End Region

#Region " Methods "

#Region " General "

    Private Sub SetLanguage()

    End Sub

#End Region

#End Region

#Region " Eventhandler "

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lbl_Version.Text = CRETGlobal.ProductName()
        LinkLabel_Mail.Text = CRETGlobal.EMailAdress()
        LinkLabel_Web.Text = CRETGlobal.InternetAdress()

        ' Both buttons are disabled and hidden here, so their click handlers run only if other
        ' code shows and enables them again.
        Me.BtnInfo.Enabled = False
        Me.BtnLog.Enabled = False

        Me.BtnInfo.Visible = False
        Me.BtnLog.Visible = False


    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()

    End Sub

    Private Sub LinkLabel_Web_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Web.LinkClicked, AsLinkLabel_Web.LinkClicked
        System.Diagnostics.Process.Start(CType(sender, LinkLabel).Text)

    End Sub

    Private Sub LinkLabel_Mail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Mail.LinkClicked, AsLinkLabel_Mail.LinkClicked
        Try
            ' The "mailto:" prefix makes the shell open the default mail client; if starting it
            ' throws, the message is shown instead of ending the program.
            System.Diagnostics.Process.Start("mailto:" + CType(sender, LinkLabel).Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "VELROLIX CRET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInfo.Click
        Dim infos As HDFrame.frmLinkedAssemblies
        infos = New HDFrame.frmLinkedAssemblies

        ' ShowDialog blocks until the window closes, and a form shown modally is not disposed on
        ' close, so it is released here.
        infos.ShowDialog()
        infos.Dispose()

    End Sub

#End Region

    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frmAbout_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        Key_ShiftAlt_Press = False

    End Sub

    Private Sub BtnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLog.Click
        Dim UfrmLog As New HDFrame.frmLog

        ' The log path is built from the startup folder, for example a startup folder of C:\App
        ' gives C:\App\Log\Log-CRET.rtf.
        UfrmLog.Display(System.Windows.Forms.Application.StartupPath & "\Log\Log-CRET.rtf")

        UfrmLog.Dispose()

    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        If _Plus IsNot Nothing Then
            ' Any property change this call raises comes back through Plus_PropertyChanged while
            ' the handler is attached.
            _Plus.SetFreeOnOff()
        End If
    End Sub

    Private Sub Plus_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
        MessageBox.Show(e.PropertyName)
    End Sub

    Private Sub frmAbout_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _Plus IsNot Nothing Then
            ' Detaching here keeps the service from holding a reference to the form and calling
            ' into it after it closes.
            RemoveHandler _Plus.PropertyChanged, AddressOf Plus_PropertyChanged

        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub
End Class
