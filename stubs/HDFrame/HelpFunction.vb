' Stand-in for the missing HDFrame framework: shared helper functions.

''' <summary>
''' Shared helper functions of the framework.
''' </summary>
Public Class HelpFunction

    ''' <summary>
    ''' Embeds a top-level form into a container: no border, filling the container. The caller shows it.
    ''' </summary>
    Public Shared Sub DockWinInControl(ByVal form As Form, ByVal container As Control)
        form.TopLevel = False
        form.FormBorderStyle = FormBorderStyle.None
        form.Dock = DockStyle.Fill
        container.Controls.Add(form)
    End Sub

    ''' <summary>
    ''' The enum member of the given name, case ignored. An unknown name throws an ArgumentException.
    ''' </summary>
    Public Shared Function ParseEnum(Of T As Structure)(ByVal value As String) As T
        Return CType([Enum].Parse(GetType(T), value, True), T)
    End Function

End Class
