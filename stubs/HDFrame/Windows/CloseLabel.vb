' Stand-in for the missing HDFrame framework: a caption strip with a close button.
Namespace Windows

    ''' <summary>
    ''' A caption strip with a small close button (a cross) at its right end. While Active, the button is
    ''' drawn and a click on it raises <see cref="CloseClicked"/>.
    ''' </summary>
    Public Class CloseLabel
        Inherits Label

#Region "Fields"
        Private _Active As Boolean = True
        Private _CloseButtonSize As New Size(12, 12)
        Private _CloseButtonCrossSize As New Size(6, 6)
#End Region

        ''' <summary>Raised when the close button is clicked.</summary>
        Public Event CloseClicked(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>A caption strip that is disposed with the given container.</summary>
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

#Region "Properties"
        ''' <summary>True: the close button is shown and answers clicks.</summary>
        Public Property Active() As Boolean
            Get
                Return _Active
            End Get
            Set(ByVal value As Boolean)
                _Active = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The size of the close button.</summary>
        Public Property CloseButtonSize() As Size
            Get
                Return _CloseButtonSize
            End Get
            Set(ByVal value As Size)
                _CloseButtonSize = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The size of the cross inside the close button.</summary>
        Public Property CloseButtonCrossSize() As Size
            Get
                Return _CloseButtonCrossSize
            End Get
            Set(ByVal value As Size)
                _CloseButtonCrossSize = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The close button's place: at the right end, centred vertically.</summary>
        Private ReadOnly Property CloseButtonBounds() As Rectangle
            Get
                Return New Rectangle(ClientSize.Width - _CloseButtonSize.Width - 3, (ClientSize.Height - _CloseButtonSize.Height) \ 2, _
                                     _CloseButtonSize.Width, _CloseButtonSize.Height)
            End Get
        End Property
#End Region

#Region "Overrides"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _Active Then Return
            Dim button As Rectangle = CloseButtonBounds
            Dim x As Integer = button.X + (button.Width - _CloseButtonCrossSize.Width) \ 2
            Dim y As Integer = button.Y + (button.Height - _CloseButtonCrossSize.Height) \ 2
            Using pen As New Pen(ForeColor, 2)
                e.Graphics.DrawLine(pen, x, y, x + _CloseButtonCrossSize.Width, y + _CloseButtonCrossSize.Height)
                e.Graphics.DrawLine(pen, x, y + _CloseButtonCrossSize.Height, x + _CloseButtonCrossSize.Width, y)
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If _Active AndAlso CloseButtonBounds.Contains(e.Location) Then RaiseEvent CloseClicked(Me, EventArgs.Empty)
        End Sub
#End Region

    End Class

End Namespace
