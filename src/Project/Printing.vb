Imports System.Drawing.Printing
Imports HDFrame.Common
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Interfaces
Imports PrintPageSettings = System.Drawing.Printing.PageSettings

Namespace Project

    ''' <summary>
    ''' The reports of the program and the part list window. "Results": the project header, the current
    ''' position (the view controller's model) with its inputs and the dowels of the calculation's
    ''' selected variant. "PartList": the stored result dowels of every position of the project, times
    ''' the position's count, and the totals per dowel type; the window shows the same rows. The page
    ''' settings chosen last are used by every following print and preview. Lengths in mm, forces in kN.
    ''' </summary>
    Public Class Printing
        Implements IPrinting, IPartsListManager

#Region "Fields"
        Private Shared ReadOnly ModeTexts() As String = {"vorgegeben", "vom Benutzer gesetzte Bolzen", "vom Randabstand aus"}
        Private Shared ReadOnly PartListHeader() As String = {"Bauteil", "Position", "Bolzen", "Stückzahl", "je Position", "gesamt"}
        Private _ViewController As IViewController
        Private _Calculation As ICalculation
        Private _Codes As DesignCodeService
        Private _PageSettings As PrintPageSettings
        Private _PartsListForm As Form
#End Region

        Public Sub New(ByVal viewController As IViewController, ByVal calculation As ICalculation, ByVal codes As DesignCodeService)
            _ViewController = viewController
            _Calculation = calculation
            _Codes = codes
        End Sub

#Region "Public"
        ''' <summary>Asks for the printer and prints the report on it.</summary>
        Public Sub Print(ByVal reportName As String) Implements IPrinting.Print
            Using doc As PrintDocument = CreateDocument(reportName), dialog As New PrintDialog
                dialog.Document = doc
                dialog.UseEXDialog = True
                If dialog.ShowDialog = DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Public Sub PreView(ByVal reportName As String) Implements IPrinting.PreView
            Using doc As PrintDocument = CreateDocument(reportName), dialog As New PrintPreviewDialog
                dialog.Document = doc
                dialog.Text = "Vorschau: " & doc.DocumentName
                dialog.WindowState = FormWindowState.Maximized
                dialog.ShowDialog()
            End Using
        End Sub

        ''' <summary>Paper and margins for the next print and preview; Cancel keeps the old ones.</summary>
        Public Sub PageSettings() Implements IPrinting.PageSettings
            If _PageSettings Is Nothing Then _PageSettings = New PrintPageSettings
            Using dialog As New PageSetupDialog
                dialog.PageSettings = CType(_PageSettings.Clone, PrintPageSettings)
                dialog.PrinterSettings = dialog.PageSettings.PrinterSettings
                dialog.EnableMetric = True
                If dialog.ShowDialog = DialogResult.OK Then _PageSettings = dialog.PageSettings
            End Using
        End Sub

        ''' <summary>Shows the part list window (one for the program), filled anew.</summary>
        Public Sub Show() Implements IPartsListManager.Show
            Dim list As ListView
            If _PartsListForm Is Nothing OrElse _PartsListForm.IsDisposed Then
                _PartsListForm = New Form With {.Text = "Stückliste", .Size = New Size(640, 400), .ShowInTaskbar = False}
                list = New ListView With {.Dock = DockStyle.Fill, .View = System.Windows.Forms.View.Details, .FullRowSelect = True, .GridLines = True}
                For i As Integer = 0 To PartListHeader.Length - 1
                    list.Columns.Add(PartListHeader(i), 100, If(i >= 3, HorizontalAlignment.Right, HorizontalAlignment.Left))
                Next
                _PartsListForm.Controls.Add(list)
            Else
                list = CType(_PartsListForm.Controls(0), ListView)
            End If
            list.Items.Clear()
            For Each row As String() In PartList()
                list.Items.Add(New ListViewItem(row))
            Next
            _PartsListForm.Show()
            _PartsListForm.Activate()
        End Sub

        ''' <summary>The document of the report "Results" or "PartList", on the page settings chosen last.</summary>
        Public Function CreateDocument(ByVal reportName As String) As PrintDocument
            Dim report As ReportPages
            If reportName = "PartList" Then report = PartListReport() Else report = ResultsReport()
            Dim doc As New PrintDocument
            doc.DocumentName = report.Title
            If _PageSettings IsNot Nothing Then
                doc.PrinterSettings = _PageSettings.PrinterSettings
                doc.DefaultPageSettings = CType(_PageSettings.Clone, PrintPageSettings)
            End If
            AddHandler doc.BeginPrint, Sub(s, e) report.Restart()
            Dim textScale As Single = If(Type.GetType("Mono.Runtime") Is Nothing, 1, 0.72F)
            AddHandler doc.PrintPage, Sub(s, e) e.HasMorePages = report.PrintPage(e.Graphics, MarginBounds(e.PageSettings), If(doc.PrintController.IsPreview, 1, textScale))
            Return doc
        End Function
#End Region

#Region "Private"
        ''' <summary>
        ''' The part list rows: per position and dowel type the component, position, type, count of the
        ''' position, dowels per position and dowels in all; then one row "Summe" per type with the total of the project.
        ''' A position without stored results has one row saying so.
        ''' </summary>
        Private Function PartList() As List(Of String())
            Dim rows As New List(Of String())
            Dim totals As New SortedDictionary(Of String, Integer)
            For Each comp As StructureComponent In CRETData.GetInstance.Project.Components
                For Each pos As CRETPosition In comp.Positions
                    Dim counts As New SortedDictionary(Of String, Integer)
                    For Each thorn As ThrustThorn In pos.Results.ThrustThornList.List
                        counts(thorn.Designation) = If(counts.ContainsKey(thorn.Designation), counts(thorn.Designation), 0) + 1
                    Next
                    If counts.Count = 0 Then rows.Add({comp.Text, pos.Text, "keine Ergebnisse", CStr(pos.Count), "", ""})
                    For Each pair As KeyValuePair(Of String, Integer) In counts
                        rows.Add({comp.Text, pos.Text, pair.Key, CStr(pos.Count), CStr(pair.Value), CStr(pair.Value * pos.Count)})
                        totals(pair.Key) = If(totals.ContainsKey(pair.Key), totals(pair.Key), 0) + pair.Value * pos.Count
                    Next
                Next
            Next
            For Each pair As KeyValuePair(Of String, Integer) In totals
                rows.Add({"Summe", "", pair.Key, "", "", CStr(pair.Value)})
            Next
            Return rows
        End Function

        Private Function PartListReport() As ReportPages
            Dim report As New ReportPages("Stückliste")
            ProjectHeader(report)
            report.Heading("Bolzen aller Positionen")
            report.Table({0, 0.17, 0.32, 0.56, 0.72, 0.88}, 3, PartListHeader)
            For Each row As String() In PartList()
                report.Row(row(0) = "Summe", row)
            Next
            Return report
        End Function

        Private Function ResultsReport() As ReportPages
            Dim report As New ReportPages("Ergebnisse")
            Dim pos As CRETPosition = CType(_ViewController.Model, CRETPosition)
            Dim geo As Geometry = pos.Geometry
            Dim joint As UnitJoint = geo.UnitJoint
            Dim bc As BounderyConditions = geo.BounderyConditions
            ProjectHeader(report)
            report.Heading("Position")
            report.Pair("Position", pos.Text)
            report.Pair("Stückzahl", CStr(pos.Count))
            report.Pair("Bemerkung", pos.Comment)
            report.Pair("Norm", _Codes.GetCode(pos.GeneralStatements.DesignCode, _Codes.Code).ToString)

            report.Heading("Geometrie")
            report.Table({0, 0.3, 0.5, 0.7}, 1, "", "Bauteil 1", "Bauteil 2")
            report.Row(False, "Art", Kind(geo.Component1), Kind(geo.Component2))
            report.Row(False, "Länge [mm]", N(geo.Component1.len(Linear.mm)), N(geo.Component2.len(Linear.mm)))
            report.Row(False, "Breite [mm]", N(geo.Component1.Width(Linear.mm)), N(geo.Component2.Width(Linear.mm)))
            report.Row(False, "Höhe [mm]", N(geo.Component1.Hight(Linear.mm)), N(geo.Component2.Hight(Linear.mm)))
            report.Row(False, "Betondeckung [mm]", N(geo.Component1.ConcreteCovering(Linear.mm)), N(geo.Component2.ConcreteCovering(Linear.mm)))
            report.Row(False, "Beton", geo.Component1.ConcreteClass.Name, geo.Component2.ConcreteClass.Name)
            report.Pair("Fugenlänge", N(joint.Length(Linear.mm)) & " mm (" & If(pos.GeneralStatements.UnitJointCalcMode = GeneralStatements.UnitJointCalcType.AutomaticCalc, "aus der Überdeckung", "eingegeben") & ")")
            report.Pair("Fugenbreite", N(joint.Width(Linear.mm)) & " mm")
            report.Pair("Versatz Bauteil 2", "x = " & N(joint.JointDisalignmentX(Linear.mm)) & " mm, y = " & N(joint.JointDisalignmentY(Linear.mm)) & " mm")
            report.Pair("Feuerwiderstand", Description(joint.FireResistance))

            report.Heading("Lasten auf Bauteil 2")
            If pos.Loads.LinearLoadList.Count + pos.Loads.IndividualLoadList.Count = 0 Then report.Pair("keine Lasten", "")
            Dim cols() As Single = {0, 0.2, 0.38, 0.56, 0.78}
            If pos.Loads.LinearLoadList.Count > 0 Then report.Table(cols, 1, "Linienlast", "von [mm]", "bis [mm]", "Anfang [kN/m]", "Ende [kN/m]")
            For i As Integer = 0 To pos.Loads.LinearLoadList.Count - 1
                Dim load As LinearLoad = pos.Loads.LinearLoadList(i)
                report.Row(False, CStr(i + 1), N(load.LoadStart(Linear.mm)), N(load.LoadEnd(Linear.mm)), N(load.LoadAtStart(Lineload.kN_m), "0.00"), N(load.LoadAtEnd(Lineload.kN_m), "0.00"))
            Next
            If pos.Loads.IndividualLoadList.Count > 0 Then report.Table(cols, 1, "Einzellast", "Stelle [mm]", "Last [kN]")
            For i As Integer = 0 To pos.Loads.IndividualLoadList.Count - 1
                Dim load As CRETPointLoad = pos.Loads.IndividualLoadList(i)
                report.Row(False, CStr(i + 1), N(load.LoadPoint(Linear.mm)), N(load.LoadAtPoint(Pointload.kN), "0.00"))
            Next

            report.Heading("Randbedingungen und Berechnungsart")
            report.Pair("Bolzentyp", If(bc.UserDefinedThorn.Designation = "", "automatisch", bc.UserDefinedThorn.Designation))
            report.Pair("Anzahl der Bolzen", If(bc.NumberOfThornsChecked, CStr(bc.NumberOfThorns), "frei"))
            report.Pair("Bolzenabstand", If(bc.InterDistChecked, N(bc.IntermediateDistance(Linear.mm)) & " mm", "frei"))
            report.Pair("Randabstand", If(bc.EdgeDistanceChecked, N(bc.EdgeDistance(Linear.mm)) & " mm", "keiner"))
            report.Pair("Mindestabstand", bc.DistanceFactor & " × Bolzendurchmesser")
            report.Pair("Anordnung", ModeTexts(pos.GeneralStatements.CalculatinMode))
            report.Pair("Optimierung", Description(pos.GeneralStatements.OptimationMode))

            report.Heading("Ergebnisse")
            Dim index As Integer = _Calculation.selectedIndex
            If _Calculation.ResultList Is Nothing OrElse index < 0 OrElse index >= _Calculation.ResultList.Count Then
                report.Pair("Für diese Position liegen keine Ergebnisse vor.", "")
                Return report
            End If
            Dim result As CalculationList = CType(_Calculation.ResultList(index), CalculationList)
            report.Pair("Variante", (index + 1) & " von " & _Calculation.ResultList.Count)
            report.Table({0, 0.12, 0.27, 0.42, 0.58, 0.8}, 1, "Bolzen", "x [mm]", "y [mm]", "Kraft [kN]", "Widerstand [kN]", "Auslastung")
            For Each item As CalculationItem In result.CalcList
                Dim resistance As Double = Calculation.ThornResistance(item.th_name, CInt(joint.Width(Linear.cm)), item.ConcreteStrength, True)
                report.Row(False, item.th_name, N(item.th_pl_X_dir), N(item.th_pl_Y_dir), N(item.force, "0.00"), N(resistance, "0.00"), N(item.force / resistance, "0.00"))
            Next
            report.Pair("Größte Auslastung", N(result.MaxLoadDegree, "0.00"))
            report.Pair("Nachweis", If(result.IsDesigned, "Die Fuge ist nachgewiesen.", "Die Fuge ist nicht nachgewiesen: die Bolzen reichen nicht aus."))
            Return report
        End Function

        ''' <summary>The page inside the margins (Mono's own MarginBounds lose the right margin in landscape).</summary>
        Private Shared Function MarginBounds(ByVal page As PrintPageSettings) As Rectangle
            Dim w As Integer = page.PaperSize.Width, h As Integer = page.PaperSize.Height
            If page.Landscape Then w = page.PaperSize.Height : h = page.PaperSize.Width
            Return New Rectangle(page.Margins.Left, page.Margins.Top, w - page.Margins.Left - page.Margins.Right, h - page.Margins.Top - page.Margins.Bottom)
        End Function

        ''' <summary>The project lines, the designer and the project number.</summary>
        Private Shared Sub ProjectHeader(ByVal report As ReportPages)
            Dim project As StructureProject = CRETData.GetInstance.Project
            report.Heading("Projekt")
            For i As Integer = 0 To 2
                report.Pair(If(i = 0, "Bauvorhaben", ""), project.BP(i))
            Next
            report.Pair("Bearbeiter", project.Adr(0))
            report.Pair("", project.Adr(1))
            report.Pair("Projektnummer", project.PrNr)
        End Sub

        Private Shared Function Kind(ByVal comp As Component) As String
            If comp.ConstrUnitKind = UnitKind.NotDefined Then Return "nicht festgelegt"
            Return Description(comp.ConstrUnitKind)
        End Function

        ''' <summary>The text of an enum value as the input's lists show it: its description is the resource key.</summary>
        Private Shared Function Description(ByVal value As [Enum]) As String
            Return My.Resources.ResourceManager.GetString(HDFrame.DescriptionAttribute.GetDescription(value))
        End Function

        Private Shared Function N(ByVal value As Double, Optional ByVal format As String = "0.0") As String
            Return value.ToString(format)
        End Function
#End Region

    End Class

    ''' <summary>
    ''' The lines of a report and their layout on pages, inside the margins: the title and the page
    ''' number on top of every page, then headings, label/value pairs and tables (columns start at
    ''' fractions of the width; the first columns left-aligned, the others right-aligned). A page ends
    ''' when the next line does not fit; a table continued on the next page repeats its header row.
    ''' </summary>
    Friend Class ReportPages

        Private Class Line
            Public Cells() As String
            Public Columns() As Single
            ''' <summary>How many cells from the left are left-aligned.</summary>
            Public LeftColumns As Integer = Integer.MaxValue
            Public Bold, Rule As Boolean
            Public SpaceBefore As Single
            ''' <summary>The header row of the table this row belongs to.</summary>
            Public Header As Line
        End Class

        Private _Title As String
        Private _Lines As New List(Of Line)
        Private _Header As Line
        Private _Next, _Page As Integer
        Private _TextScale As Single = 1

        Public Sub New(ByVal title As String)
            _Title = title
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return _Title
            End Get
        End Property

        Public Sub Heading(ByVal text As String)
            _Lines.Add(New Line With {.Cells = {text}, .Columns = {0}, .Bold = True, .SpaceBefore = 1})
        End Sub

        ''' <summary>A label and its value; a line without both is left out.</summary>
        Public Sub Pair(ByVal label As String, ByVal value As String)
            If label = "" AndAlso value = "" Then Return
            _Lines.Add(New Line With {.Cells = {label, value}, .Columns = {0, 0.3}})
        End Sub

        ''' <summary>Starts a table with its header row; Row adds its rows.</summary>
        Public Sub Table(ByVal columns() As Single, ByVal leftColumns As Integer, ByVal ParamArray header() As String)
            _Header = New Line With {.Cells = header, .Columns = columns, .LeftColumns = leftColumns, .Bold = True, .Rule = True, .SpaceBefore = 0.5}
            _Lines.Add(_Header)
        End Sub

        Public Sub Row(ByVal bold As Boolean, ByVal ParamArray cells() As String)
            _Lines.Add(New Line With {.Cells = cells, .Columns = _Header.Columns, .LeftColumns = _Header.LeftColumns, .Bold = bold, .Header = _Header})
        End Sub

        ''' <summary>Starts again on page 1 (each print or preview runs the pages anew).</summary>
        Public Sub Restart()
            _Next = 0
            _Page = 0
        End Sub

        ''' <summary>
        ''' Draws the next page; True while pages follow. textScale scales the texts alone: Mono's printer
        ''' graphics set texts in points whatever the page unit, so there they need 0.72 (points per 1/100 inch).
        ''' </summary>
        Public Function PrintPage(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal textScale As Single) As Boolean
            _TextScale = textScale
            Using normal As New Font(FontFamily.GenericSansSerif, 10), bold As New Font(normal, FontStyle.Bold), big As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
                _Page += 1
                Dim h As Single = normal.GetHeight(g) * 1.15F
                Dim y As Single = bounds.Top
                Dim top As New RectangleF(bounds.Left, y, bounds.Width, big.GetHeight(g))
                Text(g, _Title, big, top, StringAlignment.Near)
                Text(g, "Seite " & _Page, normal, top, StringAlignment.Far)
                y += top.Height * 1.2F
                g.DrawLine(Pens.Black, bounds.Left, y, bounds.Right, y)
                y += h / 2
                Dim first As Boolean = True
                While _Next < _Lines.Count
                    Dim line As Line = _Lines(_Next)
                    Dim space As Single = If(first, 0, line.SpaceBefore * h)
                    ' A heading or table header keeps the line after it on its page.
                    If Not first AndAlso y + space + If(line.Bold, 2, 1) * h > bounds.Bottom Then Return True
                    If first AndAlso line.Header IsNot Nothing Then y = DrawLine(g, line.Header, bounds, y, h, normal, bold)
                    y = DrawLine(g, line, bounds, y + space, h, normal, bold)
                    _Next += 1
                    first = False
                End While
                Return False
            End Using
        End Function

        Private Function DrawLine(ByVal g As Graphics, ByVal line As Line, ByVal bounds As Rectangle, ByVal y As Single, ByVal h As Single, ByVal normal As Font, ByVal bold As Font) As Single
            Dim right As Single
            For i As Integer = 0 To line.Cells.Length - 1
                Dim x As Single = bounds.Left + line.Columns(i) * bounds.Width
                right = If(i < line.Columns.Length - 1, bounds.Left + line.Columns(i + 1) * bounds.Width - h / 2, bounds.Right)
                Text(g, line.Cells(i), If(line.Bold, bold, normal), New RectangleF(x, y, right - x, h), If(i >= line.LeftColumns, StringAlignment.Far, StringAlignment.Near))
            Next
            If line.Rule Then g.DrawLine(Pens.Gray, bounds.Left, y + h, right, y + h)
            Return y + h
        End Function

        ''' <summary>One line of text in its box, cut off with an ellipsis where it is too long.</summary>
        Private Sub Text(ByVal g As Graphics, ByVal value As String, ByVal font As Font, ByVal box As RectangleF, ByVal alignment As StringAlignment)
            Using format As New StringFormat With {.Alignment = alignment, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip}
                g.ScaleTransform(_TextScale, _TextScale)
                g.DrawString(value, font, Brushes.Black, box, format)
                g.ResetTransform()
            End Using
        End Sub
    End Class

End Namespace
