Namespace Interfaces

    ''' <summary>
    ''' The calculation of the dowels of the view controller's current position. It is cleared by every
    ''' change of the position.
    ''' </summary>
    Public Interface ICalculation
        ''' <summary>Calculates the current position.</summary>
        Sub start()
        Event Started(ByVal sender As Object, ByVal e As EventArgs)
        Event IsCalculated(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>The results were dropped (the position changed).</summary>
        Event Cleared(ByVal sender As Object, ByVal e As EventArgs)
        Event selectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>One list of dowels per variant, the best first; Nothing without results.</summary>
        ReadOnly Property ResultList() As List(Of ICalculationList)
        ''' <summary>The chosen variant (-1 without results).</summary>
        Property selectedIndex() As Integer
        ReadOnly Property status() As Project.CalculationStatus
        ''' <summary>True when the chosen variant carries the loads (every load degree below 1).</summary>
        ReadOnly Property IsSuccessful() As Boolean
    End Interface

    ''' <summary>The dowels of one result variant.</summary>
    Public Interface ICalculationList
        Inherits ICloneable
        ReadOnly Property CalcList() As List(Of Project.CalculationItem)
    End Interface

End Namespace
