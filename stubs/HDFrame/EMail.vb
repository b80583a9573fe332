' Stand-in for the missing HDFrame framework: sending an e-mail.

''' <summary>
''' Opens a new e-mail in the desktop's mail program.
''' </summary>
Public Class EMail

    ''' <summary>Opens a mail to the address with the given subject and text (a mailto: link).</summary>
    Public Shared Sub Start(ByVal address As String, ByVal subject As String, ByVal body As String)
        Diagnostics.Process.Start("mailto:" & address & "?subject=" & Uri.EscapeDataString(subject) & "&body=" & Uri.EscapeDataString(body))
    End Sub

End Class
