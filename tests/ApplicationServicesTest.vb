Imports CRET.Project

Public Class ApplicationServicesTest

    <Fact>
    Public Sub AnUnregisteredServiceIsNothing()
        ' The test expects a type with no registered service to give Nothing, not an exception.
        Assert.Null(ApplicationServices.GetInstance.GetService(GetType(IComparable)))
    End Sub

End Class
