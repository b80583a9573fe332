Namespace Interfaces

    ''' <summary>
    ''' Gives the window that draws the current position.
    ''' </summary>
    Public Interface ICRETGraphicBindingAdapter
        ReadOnly Property GraphicWindow() As Form
    End Interface

End Namespace
