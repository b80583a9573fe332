Namespace Interfaces

    ''' <summary>The service key of the application-wide options (a CRET.Project.MainOptions).</summary>
    Public Interface IMainOptions
    End Interface

End Namespace
