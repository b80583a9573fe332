Imports System.ComponentModel

Namespace Project

    ''' <summary>
    ''' The hidden "plus" mode of the program: off at start.
    ''' </summary>
    Public Class HiddenplusService
        Implements Interfaces.IHiddenplusService

#Region "Fields"
        Private _HiddenPlusOn As Boolean
#End Region

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

#Region "Public"
        Public ReadOnly Property HiddenPlusOn() As Boolean Implements Interfaces.IHiddenplusService.HiddenPlusOn
            Get
                Return _HiddenPlusOn
            End Get
        End Property

        ''' <summary>Switches the mode and reports "HiddenPlusOn" as changed.</summary>
        Public Sub SetFreeOnOff() Implements Interfaces.IHiddenplusService.SetFreeOnOff
            _HiddenPlusOn = Not _HiddenPlusOn
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HiddenPlusOn"))
        End Sub
#End Region

    End Class

End Namespace
