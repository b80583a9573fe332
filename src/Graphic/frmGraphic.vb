Imports HDFrame.Common
Imports HDFrame.Measurement
Imports CRET.Project

Namespace Graphic

    ''' <summary>
    ''' Draws the current position in plan: component 1 below the joint, component 2 above it, the loads on
    ''' component 2 and the dowels of the selected result (or the manual dowels in SpecifiedByUser mode).
    ''' Redraws when the position changes or a calculation ends.
    ''' </summary>
    Public Class frmGraphic
        Inherits Form
        Implements IView

#Region "Fields"
        ''' <summary>
        ''' View controller from the service registry; its Model is the position drawn, and Attach
        ''' hands this form to it so model changes reach ModelPropertyChanged.
        ''' </summary>
        Private _ViewContr As IViewController
        ''' <summary>
        ''' WithEvents lets Calculation_Changed handle the calculation's events; DrawDowels still
        ''' checks it for Nothing before reading results.
        ''' </summary>
        Private WithEvents _Calculation As Interfaces.ICalculation
        ''' <summary>
        ''' Pixels kept free on every side; subtracted twice from each client dimension when the
        ''' scale is computed.
        ''' </summary>
        Private Const DrawMargin As Integer = 30
#End Region

#Region "Constructor"
        Public Sub New()
            Me.Text = "Grafik"
            Me.BackColor = Color.White
            ' Double buffering keeps the full redraw on each paint from flickering.
            Me.DoubleBuffered = True
            ' The scale depends on the client size, so every resize must repaint the whole window.
            Me.ResizeRedraw = True
            _ViewContr = CType(ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
            _ViewContr.Attach(Me)
            _Calculation = CType(ApplicationServices.GetInstance.GetService(GetType(Interfaces.ICalculation)), Interfaces.ICalculation)
        End Sub
#End Region

#Region "Eventhandler"
        Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements IView.ModelPropertyChanged
            ' Invalidate only queues a repaint, so several changes in a row end in one OnPaint
            ' that reads the model's current state.
            Invalidate()
        End Sub

        ''' <summary>
        ''' New results, dropped results and a different chosen variant all change which dowels
        ''' DrawDowels shows.
        ''' </summary>
        Private Sub Calculation_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _Calculation.IsCalculated, _Calculation.Cleared, _Calculation.selectedIndexChanged
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' TryCast yields Nothing for a model that is not a CRETPosition, leaving only the
            ' background.
            Dim pos As CRETPosition = TryCast(_ViewContr.Model, CRETPosition)
            If pos IsNot Nothing Then Draw(e.Graphics, pos)
        End Sub
#End Region

#Region "Drawing"
        ''' <summary>
        ''' Draws in mm, scaled to the window: x runs along the joint, y across it (component 1 from -width1
        ''' to 0, the joint from 0 to its width, component 2 above it).
        ''' </summary>
        Private Sub Draw(ByVal g As Graphics, ByVal pos As CRETPosition)
            Dim geo = pos.Geometry
            Dim joint = geo.UnitJoint
            Dim len1 As Double = geo.Component1.len(Linear.mm), len2 As Double = geo.Component2.len(Linear.mm)
            Dim w1 As Double = geo.Component1.Width(Linear.mm), w2 As Double = geo.Component2.Width(Linear.mm)
            Dim jw As Double = joint.Width(Linear.mm), jx As Double = joint.JointDisalignmentX(Linear.mm)
            Dim jl As Double = joint.Length(Linear.mm)
            ' Band above component 2 for the load shapes, 60% of its width but at least 0.6 mm, so
            ' loads keep some room when w2 is zero or negative.
            Dim loadHeight As Double = Math.Max(w2, 1) * 0.6
            ' Component 2 starts at the offset X, which may lie left of component 1.
            Dim x0 As Double = Math.Min(0, jx)
            ' Example: len1 = 1000, jx = -200, len2 = 1500 gives x0 = -200 and spanX = max(1000,
            ' 1300) + 200 = 1500.
            Dim spanX As Double = Math.Max(len1, jx + len2) - x0
            Dim spanY As Double = w1 + jw + w2 + loadHeight
            ' Stops a division by zero or a flipped drawing when the inputs give no extent.
            If spanX <= 0 OrElse spanY <= 0 Then Return
            ' The smaller ratio makes both directions fit: client 800 x 600, spanX 1500, spanY 700
            ' gives min(740/1500, 540/700) = 0.493.
            Dim scale As Single = CSng(Math.Min((ClientSize.Width - 2 * DrawMargin) / spanX, (ClientSize.Height - 2 * DrawMargin) / spanY))
            ' A window smaller than twice the margin gives a negative scale.
            If scale <= 0 Then Return
            ' Screen position of a model point (y upwards).
            Dim toScreen = Function(x As Double, y As Double) New PointF(DrawMargin + CSng(x - x0) * scale, ClientSize.Height - DrawMargin - CSng(y + w1) * scale)

            Using comp1 As New SolidBrush(Color.YellowGreen), comp2 As New SolidBrush(Color.SteelBlue), pen As New Pen(Color.Black)
                FillRect(g, comp1, pen, toScreen(0, 0), toScreen(len1, -w1))
                FillRect(g, comp2, pen, toScreen(jx, jw + w2), toScreen(jx + len2, jw))
                Using jointPen As New Pen(Color.DimGray) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    ' The corner at (jx, jw) is the joint's upper edge because y points up; at
                    ' least one pixel high, so a zero-width joint still shows as a line.
                    g.DrawRectangle(jointPen, toScreen(jx, jw).X, toScreen(jx, jw).Y, CSng(jl) * scale, Math.Max(CSng(jw) * scale, 1))
                End Using
            End Using
            DrawLoads(g, pos, jw + w2, loadHeight, toScreen)
            DrawDowels(g, pos, jw / 2, toScreen)
        End Sub

        Private Shared Sub FillRect(ByVal g As Graphics, ByVal brush As Brush, ByVal pen As Pen, ByVal a As PointF, ByVal b As PointF)
            ' Flipping y turns the corners round, so the rectangle is rebuilt from minimum
            ' coordinates and absolute sizes, as FillRectangle and DrawRectangle expect.
            Dim r As New RectangleF(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(b.X - a.X), Math.Abs(b.Y - a.Y))
            g.FillRectangle(brush, r)
            g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
        End Sub

        ''' <summary>Line loads as trapezoids and point loads as arrows on top of component 2.</summary>
        Private Sub DrawLoads(ByVal g As Graphics, ByVal pos As CRETPosition, ByVal top As Double, ByVal height As Double, ByVal toScreen As Func(Of Double, Double, PointF))
            Dim lines = pos.Loads.LinearLoadList, points = pos.Loads.IndividualLoadList
            Dim maxLoad As Double = 0
            For i As Integer = 0 To lines.Count - 1
                ' Largest absolute line-load value at any end; all trapezoids are scaled against
                ' it, e.g. max 10 kN/m and start 5 kN/m gives half the band height.
                maxLoad = Math.Max(maxLoad, Math.Max(Math.Abs(lines(i).LoadAtStart(Lineload.kN_m)), Math.Abs(lines(i).LoadAtEnd(Lineload.kN_m))))
            Next
            Using brush As New SolidBrush(Color.FromArgb(90, Color.Red)), pen As New Pen(Color.Red, 2)
                For i As Integer = 0 To lines.Count - 1
                    Dim l = lines(i)
                    ' With no line loads, or only zero ones, maxLoad stays 0 and the shapes stay
                    ' flat rather than dividing by zero.
                    Dim hs As Double = If(maxLoad > 0, height * Math.Abs(l.LoadAtStart(Lineload.kN_m)) / maxLoad, 0)
                    Dim he As Double = If(maxLoad > 0, height * Math.Abs(l.LoadAtEnd(Lineload.kN_m)) / maxLoad, 0)
                    Dim shape() As PointF = {toScreen(l.LoadStart(Linear.mm), top), toScreen(l.LoadStart(Linear.mm), top + hs),
                                             toScreen(l.LoadEnd(Linear.mm), top + he), toScreen(l.LoadEnd(Linear.mm), top)}
                    g.FillPolygon(brush, shape)
                    g.DrawPolygon(pen, shape)
                Next
                ' Set only after the line loads so that just the point-load lines get arrowheads;
                ' each is drawn downward, so the head touches component 2, and every arrow has the
                ' same length whatever its load.
                pen.EndCap = Drawing2D.LineCap.ArrowAnchor
                For i As Integer = 0 To points.Count - 1
                    Dim x As Double = points(i).LoadPoint(Linear.mm)
                    g.DrawLine(pen, toScreen(x, top + height), toScreen(x, top))
                Next
            End Using
        End Sub

        ''' <summary>The dowels of the selected result, or the manual dowels in SpecifiedByUser mode.</summary>
        Private Sub DrawDowels(ByVal g As Graphics, ByVal pos As CRETPosition, ByVal y As Double, ByVal toScreen As Func(Of Double, Double, PointF))
            Dim places As New List(Of Double)
            ' In SpecifiedByUser mode the user's dowel places are drawn and any calculation result
            ' is ignored.
            If pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser Then
                Dim manual = pos.Geometry.BounderyConditions.ThrustThornList
                For i As Integer = 0 To manual.Count - 1
                    places.Add(manual.Item(i).PlaceXDirection(Linear.mm))
                Next
            ElseIf _Calculation IsNot Nothing AndAlso _Calculation.ResultList IsNot Nothing AndAlso _
                   _Calculation.selectedIndex >= 0 AndAlso _Calculation.selectedIndex < _Calculation.ResultList.Count Then
                Dim items = _Calculation.ResultList(_Calculation.selectedIndex).CalcList
                For i As Integer = 0 To items.Count - 1
                    places.Add(items(i).th_pl_X_dir)
                Next
            End If
            For Each x As Double In places
                Dim p As PointF = toScreen(x, y)
                ' Fixed 8-pixel dot centred on the point, the same size at every scale.
                g.FillEllipse(Brushes.Black, p.X - 4, p.Y - 4, 8, 8)
            Next
        End Sub
#End Region

    End Class

End Namespace
