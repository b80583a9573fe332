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

    ''' <summary>
    ''' Answers the next modal windows in turn from a timer: a DialogResult closes the window with it, a
    ''' file name is entered into a file dialog and accepted, an action does what it does. Returns the
    ''' captions of the windows answered, filled as they come.
    ''' </summary>
    Public Function Answer(ByVal ParamArray answers() As Object) As List(Of String)
        Dim captions As New List(Of String)
        Dim queue As New Queue(Of Object)(answers)
        Dim last As Form = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If form.Modal AndAlso form IsNot last Then
                                           last = form
                                           captions.Add(form.Text)
                                           Dim reply As Object = queue.Dequeue
                                           If queue.Count = 0 Then timer.Dispose()
                                           If TypeOf reply Is String Then
                                               form.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(reply)
                                               form.AcceptButton.PerformClick()
                                           ElseIf TypeOf reply Is Action(Of Form) Then
                                               DirectCast(reply, Action(Of Form))(form)
                                           Else
                                               form.DialogResult = DirectCast(reply, DialogResult)
                                               form.Close()
                                           End If
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return captions
    End Function

    ''' <summary>
    ''' Runs the calling test again in a process of its own, as a start of the program is (one main window,
    ''' one project and one set of services per process), with its own empty folder for the user's
    ''' settings. True in that process, where the test goes on; in the calling process it fails when the
    ''' test failed there.
    ''' </summary>
    Public Function OwnProcess(<Runtime.CompilerServices.CallerMemberName> Optional ByVal test As String = "") As Boolean
        If Environment.GetEnvironmentVariable("CRET_TEST") = test Then Return True
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        Dim start As New Diagnostics.ProcessStartInfo("mono", String.Format("""{0}"" -method ""*.{1}""", Reflection.Assembly.GetExecutingAssembly.Location, test))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        start.EnvironmentVariables("CRET_TEST") = test
        start.EnvironmentVariables("HOME") = folder
        start.EnvironmentVariables("XDG_CONFIG_HOME") = folder
        Using child As Diagnostics.Process = Diagnostics.Process.Start(start)
            Dim output As Threading.Tasks.Task(Of String) = child.StandardOutput.ReadToEndAsync
            ' A window that a failing test leaves open keeps that process alive.
            If Not child.WaitForExit(120000) Then child.Kill()
            child.WaitForExit()
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
            Assert.True(child.ExitCode = 0, output.Result)
        End Using
        Return False
    End Function

    ''' <summary>Lets the program's windows go idle once, as they do in the program's message loop (DoEvents does not).</summary>
    Public Sub Idle()
        Using pause As New Form With {.ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Location = New Point(-200, -200), .Size = New Size(10, 10)}
            AddHandler pause.Shown, Sub() pause.BeginInvoke(New Action(AddressOf pause.Close))
            pause.ShowDialog()
        End Using
    End Sub

    ''' <summary>Builds and shows the main window as Program.Main does after a start; True once it reported that it is built.</summary>
    Public Function StartMain(ByRef main As CRET.frmMain) As Boolean
        Dim finalised As Boolean
        main = New CRET.frmMain()
        AddHandler main.InitializationFinalised, Sub() finalised = True
        Display(main)
        Return finalised
    End Function

End Module
