' Stand-in for the missing HDFrame framework: the update dialog (no update server is reachable).

Namespace Update.WpfDialog

    ''' <summary>
    ''' The update dialog: shows the running version and that no update source can be reached.
    ''' </summary>
    Public Class UpdateWindow
        Inherits Form

        Private ReadOnly _Message As New Label With {.Location = New Point(12, 12), .Size = New Size(336, 70)}
        Private ReadOnly _OkButton As New Button With {.Text = "OK", .Location = New Point(273, 90), .DialogResult = DialogResult.OK}

        Public Sub New()
            Text = "Programm-Update"
            ClientSize = New Size(360, 125)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            AcceptButton = _OkButton
            Controls.Add(_Message)
            Controls.Add(_OkButton)
        End Sub

        ''' <summary>Shows the dialog modally for the given running version.</summary>
        Public Overloads Function ShowDialog(ByVal currentVersion As Version) As DialogResult
            _Message.Text = "Installierte Version: " & currentVersion.ToString & vbCrLf & vbCrLf & _
                "Es ist keine Update-Quelle erreichbar. Bitte versuchen Sie es später erneut."
            Return ShowDialog()
        End Function

    End Class

End Namespace
