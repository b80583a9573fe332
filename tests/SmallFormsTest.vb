''' <summary>
''' Opens the contact window and then the progress window, each shown and disposed in its own Using
''' block, and checks their captions, texts and that the loading circle spins.
''' </summary>
Public Class SmallFormsTest

    <Fact>
    Public Sub TheContactAndProgressWindowsOpenWithTheirTexts()
        Using contact As New frmContact
            Display(contact)
            Assert.Equal("Kontakt", contact.Text)
            ' Find searches at any depth, so the TextBox need not sit directly on the form.
            Assert.Contains("info@dalnono.example", Find(Of TextBox)(contact, "TextBox").Text)
        End Using
        Using progress As New frmProgressWindow
            Display(progress)
            Assert.Equal("Programm wird geladen ...", Find(Of Label)(progress, "Label1").Text)
            Assert.True(Find(Of UtilCSharp.LoadingCircle)(progress, "LoadingCircle1").Active)
        End Using
    End Sub

End Class
