Imports System.ComponentModel

Namespace Interfaces

    ''' <summary>
    ''' The hidden "plus" mode: switched on and off by a double-click in the About box; while on,
    ''' further optimisation modes are offered. Raises PropertyChanged when switched.
    ''' </summary>
    Public Interface IHiddenplusService
        Inherits INotifyPropertyChanged

        ReadOnly Property HiddenPlusOn() As Boolean

        ''' <summary>Switches the mode on when off and off when on.</summary>
        Sub SetFreeOnOff()
    End Interface

End Namespace
