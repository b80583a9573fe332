Namespace Graphic.Adapter

    ''' <summary>
    ''' Binds the drawing of the current position to the program: one drawing window for the whole run.
    ''' </summary>
    Public Class GraphicAdapter
        Implements Interfaces.ICRETGraphicBindingAdapter

#Region "Fields"
        Private Shared _Instance As GraphicAdapter
        Private _GraphicWindow As frmGraphic
#End Region

#Region "Public"
        Public Shared ReadOnly Property GetInstance() As GraphicAdapter
            Get
                If _Instance Is Nothing Then _Instance = New GraphicAdapter
                Return _Instance
            End Get
        End Property

        ''' <summary>The drawing window, built on first use.</summary>
        Public ReadOnly Property GraphicWindow() As Form Implements Interfaces.ICRETGraphicBindingAdapter.GraphicWindow
            Get
                If _GraphicWindow Is Nothing OrElse _GraphicWindow.IsDisposed Then _GraphicWindow = New frmGraphic
                Return _GraphicWindow
            End Get
        End Property
#End Region

    End Class

End Namespace
