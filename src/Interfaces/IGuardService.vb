Namespace Interfaces

    ''' <summary>Checks the inputs of the current position whenever it changes.</summary>
    Public Interface IGuardService
        ''' <summary>Raised after each check.</summary>
        Event GuardInfo(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>The messages of the last check; empty when the inputs can be calculated.</summary>
        ReadOnly Property GuardInfoList() As List(Of Guards.CretGuardInfo)
    End Interface

End Namespace
