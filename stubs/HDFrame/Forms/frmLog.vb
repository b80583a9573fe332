' Stand-in for the missing HDFrame framework: the log viewer.

''' <summary>
''' Shows a log file written as RTF.
''' </summary>
Public Class frmLog
    Inherits Form

    Private ReadOnly _Text As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

    Public Sub New()
        ClientSize = New Size(600, 400)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(_Text)
    End Sub

    ''' <summary>Shows the RTF file modally; returns when the window is closed.</summary>
    Public Sub Display(ByVal fileName As String)
        Text = "Log - " & IO.Path.GetFileName(fileName)
        _Text.LoadFile(fileName, RichTextBoxStreamType.RichText)
        ShowDialog()
    End Sub

End Class
