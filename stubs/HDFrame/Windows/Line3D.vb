' Stand-in for the missing HDFrame framework: an etched separator line.

Namespace Windows

    ''' <summary>
    ''' A horizontal etched line: a dark line (Color1) over a light one (Color2).
    ''' </summary>
    Public Class Line3D
        Inherits Control

        Private _Color1 As Color = SystemColors.ControlDark
        Private _Color2 As Color = SystemColors.ControlLightLight

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>
        ''' Colour of the upper, dark line.
        ''' </summary>
        Public Property Color1() As Color
            Get
                Return _Color1
            End Get
            Set(ByVal value As Color)
                _Color1 = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Colour of the lower, light line.
        ''' </summary>
        Public Property Color2() As Color
            Get
                Return _Color2
            End Get
            Set(ByVal value As Color)
                _Color2 = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim y As Integer = (Height - 2) \ 2
            Using dark As New Pen(_Color1), light As New Pen(_Color2)
                e.Graphics.DrawLine(dark, 0, y, Width - 1, y)
                e.Graphics.DrawLine(light, 0, y + 1, Width - 1, y + 1)
            End Using
        End Sub

    End Class

End Namespace
