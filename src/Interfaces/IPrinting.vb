Namespace Interfaces

    ''' <summary>Prints and previews the program's reports ("Results", "PartList").</summary>
    Public Interface IPrinting
        Sub Print(ByVal reportName As String)
        Sub PreView(ByVal reportName As String)
        Sub PageSettings()
    End Interface

    ''' <summary>Shows the part list of the project.</summary>
    Public Interface IPartsListManager
        Sub Show()
    End Interface

End Namespace
