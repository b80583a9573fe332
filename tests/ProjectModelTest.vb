
Imports HDFrame.Common
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Project

Public Class ProjectModelTest

    ''' <summary>Records the property names a view controller passes on.</summary>
    Private Class RecordingView
        Implements IView
        ''' <summary>
        ''' Names keeps every property name in the order the controller passes them on.
        ''' </summary>
        Public Names As New List(Of String)
        Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements IView.ModelPropertyChanged
            Names.Add(e.PropertyName)
        End Sub
    End Class

    <Fact>
    Public Sub ValuesConvertBetweenUnitsBothWays()
        ' 2 cm converts to 20 mm. The model's unit-indexed properties convert the same way in both
        ' directions, so 1500 mm written reads as 1.5 m.
        Assert.Equal(20.0, MeasurementBase(Of Linear, MeasurementUnit(Of Linear)).Convert(2, Linear.cm, Linear.mm))
        Dim comp As New Component
        comp.len(Linear.cm) = 2
        Assert.Equal(20.0, comp.len(Linear.mm))
        comp.Hight(Linear.mm) = 1500
        Assert.Equal(1.5, comp.Hight(Linear.m))
        Dim joint As New UnitJoint
        ' A new joint is 3 cm wide, and after writing 40 mm it reads 4 cm.
        Assert.Equal(3.0, joint.Width(Linear.cm))
        joint.Width(Linear.mm) = 40
        Assert.Equal(4.0, joint.Width(Linear.cm))
    End Sub

    <Fact>
    Public Sub SettersRejectImpossibleValuesWithAGermanMessage()
        Dim pos As New CRETPosition
        ' Each rejected setter throws ArgumentException and leaves the old value, so length 1000
        ' mm and count 1 remain.
        Dim ex As Exception = Assert.Throws(Of ArgumentException)(Sub() pos.Geometry.Component1.len(Linear.mm) = -1)
        Assert.Equal("Die Länge darf nicht negativ sein.", ex.Message)
        Assert.Throws(Of ArgumentException)(Sub() pos.Geometry.UnitJoint.Width(Linear.cm) = -2)
        Assert.Throws(Of ArgumentException)(Sub() pos.Count = 0)
        Assert.Throws(Of ArgumentException)(Sub() pos.Geometry.BounderyConditions.NumberOfThorns = 0)
        Assert.Equal(1000.0, pos.Geometry.Component1.len(Linear.mm))
        Assert.Equal(1, pos.Count)
        ' The joint offset may be negative, unlike lengths and widths.
        pos.Geometry.UnitJoint.JointDisalignmentX(Linear.mm) = -50
        Assert.Equal(-50.0, pos.Geometry.UnitJoint.JointDisalignmentX(Linear.mm))
    End Sub

    <Fact>
    Public Sub ModelChangesReachEveryViewByName()
        Dim pos As New CRETPosition
        Dim vc As New ViewController(pos)
        Dim view As New RecordingView
        vc.Attach(view)

        pos.GeneralStatements.DesignCode = "PL"
        ' The second identical assignment raises nothing, so DesignCode appears only once in the
        ' list.
        pos.GeneralStatements.DesignCode = "PL"
        ' ConcreteCoveringUp is reported under the name Component.ConcreteCovering.
        pos.Geometry.Component2.ConcreteCoveringUp(Linear.mm) = 30
        ' In automatic mode the joint follows the overlap of the components: 0..1000 and 200..1000.
        pos.Geometry.UnitJoint.JointDisalignmentX(Linear.mm) = 200
        ' 1000 - 200 = 800 mm. The length change is reported right after the offset change.
        Assert.Equal(800.0, pos.Geometry.UnitJoint.Length(Linear.mm))
        Dim load As New LinearLoad
        pos.Loads.LinearLoadList.Add(load)
        load.LoadAtStart(Lineload.kN_m) = 5
        ' Adding to the result dowel list reports no name, while adding the load reported
        ' LinearLoadList.Items.
        pos.Results.ThrustThornList.Add(New ThrustThorn)
        Assert.Equal({"GeneralStatements.DesignCode", "Component.ConcreteCovering", "UnitJoint.JointDisalignmentX", "UnitJoint.Length",
                      "LinearLoadList.Items", "LinearLoad.LoadAtStart"}, view.Names)

        ' Manual mode keeps the entered length.
        pos.GeneralStatements.UnitJointCalcMode = GeneralStatements.UnitJointCalcType.ManCalc
        pos.Geometry.UnitJoint.Length(Linear.mm) = 500
        ' In manual mode, changing Component1 to 3000 mm leaves the joint at 500.
        pos.Geometry.Component1.len(Linear.mm) = 3000
        Assert.Equal(500.0, pos.Geometry.UnitJoint.Length(Linear.mm))

        view.Names.Clear()
        ' Four steps together give a single IModel notice: re-assigning the current model,
        ' assigning a clone, assigning a new position while disabled, and enabling again. The
        ' later change to pos, which is no longer the model, reaches no view.
        vc.Model = pos
        vc.Model = pos.Clone
        vc.Enabled = False
        vc.Model = New CRETPosition
        vc.Enabled = True
        pos.GeneralStatements.DesignCode = "D"
        Assert.Equal({"IModel"}, view.Names)

        Dim places As Integer = 0
        AddHandler vc.WorkPlaceChanged, Sub(s, e) places += 1
        ' Setting the same work place twice raises WorkPlaceChanged once, so three assignments
        ' give 2.
        vc.WorkPlace = "Loads"
        vc.WorkPlace = "Loads"
        vc.WorkPlace = "Results"
        Assert.Equal(2, places)
    End Sub

    <Fact>
    Public Sub DesignCodesAreSelectedByCountryID()
        Dim codes As New DesignCodeService
        ' The service offers 10 codes, and SetCodeAsString selects one by its ID.
        Assert.Equal(10, codes.AvailableCodes.Count)
        codes.SetCodeAsString("PL")
        Dim pl As DesignCode = CType(codes.Code, DesignCode)
        Assert.Equal("PL", pl.ID)
        Assert.Equal("Polen", pl.ToString)
        Assert.Equal("C25/30", pl.Concrete(1).Name)
        Assert.Contains("SD 25", pl.ThornList)
        ' XY matches no code, so PL stays selected. An empty ID then selects the code D.
        codes.SetCodeAsString("XY")
        Assert.Equal("PL", codes.Code.ContryID)
        codes.SetCodeAsString("")
        Assert.Equal("D", codes.Code.ID)
    End Sub

    <Fact>
    Public Sub KindsOfComponent2FollowComponent1()
        ' Uses the application's shared view controller and its current model, whose Component1
        ' kind drives the filter.
        Dim vc As IViewController = CType(ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
        Dim pos As CRETPosition = CType(vc.Model, CRETPosition)
        pos.Geometry.Component1.ConstrUnitKind = UnitKind.FBZ
        ' The kinds allowed for Component 2 depend on Component 1: FBZ allows FBZ and TBZ, and ST
        ' allows five kinds.
        Assert.Equal("FBZ,TBZ", String.Join(",", UnitKindFilter.GetInstance.GetList))
        pos.Geometry.Component1.ConstrUnitKind = UnitKind.ST
        Assert.Equal(5, UnitKindFilter.GetInstance.GetList.Count)
    End Sub

    ''' <summary>A project with header, two components and two positions full of inputs and results.</summary>
    Private Shared Function FillProject() As CRETData
        Dim data As CRETData = CRETData.GetInstance
        data.Clear()
        ' The header fields are filled so that the round trip covers them too.
        data.Project.BP(0) = "Neubau Halle"
        data.Project.Adr(1) = "Ing.-Büro Muster"
        data.Project.PrNr = "2024-17"
        For Each name As String In {"Decke", "Wand"}
            Dim comp As New StructureComponent
            comp.Text = name
            data.AddElement(comp)
        Next
        ' With the second component selected, AddElement puts the positions there.
        data.SelectedElement = data.Project.Components(1)
        Dim pos As New CRETPosition
        pos.Text = "P1"
        pos.Geometry.Component2.Armouring.GetReinforcementPosition("ASY").Diameter(Linear.mm) = 12
        Dim load As New LinearLoad
        load.LoadEnd(Linear.mm) = 900
        load.LoadAtEnd(Lineload.kN_m) = 7.5
        pos.Loads.LinearLoadList.Add(load)
        pos.Loads.IndividualLoadList.Add(New CRETPointLoad)
        pos.Geometry.BounderyConditions.NumberOfThorns = 4
        pos.Geometry.BounderyConditions.ThrustThornList.Add(New ThrustThorn With {.Designation = "SD 20"})
        pos.Results.ThrustThornList.Add(New ThrustThorn With {.Designation = "SD 22"})
        pos.setStatus = PositionStatus.OK
        data.AddElement(pos)
        ' The same object is renamed and added again. The later tests find P1 at index 0 and P2 at
        ' index 1 of that component.
        pos.Text = "P2"
        data.AddElement(pos)
        Return data
    End Function

    Private Shared Function Bytes(ByVal project As StructureProject) As Byte()
        ' The BinaryFormatter bytes of the whole project let the round trip compare every
        ' serialized field at once.
        Using stream As New IO.MemoryStream
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(stream, project)
            Return stream.ToArray
        End Using
    End Function

    <Fact>
    Public Sub AProjectSavedAndLoadedIsUnchanged()
        Dim data As CRETData = FillProject()
        ' A file in the temp folder, deleted at the end of the test.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "cret-roundtrip.cre")
        Dim before() As Byte = Bytes(data.Project)
        data.Save(file)
        data.Clear()
        data.Load(file)
        Assert.Equal(before, Bytes(data.Project))
        ' A freshly loaded project counts as unchanged.
        Assert.False(data.Changed)
        Dim pos As CRETPosition = CType(data.Project.Components(1).Positions(0), CRETPosition)
        Assert.Equal(7.5, pos.Loads.LinearLoadList(0).LoadAtEnd(Lineload.kN_m))
        Assert.Equal(12.0, pos.Geometry.Component2.Armouring.GetReinforcementPosition("ASY").Diameter(Linear.mm))
        Assert.Equal(PositionStatus.OK, pos.Status)
        Assert.Equal("Ing.-Büro Muster", data.Project.Adr(1))
        ' The first position becomes the view controller's model (a working copy of it).
        Dim vc As IViewController = CType(ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
        Assert.Equal("P1", CType(vc.Model, CRETPosition).Text)
        Assert.NotSame(pos, vc.Model)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub AReceivedPositionReplacesTheOneWithItsText()
        Dim data As CRETData = FillProject()
        Dim comp As StructureComponent = data.Project.Components(1)
        data.SelectedElement = comp
        ' CurrentComponentContains looks positions up by text in the selected component and
        ' returns Nothing when none matches.
        Assert.Null(data.CurrentComponentContains("P3"))
        Dim old As StructureElement = data.CurrentComponentContains("P2")
        Assert.Same(comp.Positions(1), old)
        Dim changed As CRETPosition = CType(CType(old, CRETPosition).Clone, CRETPosition)
        changed.Comment = "geändert"
        ' ReplaceElement puts the received content in place of the old position. The count stays 2
        ' and the comment arrives, but the stored object is not the one passed in, and the data is
        ' marked changed.
        data.ReplaceElement(old, changed)
        Assert.Equal(2, comp.Positions.Count)
        Assert.Equal("geändert", comp.Positions(1).Comment)
        Assert.NotSame(changed, comp.Positions(1))
        Assert.True(data.Changed)
        ' With nothing selected, as at the start, a received position goes into a new component.
        data.Clear()
        data.SelectedElement = Nothing
        data.AddElement(changed)
        Assert.Equal("geändert", data.Project.Components.Single.Positions.Single.Comment)
    End Sub

End Class
