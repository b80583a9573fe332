Imports HDFrame.SoftReg

''' <summary>
''' The licence stand-in refuses every key: the splash screen and the registration dialog react.
''' </summary>
Public Class LicenceTest

    <Fact>
    Public Sub TheSplashScreenShowsTheRegistrationInsteadOfStartAndRefusesAKey()
        ' Using disposes the splash form at the end, even when an assertion fails.
        Using splash As New frmSplashScreen
            Display(splash)
            Dim panel As Panel = Find(Of Panel)(splash, "RegistrationPanel")
            Assert.False(Find(Of Button)(splash, "StartButton").Visible)
            Assert.True(panel.Visible)
            ' The registration panel opens to 310 pixels, and the embedded registration form fills
            ' its client area.
            Assert.Equal(310, panel.Height)
            Dim registration As frmSplashRegistration = panel.Controls.OfType(Of frmSplashRegistration).Single
            Assert.Equal(panel.ClientSize, registration.Size)
            Assert.False(Find(Of Button)(registration, "StartButton").Visible)
            ' The remaining term shows as 0 in the expiry text.
            Assert.Equal("Die Gültigkeitsdauer des Programms läuft am 0 ab!", Find(Of Label)(registration, "lblRegKey1").Text)

            ' A typed key is refused on unlocking with the message, and the registration panel
            ' stays open.
            Find(Of TextBox)(registration, "AnswerKeyTextBox").Text = "1234-5678"
            Assert.Equal("Der eingetragene Freischaltcode ist nicht gültig", MessageOf(Sub() Find(Of Button)(registration, "UnLockButton").PerformClick()))
            Assert.True(panel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheRegistrationDialogRefusesAKeyAndKeepsTheOldOne()
        Dim licence As IHDSoftReg = SRFactory.SoftReg()
        ' The old key is set before the dialog opens, so it can be checked afterwards.
        licence.Answerkey = "ALT-1111"
        Using dialog As New frmRegistration
            Display(dialog)
            Assert.Equal(licence.Requestkey, Find(Of TextBox)(dialog, "RequestKeyTextBox").Text)
            ' The remaining term label shows 0 as well.
            Assert.Equal("0", Find(Of Label)(dialog, "RemainingTermLabel").Text)

            Find(Of TextBox)(dialog, "AnswerKeyTextBox").Text = "NEU-2222"
            Assert.Equal("Der eingetragene Freischaltcode ist nicht gültig", MessageOf(Sub() Find(Of Button)(dialog, "UnLockButton").PerformClick()))
            dialog.Close()
        End Using
        ' After the refused key and the dialog's closing, the licence still holds the key set
        ' before.
        Assert.Equal("ALT-1111", licence.Answerkey)
    End Sub

End Class
