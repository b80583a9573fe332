''' <summary>
''' Dialog for viewing and entering the software registration key through an HDFrame.SoftReg object.
''' On load it remembers the current answer key and shows the request key, expiration date and
''' remaining term. Unlocking checks the typed key, saves it only if the check passes, and refreshes
''' the display either way. Closing without an OK result puts the remembered key back and checks it
''' again.
''' </summary>
Public Class frmRegistration

#Region " Declare Members"

    Private _SoftReg As HDFrame.SoftReg.IHDSoftReg = _
    HDFrame.SoftReg.SRFactory.SoftReg

    ''' <summary>
    ''' Answer key as it was at load time; it is put back on close unless the dialog ends with OK.
    ''' </summary>
    Private AnswerKeyBuffer As String = String.Empty
    Private _msgText(1) As String

#End Region

    Private Sub SetLanguage()

    End Sub

    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetLanguage()
            AnswerKeyBuffer = _SoftReg.Answerkey

            RefreshValues()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
            ' After any failure while loading, the unlock button stays disabled for the rest of
            ' the dialog.
            UnLockButton.Enabled = False
        End Try
    End Sub

    Private Sub UnLockButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnLockButton.Click

        If (_SoftReg.Check(AnswerKeyTextBox.Text)) Then
            MessageBox.Show(My.Resources.TheAuthorisationCodeIsValid)
            _SoftReg.Save()
        Else
            MessageBox.Show(My.Resources.TheAuthorisationCodeIsNotValid)
        End If

        RefreshValues()

    End Sub

    Private Sub RefreshValues()
        RequestKeyTextBox.Text = _SoftReg.Requestkey
        ExpirationDateLabel.Text = _SoftReg.ExpirationDate.ToShortDateString
        RemainingTermLabel.Text = _SoftReg.RemainingTerm.ToString
    End Sub

    Private Sub frmRegistration_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            If _SoftReg.Answerkey <> AnswerKeyBuffer Then
                _SoftReg.Answerkey = AnswerKeyBuffer
                ' Den alten Schlüssel wiederherstellen, wenn nötig (evtl. abgelaufener Key)
                _SoftReg.Check()
            End If
        End If
    End Sub
End Class
