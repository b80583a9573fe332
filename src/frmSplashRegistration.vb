' Shows a splash form for software registration. It reads registration state from a
' soft-registration object created once per form. RefreshText fills the control texts and the
' remaining-term message from resources for a chosen culture, and stores that culture for building
' the web registration link. Load shows the request key and offers Start only when registration is
' already valid. Unlocking checks the entered answer key, saves it and raises UnLock, while Start
' only raises its event for the host to act on.
Imports System.Windows.Forms
Imports System.Reflection
Imports HDFrame.SoftReg
Imports System.Globalization
Imports System
Imports System.Diagnostics

Public Class frmSplashRegistration
    Public Event Start As EventHandler

    ''' <summary>
    ''' Shared by every handler, so the request key, the term and the unlock check all come from one
    ''' instance.
    ''' </summary>
    Dim _SoftReg As IHDSoftReg = SRFactory.SoftReg()
    Dim _LandID As String = String.Empty

    Sub New()

        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Public Event UnLock(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Call this before the web button is used, because StartWebServer reads the _culture it
    ''' stores.
    ''' </summary>
    Public Sub RefreshText(ByVal culture As CultureInfo)


        Dim [lib] As New Resources.ResourceManager("CRET.frmSplashRegistration", GetType(frmSplashRegistration).Assembly)
        _culture = culture

        For Each ctrl As Control In Me.Controls
            ' Text boxes are skipped so the request and answer keys they hold are not replaced by
            ' resource strings.
            If Not TypeOf (ctrl) Is TextBox Then
                ctrl.Text = [lib].GetString(String.Format("{0}.Text", ctrl.Name), culture)
            End If
            If (TypeOf (ctrl) Is HDFrame.PulseButton.PulseButton) Then
                ToolTip1.SetToolTip(ctrl, [lib].GetString(String.Format("{0}.ToolTip", ctrl.Name), culture))
            End If
        Next

        ' Runs after the texts are replaced, so the link label follows the label's current width
        ' in the new language.
        lblWeb.Left = lblRegKey2_1.Left + lblRegKey2_1.Width

        [lib] = New Resources.ResourceManager("CRET.splashscreen", GetType(frmSplashRegistration).Assembly)

        ' Valid keys with a remaining term below 1, such as 0, give the expired message; otherwise
        ' a term of 5 is put into the demo or full format string.
        If _SoftReg.IsKeysOk AndAlso (_SoftReg.RemainingTerm < 1) Then
            lblRegKey1.Text = [lib].GetString("TheValidationPeriodOfTheProgramHasExpiredYouNeedANewValidAuthorisationCode", culture)
        Else

            If (_SoftReg.IsDemoVersion) Then
                lblRegKey1.Text = String.Format([lib].GetString("TheProgramExpireFormatStringDEMO", culture), _SoftReg.RemainingTerm)
            Else
                lblRegKey1.Text = String.Format([lib].GetString("TheProgramExpireFormatString", culture), _SoftReg.RemainingTerm)
            End If

        End If


    End Sub

    Private Sub frmSplashRegistration_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim pen As Pen = New Pen(Color.Red, 2)
        ' Draws a red frame 2 pixels wide, inset by one pixel so it stays inside the client area.
        g.DrawRectangle(pen, New Rectangle(1, 1, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2))
    End Sub

    Private Sub frmSplashRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        RequestKeyTextBox.Text = _SoftReg.Requestkey
        ' The date label takes the key label's spot but stays hidden, so only the key label shows
        ' there.
        lblRegDate.Location = lblRegKey1.Location

        lblRegKey1.Visible = True
        lblRegDate.Visible = False


        ' Start is shown and enabled only when the registration state is already valid.
        StartButton.Visible = _SoftReg.IsOk
        StartButton.Enabled = _SoftReg.IsOk

    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Application.Exit()
        ' Application.Exit closes the forms, then Environment.Exit ends the process with exit code
        ' 0.
        Environment.Exit(0)
    End Sub

    Private Sub UnLockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnLockButton.Click

        ' The key is saved and UnLock is raised before Close, so handlers run while the form is
        ' still open.
        If _SoftReg.Check(AnswerKeyTextBox.Text) Then
            _SoftReg.Save()
            OnUnLock()
            Me.Close()
        Else
            MessageBox.Show(My.Resources.TheAuthorisationCodeIsNotValid)
        End If
    End Sub

    Protected Sub OnUnLock()
        RaiseEvent UnLock(Me, EventArgs.Empty)
    End Sub


    Private Sub lblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Dim _url As String = "http://registration-software.example/?id_lc="

        ' Unlike StartWebServer, this link puts the fixed number 49 into id_lc instead of a
        ' culture-based value.
        _url += 49.ToString + "&reqcode=" + RequestKeyTextBox.Text

        System.Diagnostics.Process.Start(_url)

    End Sub

    Private Sub EMailLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EMailLabel.LinkClicked
        Try

            HDFrame.EMail.Start(EMailLabel.Text, Application.ProductName, RequestKeyTextBox.Text)


        Catch ex As System.Exception
            ' A failure to start the mail is shown in a message box and not passed on.
            MessageBox.Show(ex.Message, "HSD CRET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        RaiseEvent Start(Me, EventArgs.Empty)
    End Sub

    Private Sub StartWebServer()
        Dim _url As String = "http://registration-software.example/?id_lc="
        ' The id_lc value comes from the culture stored by RefreshText.
        _url += HDFrame.Globalization.CultureUtils.GetSoftRegCountryID(_culture) + "&reqcode=" + RequestKeyTextBox.Text

        System.Diagnostics.Process.Start(_url)
    End Sub

    Private Sub WebServerPulseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebServerPulseButton.Click
        Try
            Call StartWebServer()
        Catch ex As System.Exception
            MessageBox.Show(My.Resources.TheRequestedSiteCouldNotBeOpened, "HSD CRET", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub DownloadPulseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadPulseButton.Click

        ' The entry assembly's version is what the update dialog receives.
        Dim appVersion As Version = System.Reflection.Assembly.GetEntryAssembly().GetName().Version
        Dim updateWindow As HDFrame.Update.WpfDialog.UpdateWindow = New HDFrame.Update.WpfDialog.UpdateWindow()
        updateWindow.ShowDialog(appVersion)

    End Sub


    Private _culture As CultureInfo

End Class
