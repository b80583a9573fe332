' Shows a plain dialog that closes itself when OK is clicked, running SetLanguage once after
' designer setup.
Imports System.Windows.Forms

Public Class frmContact


    Public Sub New()
        InitializeComponent()
        SetLanguage()

    End Sub

#Region "Private Methods"
    Private Sub SetLanguage()
    End Sub

#End Region

#Region "Control Event Handlers"

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub
#End Region

End Class
