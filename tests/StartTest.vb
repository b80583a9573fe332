Imports System.Reflection
Imports HDFrame

''' <summary>
''' The start of the program and the main window's settings. Each test runs in a process of its own, as each
''' start does, with a settings folder of its own (Ui.OwnProcess).
''' </summary>
Public Class StartTest

    <Fact>
    Public Sub TheStartLoadsTheSettingsAndCancelOnTheSplashWithTheLicenceRefusedEndsTheProgram()
        If Not OwnProcess() Then Return
        ' A value in the user's settings file, not in memory: Program.Main must read the file.
        Setting.Load("", "Default")
        Setting.SetValue("MainForm", "Left", "77")
        Setting.Save()
        Setting.SetValue("MainForm", "Left", "0")
        Dim refused As Boolean
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim splash As frmSplashScreen = Application.OpenForms.OfType(Of frmSplashScreen).FirstOrDefault
                                   If splash Is Nothing Then Return
                                   timer.Dispose()
                                   refused = Find(Of Panel)(splash, "RegistrationPanel").Visible AndAlso Not Find(Of Button)(splash, "StartButton").Visible
                                   ' Cancel ends the process here; anything else lets Main return and the test fail.
                                   If refused AndAlso Setting.GetValue("MainForm", "Left", "").Equals("77") Then Find(Of Button)(splash, "CancelBtn").PerformClick() Else splash.Close()
                               End Sub
        timer.Start()
        Program.Main()
        Assert.True(refused, "Die Registrierung wurde nicht angezeigt.")
        Assert.Fail("Abbrechen hat das Programm nicht beendet.")
    End Sub

    <Fact>
    Public Sub TheProgressWindowSpinsOnItsOwnThreadUntilTheMainWindowIsBuilt()
        If Not OwnProcess() Then Return
        ' Program.Main's own members, driven as Main drives them after a start (the licence stops Main itself
        ' at the splash screen).
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        Dim progress As New frmProgressWindow
        GetType(Program).GetField("ProgressWindow", flags).SetValue(Nothing, progress)
        Dim thread As New Threading.Thread(Sub() GetType(Program).GetMethod("ShowProgressWindow", flags).Invoke(Nothing, Nothing)) With {.IsBackground = True}
        thread.Start()
        ' This thread does not pump messages: the window is shown and set spinning by its own.
        Dim circle As UtilCSharp.LoadingCircle = Find(Of UtilCSharp.LoadingCircle)(progress, "LoadingCircle1")
        Assert.True(Threading.SpinWait.SpinUntil(Function() progress.Visible AndAlso circle.Active, 10000))

        Setting.Load("", "Default")
        Dim main As New frmMain()
        AddHandler main.InitializationFinalised, DirectCast([Delegate].CreateDelegate(GetType(frmMain.InitializationFinalisedEventHandler), GetType(Program).GetMethod("InitializationFinalised", flags)), frmMain.InitializationFinalisedEventHandler)
        Assert.True(thread.IsAlive)
        Display(main)
        Assert.True(thread.Join(10000))
        Assert.True(progress.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheProgressWindowClosesWhenTheMainWindowIsBuiltBeforeItIsShown()
        If Not OwnProcess() Then Return
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        Dim progress As New frmProgressWindow
        GetType(Program).GetField("ProgressWindow", flags).SetValue(Nothing, progress)
        ' The window's thread is late: the main window reports that it is built before the window has a handle.
        Dim thread As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(500)
                                               GetType(Program).GetMethod("ShowProgressWindow", flags).Invoke(Nothing, Nothing)
                                           End Sub) With {.IsBackground = True}
        thread.Start()
        GetType(Program).GetMethod("InitializationFinalised", flags).Invoke(Nothing, {Nothing, EventArgs.Empty})
        Assert.True(thread.Join(10000))
        Assert.True(progress.IsDisposed)
    End Sub

    ''' <summary>The settings of the main window as the file holds them.</summary>
    Private Shared Function Saved() As String()
        Setting.Load("", "Default")
        Return {"Left", "Top", "Width", "Height", "WindowState", "Splitter_V", "DesignCode"}.Select(Function(key) CStr(Setting.GetValue("MainForm", key, ""))).ToArray
    End Function

    <Fact>
    Public Sub OnAFirstStartTheWindowKeepsItsDesignAndOnClosingSavesWhatTheUserSet()
        If Not OwnProcess() Then Return
        Setting.Load("", "Default")
        Dim main As frmMain = Nothing
        Assert.True(StartMain(main))
        Assert.Equal(New Size(1000, 700), main.ClientSize)
        Assert.Equal(FormWindowState.Normal, main.WindowState)
        Assert.Equal(230, main.SplitContainer1.SplitterDistance)
        Assert.Equal("Deutschland", main.DesinCodeToolStripStatus.Text)

        main.SetBounds(40, 30, 900, 600)
        main.SplitContainer1.SplitterDistance = 280
        Find(Of ImageCombo)(main, "DesignCodeComboBox").SelectedIndex = 1
        Assert.Equal("Niederlande", main.DesinCodeToolStripStatus.Text)
        main.Close()
        Assert.True(main.IsDisposed)
        Assert.Equal({"40", "30", "900", "600", "Normal", "280", "NL"}, Saved)
    End Sub

    <Fact>
    Public Sub TheWindowComesBackWithThePlaceSplitterAndDesignCodeSaved()
        If Not OwnProcess() Then Return
        Setting.Load("", "Default")
        For Each value As String In {"Left=40", "Top=30", "Width=900", "Height=600", "WindowState=Normal", "Splitter_V=280", "DesignCode=NL"}
            Setting.SetValue("MainForm", value.Split("="c)(0), value.Split("="c)(1))
        Next
        Setting.Save()
        Setting.Load("", "Default")
        Dim main As frmMain = Nothing
        StartMain(main)
        Assert.Equal(New Rectangle(40, 30, 900, 600), main.Bounds)
        Assert.Equal(280, main.SplitContainer1.SplitterDistance)
        Assert.Equal("Niederlande", main.DesinCodeToolStripStatus.Text)
        Assert.Equal("NL", DirectCast(Find(Of ImageCombo)(main, "DesignCodeComboBox").SelectedItem, ImageComboItem).Tag)
    End Sub

End Class
