''' <summary>
''' Starts the loading indicator spinning as soon as the window loads.
''' </summary>
Public Class frmProgressWindow
    Private Sub frmProgressWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadingCircle1.Active = True
    End Sub
End Class
