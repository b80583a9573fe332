Namespace Project

    ''' <summary>The application-wide options.</summary>
    Public Class MainOptions
        Implements CRET.Interfaces.IMainOptions

        Private _ShowCalcButton As Boolean = True

        ''' <summary>Raised after an option was changed.</summary>
        Public Event OptionChanged(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>True: the input form shows its Calculate button.</summary>
        Public Property ShowCalcButton() As Boolean
            Get
                Return _ShowCalcButton
            End Get
            Set(ByVal value As Boolean)
                _ShowCalcButton = value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace
