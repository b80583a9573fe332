' Stand-in for the missing HDFrame framework: the pulsing button.
Imports System.Drawing.Drawing2D

Namespace PulseButton

    ''' <summary>
    ''' A button with rounded corners and a top-to-bottom colour gradient, around which rings of
    ''' PulseColor grow and fade, driven by a timer.
    ''' </summary>
    Public Class PulseButton
        Inherits Button

        ''' <summary>The outline of the button.</summary>
        Public Enum Shape
            RoundedButton
        End Enum

#Region "Fields"
        ''' <summary>Room around the button into which the pulse rings grow.</summary>
        Private Const PulseRoom As Integer = 4
        Private _ButtonColorTop As Color = Color.White
        Private _ButtonColorBottom As Color = Color.LightGray
        Private _FocusColor As Color = Color.Orange
        Private _PulseColor As Color = Color.Gray
        Private _CornerRadius As Integer = 8
        Private _NumberOfPulses As Integer = 2
        Private _PulseSpeed As Single = 0.3F
        Private _ShapeType As Shape = Shape.RoundedButton
        ''' <summary>How far the first ring has grown, 0 to 1.</summary>
        Private _Phase As Single
        Private WithEvents _Timer As New Timer With {.Interval = 50, .Enabled = True}
#End Region

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

#Region "Properties"
        Public Property ButtonColorTop() As Color
            Get
                Return _ButtonColorTop
            End Get
            Set(ByVal value As Color)
                _ButtonColorTop = value
            End Set
        End Property

        Public Property ButtonColorBottom() As Color
            Get
                Return _ButtonColorBottom
            End Get
            Set(ByVal value As Color)
                _ButtonColorBottom = value
            End Set
        End Property

        ''' <summary>The border colour while the button has the focus.</summary>
        Public Property FocusColor() As Color
            Get
                Return _FocusColor
            End Get
            Set(ByVal value As Color)
                _FocusColor = value
            End Set
        End Property

        Public Property PulseColor() As Color
            Get
                Return _PulseColor
            End Get
            Set(ByVal value As Color)
                _PulseColor = value
            End Set
        End Property

        Public Property CornerRadius() As Integer
            Get
                Return _CornerRadius
            End Get
            Set(ByVal value As Integer)
                _CornerRadius = value
            End Set
        End Property

        Public Property NumberOfPulses() As Integer
            Get
                Return _NumberOfPulses
            End Get
            Set(ByVal value As Integer)
                _NumberOfPulses = value
            End Set
        End Property

        ''' <summary>The part of a ring's growth done per timer tick, times ten.</summary>
        Public Property PulseSpeed() As Single
            Get
                Return _PulseSpeed
            End Get
            Set(ByVal value As Single)
                _PulseSpeed = value
            End Set
        End Property

        Public Property ShapeType() As Shape
            Get
                Return _ShapeType
            End Get
            Set(ByVal value As Shape)
                _ShapeType = value
            End Set
        End Property
#End Region

#Region "Drawing"
        Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
            _Phase = (_Phase + _PulseSpeed / 10.0F) Mod 1.0F
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim face As New Rectangle(PulseRoom, PulseRoom, Width - 2 * PulseRoom - 1, Height - 2 * PulseRoom - 1)
            For pulse As Integer = 0 To _NumberOfPulses - 1
                Dim grown As Single = (_Phase + CSng(pulse) / _NumberOfPulses) Mod 1.0F
                Dim ring As Rectangle = face
                ring.Inflate(CInt(grown * PulseRoom), CInt(grown * PulseRoom))
                Using pen As New Pen(Color.FromArgb(CInt(255 * (1 - grown)), _PulseColor), 2), path As GraphicsPath = Outline(ring)
                    g.DrawPath(pen, path)
                End Using
            Next
            Using path As GraphicsPath = Outline(face), fill As New LinearGradientBrush(face, _ButtonColorTop, _ButtonColorBottom, LinearGradientMode.Vertical), border As New Pen(If(Focused, _FocusColor, Color.Gray))
                g.FillPath(fill, path)
                g.DrawPath(border, path)
            End Using
            TextRenderer.DrawText(g, Text, Font, face, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        ''' <summary>The rounded rectangle of the given bounds.</summary>
        Private Function Outline(ByVal bounds As Rectangle) As GraphicsPath
            Dim d As Integer = Math.Max(1, Math.Min(2 * _CornerRadius, Math.Min(bounds.Width, bounds.Height)))
            Dim path As New GraphicsPath
            path.AddArc(bounds.Left, bounds.Top, d, d, 180, 90)
            path.AddArc(bounds.Right - d, bounds.Top, d, d, 270, 90)
            path.AddArc(bounds.Right - d, bounds.Bottom - d, d, d, 0, 90)
            path.AddArc(bounds.Left, bounds.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
#End Region

    End Class

End Namespace
