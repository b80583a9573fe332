Namespace Interfaces

    ''' <summary>Prints and previews the program's reports ("Results", "PartList") and keeps their page settings.</summary>
    Public Interface IPrinting
        ''' <summary>Asks for the printer, then prints the report.</summary>
        Sub Print(ByVal reportName As String)
        ''' <summary>Shows the report in a print preview.</summary>
        Sub PreView(ByVal reportName As String)
        ''' <summary>Lets the user choose paper and margins for the next print and preview.</summary>
        Sub PageSettings()
    End Interface

    ''' <summary>Shows the part list of the project (the dowels of all positions) in a window.</summary>
    Public Interface IPartsListManager
        Sub Show()
    End Interface

End Namespace
