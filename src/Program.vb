Imports HDFrame.Windows.Forms
Imports System.Threading
Imports HDFrame

Public Class Program

    Private Shared ProgressWindow As frmProgressWindow

    <STAThread()> _
    Public Shared Sub Main()

        ' Both calls must come before the first window is created.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' Lade Setting-Datei
        Setting.Load("", "Default")

        ' Zeige Splash-Screen an
        Dim wSplash As New frmSplashScreen()

        wSplash.ShowDialog()

        ' Closing the splash screen without starting ends the program before the main form is
        ' built.
        If wSplash.Aborted Then
            Exit Sub
        End If

        ' Zeige ProgressWindow an
        ProgressWindow = New frmProgressWindow()

        ' Một thread new cho giao diện
        Dim ThreadObject As New Thread(AddressOf ShowProgressWindow)
        ' The progress window runs its own message loop on this thread, so it stays responsive
        ' while frmMain is built on the main thread.
        ThreadObject.Start()
        Dim main As New frmMain()
        ' Reagiere auf Initialisierung
        AddHandler main.InitializationFinalised, AddressOf InitializationFinalised

        ' showing the MainForm
        Application.Run(main)

    End Sub

    ''' <summary>
    ''' Method ‘ShowProgressWindow’ is used to show ProgressWindow.
    ''' Chạy trên một thread khác
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub ShowProgressWindow()
        ProgressWindow.ShowDialog()
        ProgressWindow.Dispose()

    End Sub

    ''' <summary>
    ''' Behandelt das Finalisieren der Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shared Sub InitializationFinalised(ByVal sender As Object, ByVal e As EventArgs)
        ' Thread-Safe CallBack Methode des ProgressWindow ausführen
        ' Tức là thực hiện việc gọi hàm CloseProgressWindow một cách an toàn thông qua ProgressWindow.BeginInvoke
        ' BeginInvoke needs the window's handle, which its own thread may not have made yet.
        SpinWait.SpinUntil(Function() ProgressWindow.IsHandleCreated)
        ProgressWindow.BeginInvoke(New CloseProgressWindowDelegate(AddressOf CloseProgressWindow))
    End Sub

    ''' <summary>
    ''' Schließt die ProgressWindow()
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub CloseProgressWindow()
        ' Runs on the progress window's thread, reached through BeginInvoke. Closing ends
        ' ShowDialog there, which then disposes the window.
        ProgressWindow.Close()
    End Sub


    ' DelegateObject to declare Invoke methods.
    Protected Delegate Sub CloseProgressWindowDelegate()

End Class
