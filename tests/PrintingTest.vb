Imports System.Drawing.Printing
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Project

Public Class PrintingTest

    ''' <summary>Renders the report through a preview controller, as the preview does, and returns its pages.</summary>
    Private Shared Function Pages(ByVal printing As Printing, ByVal report As String) As PreviewPageInfo()
        ' The preview controller collects every printed page, so the page count is known without a
        ' printer.
        Dim controller As New PreviewPrintController
        ' Using disposes the document after Print returns, while the rendered pages stay with the
        ' controller.
        Using doc As PrintDocument = printing.CreateDocument(report)
            doc.PrintController = controller
            doc.Print()
        End Using
        Return controller.GetPreviewPageInfo
    End Function

    ''' <summary>The lines of the results report, their cells joined by "|".</summary>
    Private Shared Function Lines(ByVal printing As Printing) As String()
        ' ResultsReport, _Lines and Cells are reached by name through reflection. Renaming any of
        ' them makes GetMethod or GetField return Nothing, and the following call throws.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim report As Object = GetType(Printing).GetMethod("ResultsReport", flags).Invoke(printing, Nothing)
        Dim all As Collections.IEnumerable = CType(report.GetType.GetField("_Lines", flags).GetValue(report), Collections.IEnumerable)
        ' Each line's Cells array is joined with a bar, so cells Art, Träger and Platte read
        ' Art|Träger|Platte.
        Return all.Cast(Of Object).Select(Function(line) String.Join("|", CType(line.GetType.GetField("Cells").GetValue(line), String()))).ToArray
    End Function

    <Fact>
    Public Sub TheResultsReportRunsOnOverPagesAndSaysWhenThereAreNoResults()
        ' Printing takes the same view controller and code service as the calculation, so it
        ' reports what calc computes for pos.
        Dim pos As New CRETPosition
        Dim vc As New ViewController(pos)
        Dim codes As New DesignCodeService
        Dim calc As New Calculation(vc, codes)
        Dim printing As New Printing(vc, calc, codes)
        ' Not calculated yet: the report says so on one page.
        Assert.Equal(1, Pages(printing, "Results").Length)
        ' One line load of 30 kN/m over 0 to 1000 mm, with the SD 20 dowel type, gives a result
        ' that still fits on one page.
        Dim load As New LinearLoad
        load.LoadEnd(Linear.mm) = 1000
        load.LoadAtStart(Lineload.kN_m) = 30
        load.LoadAtEnd(Lineload.kN_m) = 30
        pos.Loads.LinearLoadList.Add(load)
        pos.Geometry.BounderyConditions.UserDefinedThorn.Designation = "SD 20"
        calc.start()
        Assert.Equal(1, Pages(printing, "Results").Length)
        ' 100 dowels set by hand: the table goes on over further pages.
        pos.GeneralStatements.CalculatinMode = GeneralStatements.CalculationModeType.SpecifiedByUser
        ' X runs 5, 15 and so on up to 995 mm (i * 10 - 5), putting 100 dowels inside the 1000 mm
        ' load. Their 100 calculation rows spread over three pages.
        For i As Integer = 1 To 100
            Dim thorn As New ThrustThorn With {.Designation = "SD 20"}
            thorn.PlaceXDirection(Linear.mm) = i * 10 - 5
            pos.Geometry.BounderyConditions.ThrustThornList.Add(thorn)
        Next
        calc.start()
        Assert.Equal(100, calc.ResultList(0).CalcList.Count)
        Assert.Equal(3, Pages(printing, "Results").Length)
        ' Kinds, fire resistance and optimisation read as the input's lists show them.
        pos.Geometry.Component1.ConstrUnitKind = UnitKind.LBZ
        pos.Geometry.UnitJoint.FireResistance = UnitJoint.FireResistanceType.F120
        ' Lines is read again after each change, so the report text follows the current model
        ' without a new calculation.
        Dim shown() As String = Lines(printing)
        Assert.Contains("Art|Träger|Platte", shown)
        Assert.Contains("Feuerwiderstand|Betonquerschnitt", shown)
        Assert.Contains("Optimierung|Optimierung Tragbolzen", shown)
        ' Component 1 stays LBZ, shown as Träger, while Component 2 becomes NotDefined.
        pos.Geometry.Component2.ConstrUnitKind = UnitKind.NotDefined
        pos.GeneralStatements.OptimationMode = GeneralStatements.OptimationType.Minimum_Area
        shown = Lines(printing)
        Assert.Contains("Art|Träger|nicht festgelegt", shown)
        Assert.Contains("Optimierung|Minimale Stahlfläche", shown)
    End Sub

    <Fact>
    Public Sub ThePartListCountsTheStoredDowelsOfAllPositionsTimesTheirCount()
        Dim data As CRETData = CRETData.GetInstance
        ' CRETData comes from GetInstance and is cleared before and after, so the parts list holds
        ' only the three positions made here.
        data.Clear()
        Dim comp As New StructureComponent With {.Text = "Decken"}
        data.Project.Components.Add(comp)
        ' Each spec is text|count|dowel types. P3's empty type field yields no dowels because of
        ' RemoveEmptyEntries.
        For Each spec As String In {"P1|2|SD 20,SD 20,SD 20", "P2|3|SD 20,SD 25,SD 20", "P3|1|"}
            Dim cells() As String = spec.Split("|"c)
            Dim pos As New CRETPosition With {.Text = cells(0), .Count = CInt(cells(1))}
            For Each thorn As String In cells(2).Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                pos.Results.ThrustThornList.Add(New CalculationItem(thorn, 100, 100, 8, 25), 3, True)
            Next
            comp.Positions.Add(pos)
        Next
        ' The printing objects work on an unrelated empty position, while the parts list reads the
        ' stored results of every position in the project data.
        Dim pv As New CRETPosition
        Dim vc As New ViewController(pv)
        Dim codes As New DesignCodeService
        Dim printing As New Printing(vc, New Calculation(vc, codes), codes)
        printing.Show()
        ' Show opens a form titled Stückliste whose first control is the ListView read here.
        Dim form As Form = Application.OpenForms.OfType(Of Form).First(Function(f) f.Text = "Stückliste")
        Dim rows = CType(form.Controls(0), ListView).Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
        ' Columns are component, position, type, position count, dowels per position and total. P1
        ' gives 3 SD 20 times count 2 = 6. P2 splits into SD 20 with 2 × 3 = 6 and SD 25 with 1 ×
        ' 3 = 3. The sums are 12 and 3, and P3 gets a row without numbers.
        Assert.Equal({"Decken|P1|SD 20|2|3|6", "Decken|P2|SD 20|3|2|6", "Decken|P2|SD 25|3|1|3", "Decken|P3|keine Ergebnisse|1||",
                      "Summe||SD 20|||12", "Summe||SD 25|||3"}, rows)
        form.Close()
        ' The parts list prints on a single page.
        Assert.Equal(1, Pages(printing, "PartList").Length)
        data.Clear()
    End Sub

End Class
