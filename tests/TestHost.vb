''' <summary>
''' Runs xunit's console runner on this assembly in this process, so that the program's code finds this
''' described assembly as its entry assembly, as it finds CRET.exe when started.
''' </summary>
Public Module TestHost

    Public Function Main(ByVal args() As String) As Integer
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Dim runner As Reflection.Assembly = Reflection.Assembly.LoadFrom(IO.Path.Combine(here, "xunit.console.exe"))
        Dim runnerArgs As New List(Of String) From {Reflection.Assembly.GetExecutingAssembly.Location, "-noappdomain", "-parallel", "none"}
        runnerArgs.AddRange(args)
        Return CInt(runner.EntryPoint.Invoke(Nothing, New Object() {runnerArgs.ToArray}))
    End Function

End Module
