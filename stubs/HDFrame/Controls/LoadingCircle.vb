' Stand-in for the missing outside control UtilCSharp.LoadingCircle.
Imports System.Drawing.Drawing2D

Namespace Global.UtilCSharp

    ''' <summary>
    ''' A busy indicator: a circle of spokes whose brightest spoke moves on by one at every tick
    ''' of a timer while Active.
    ''' </summary>
    Public Class LoadingCircle
        Inherits Control

        ''' <summary>Ready-made spoke settings.</summary>
        Public Enum StylePresets
            MacOSX
        End Enum

#Region "Fields"
        Private _Color As Color = Color.DarkGray
        Private _InnerCircleRadius As Integer = 8
        Private _OuterCircleRadius As Integer = 10
        Private _NumberSpoke As Integer = 10
        Private _SpokeThickness As Integer = 4
        Private _StylePreset As StylePresets
        ''' <summary>The spoke drawn brightest.</summary>
        Private _Progress As Integer
        Private WithEvents _Timer As New Timer With {.Interval = 80}
#End Region

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

#Region "Properties"
        ''' <summary>True spins the circle.</summary>
        Public Property Active() As Boolean
            Get
                Return _Timer.Enabled
            End Get
            Set(ByVal value As Boolean)
                _Timer.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
                Invalidate()
            End Set
        End Property

        Public Property InnerCircleRadius() As Integer
            Get
                Return _InnerCircleRadius
            End Get
            Set(ByVal value As Integer)
                _InnerCircleRadius = value
                Invalidate()
            End Set
        End Property

        Public Property OuterCircleRadius() As Integer
            Get
                Return _OuterCircleRadius
            End Get
            Set(ByVal value As Integer)
                _OuterCircleRadius = value
                Invalidate()
            End Set
        End Property

        Public Property NumberSpoke() As Integer
            Get
                Return _NumberSpoke
            End Get
            Set(ByVal value As Integer)
                _NumberSpoke = value
                _Progress = 0
                Invalidate()
            End Set
        End Property

        Public Property SpokeThickness() As Integer
            Get
                Return _SpokeThickness
            End Get
            Set(ByVal value As Integer)
                _SpokeThickness = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Milliseconds between two steps.</summary>
        Public Property RotationSpeed() As Integer
            Get
                Return _Timer.Interval
            End Get
            Set(ByVal value As Integer)
                _Timer.Interval = value
            End Set
        End Property

        ''' <summary>Setting a preset overwrites the radii, spokes and thickness.</summary>
        Public Property StylePreset() As StylePresets
            Get
                Return _StylePreset
            End Get
            Set(ByVal value As StylePresets)
                _StylePreset = value
                Select Case value
                    Case StylePresets.MacOSX
                        InnerCircleRadius = 5
                        OuterCircleRadius = 11
                        NumberSpoke = 12
                        SpokeThickness = 2
                End Select
            End Set
        End Property
#End Region

#Region "Drawing"
        Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
            _Progress = (_Progress + 1) Mod _NumberSpoke
            Invalidate()
        End Sub

        ''' <summary>Each spoke fades with its distance behind the brightest one; all are faint while inactive.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim centre As New PointF(Width / 2.0F, Height / 2.0F)
            For spoke As Integer = 0 To _NumberSpoke - 1
                Dim angle As Double = 2 * Math.PI * spoke / _NumberSpoke
                Dim behind As Integer = (_Progress - spoke + _NumberSpoke) Mod _NumberSpoke
                Dim alpha As Integer = If(Active, 255 - 200 * behind \ _NumberSpoke, 55)
                Using pen As New Pen(Color.FromArgb(alpha, _Color), _SpokeThickness)
                    pen.StartCap = LineCap.Round
                    pen.EndCap = LineCap.Round
                    e.Graphics.DrawLine(pen, centre.X + CSng(_InnerCircleRadius * Math.Cos(angle)), centre.Y + CSng(_InnerCircleRadius * Math.Sin(angle)), _
                                        centre.X + CSng(_OuterCircleRadius * Math.Cos(angle)), centre.Y + CSng(_OuterCircleRadius * Math.Sin(angle)))
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
#End Region

    End Class

End Namespace
