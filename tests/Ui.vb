''' <summary>
''' Drives the program's forms in tests: finds controls by name and answers the modal message
''' boxes they open.
''' </summary>
Public Module Ui

    ''' <summary>The control of the given name at any depth of the form.</summary>
    Public Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Shows the form and lets it load and paint.</summary>
    Public Sub Display(ByVal form As Form)
        form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action and answers every message box it opens with the given answer (OK by default);
    ''' returns the last box's text, or Nothing when none opened.
    ''' </summary>
    Public Function MessageOf(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.GetType.FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                                           text = CStr(open.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(open))
                                           open.DialogResult = answer
                                           open.Close()
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

End Module
