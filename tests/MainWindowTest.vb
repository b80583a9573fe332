Imports HDFrame
Imports HDFrame.Data
Imports CRET.Common
Imports CRET.Project

''' <summary>
''' The main window's jobs, driven through its menus, tool bars and panels. Each test runs in a process of its
''' own (Ui.OwnProcess), as the program keeps one main window, one project and one set of services.
''' </summary>
Public Class MainWindowTest

    ''' <summary>
    ''' The main window the current test starts; each test fills it again, as every test runs in its
    ''' own process.
    ''' </summary>
    Private _Main As frmMain
    ''' <summary>
    ''' The project explorer's tree and tool bar buttons, found once per start; button 0 adds a
    ''' component and button 1 a position.
    ''' </summary>
    Private _Tree As TreeView
    Private _Buttons As ToolStripItemCollection

    ''' <summary>Starts as Program.Main does.</summary>
    Private Sub Start()
        ' Loads the "Default" settings before the main window starts, as the tests that skip Start
        ' do too.
        Setting.Load("", "Default")
        StartMain(_Main)
        ' Single asserts exactly one explorer form in the panel, and one tree and one tool strip
        ' in it; a second one would fail here.
        Dim explorer As frmProjectExplorer = _Main.ProjectManagementPanel.Controls.OfType(Of frmProjectExplorer).Single
        _Tree = explorer.Controls.OfType(Of TreeView).Single
        _Buttons = explorer.Controls.OfType(Of ToolStrip).Single.Items
    End Sub

    ''' <summary>The explorer's tool bar adds two components, the first with two positions, the second with one.</summary>
    Private Sub AddTwoComponents()
        ' Order matters: each position goes to the component added last, so 0,1,1,0,1 gives
        ' component 1 two positions and component 2 one.
        For Each button As Integer In {0, 1, 1, 0, 1}
            _Buttons(button).PerformClick()
        Next
        ' DoEvents lets queued window messages run, so the tree and the form in front are current
        ' before the asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>The form of the given type when it is the one in front in the input panel, or Nothing.</summary>
    Private Function Shown(Of T As Form)() As T
        ' Looks the form up by its type's name anywhere below the main window; Single fails if
        ' none or several carry that name.
        Dim form As T = DirectCast(_Main.Controls.Find(GetType(T).Name, True).Single, T)
        ' A parent's Controls collection is kept in z-order, front first, so the first visible
        ' form there is the one in front; any other form gives Nothing.
        Return If(form.Parent.Controls.OfType(Of Form).First(Function(f) f.Visible) Is form, form, Nothing)
    End Function

    <Fact>
    Public Sub TheExplorerAddsComponentsAndPositionsAndShowsTheFormOfTheSelectedNode()
        ' The body runs only when OwnProcess returns True, so the single main window, project and
        ' services are not shared with another test.
        If Not OwnProcess() Then Return
        Start()
        ' Nothing is selected at start; Project > Edit project data brings the project form.
        Dim data As CRETData = CRETData.GetInstance
        Assert.Null(data.SelectedElement)
        _Main.EditProjectdataToolStripMenuItem.PerformClick()
        Assert.NotNull(Shown(Of frmProject))
        AddTwoComponents()
        Dim component As StructureComponent = data.Project.Components(0)
        ' Nodes lists the tree depth first: both components and their three positions appear under
        ' the project node.
        Assert.Equal({"Projekt", "Bauteil 1", "Position", "Position", "Bauteil 2", "Position"}, Nodes(_Tree.Nodes))
        Assert.IsType(Of CRETPosition)(component.Positions(1))
        ' The new position is a separate object, not the shared specification for new positions.
        Assert.NotSame(StructureComponent.SpecificationForNewPosition, component.Positions(1))
        Assert.Same(data.Project.Components(1).Positions(0), data.SelectedElement)
        Assert.NotNull(Shown(Of frmInput))

        ' Text typed into the project form reaches the model once another node is selected:
        ' selecting component 1 stores "Neubau Halle" as the project's first BP entry.
        _Tree.SelectedNode = _Tree.Nodes(0)
        Find(Of TextBox)(Shown(Of frmProject), "Project_1").Text = "Neubau Halle"
        _Tree.SelectedNode = _Tree.Nodes(0).Nodes(0)
        Assert.Equal("Neubau Halle", data.Project.BP(0))
        ' The component caption is taken the same way when its second position is selected; the
        ' tree shows it after Idle.
        Find(Of TextBox)(Shown(Of frmComponent), "txtCaption").Text = "Decke"
        _Tree.SelectedNode = _Tree.Nodes(0).Nodes(0).Nodes(1)
        Assert.Equal("Decke", component.Text)
        Assert.NotNull(Shown(Of frmInput))
        Idle()
        Assert.Equal("Decke", _Tree.Nodes(0).Nodes(0).Text)

        ' A position's icon shows its status.
        component.Positions(0).setStatus = PositionStatus.NotDesigned
        Idle()
        Assert.Equal(2, _Tree.Nodes(0).Nodes(0).Nodes(0).ImageIndex)

        ' The project menu selects the project; the position menu goes back to the position
        ' selected last, component 1's second.
        _Main.EditProjectdataToolStripMenuItem.PerformClick()
        Assert.Same(data.Project, data.SelectedElement)
        Assert.NotNull(Shown(Of frmProject))
        _Main.EditPositionToolStripMenuItem.PerformClick()
        Assert.Same(component.Positions(1), data.SelectedElement)
        Assert.NotNull(Shown(Of frmInput))

        ' The menu entry toggles the explorer: collapsed and unchecked, then shown again.
        _Main.ProjectExplorerToolStripMenuItem.PerformClick()
        Assert.True(_Main.SplitContainer1.Panel1Collapsed)
        Assert.False(_Main.ProjectExplorerToolStripMenuItem.Checked)
        _Main.ProjectExplorerToolStripMenuItem.PerformClick()
        Assert.False(_Main.SplitContainer1.Panel1Collapsed)
        ' OnMouseClick is protected, so it is invoked by reflection; the click lands 9 pixels from
        ' the right edge at mid height and collapses the panel.
        Dim close As Windows.CloseLabel = _Main.ProjectManagementCloseLabel
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(close, {New MouseEventArgs(MouseButtons.Left, 1, close.Width - 9, close.Height \ 2, 0)})
        Assert.True(_Main.SplitContainer1.Panel1Collapsed)
    End Sub

    ''' <summary>
    ''' Flattens a tree level depth first: each node's text, then its descendants' texts
    ''' recursively, in tree order.
    ''' </summary>
    Private Shared Function Nodes(ByVal level As TreeNodeCollection) As IEnumerable(Of String)
        Return level.Cast(Of TreeNode).SelectMany(Function(n) {n.Text}.Concat(Nodes(n.Nodes)))
    End Function

    <Fact>
    Public Sub AProjectSavedAsAFileComesBackWhenOpenedAfterNew()
        If Not OwnProcess() Then Return
        Start()
        AddTwoComponents()
        Dim data As CRETData = CRETData.GetInstance
        _Main.EditProjectdataToolStripMenuItem.PerformClick()
        Find(Of TextBox)(Shown(Of frmProject), "Project_1").Text = "Neubau Halle"
        _Main.EditPositionToolStripMenuItem.PerformClick()
        ' Component 2's only position gets a text, a result and OK status, so all three can be
        ' checked after reopening.
        Dim position As CRETPosition = CType(data.Project.Components(1).Positions(0), CRETPosition)
        position.Text = "P1"
        position.Results.ThrustThornList.Add(New ThrustThorn With {.Designation = "SD 22"})
        position.setStatus = PositionStatus.OK
        Dim file As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Halle.cre")

        ' Answer is set up before the click, so the save dialog that the click opens receives the
        ' file name.
        Answer(file)
        _Main.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal(" HSDCRET Version 1.0, Halle.cre", _Main.Text)
        ' Saving clears Changed, and the title carries the file name.
        Assert.False(data.Changed)
        ' Unchanged: New asks nothing.
        Assert.Null(MessageOf(Sub() _Main.NewToolStripMenuItem.PerformClick()))
        Assert.Empty(data.Project.Components)
        Assert.Equal(" HSDCRET Version 1.0", _Main.Text)

        Answer(file)
        _Main.OpenToolStripMenuItem.PerformClick()
        ' Opening brings back the tree with P1, its OK icon (index 1), the project name and the
        ' stored result.
        Idle()
        Assert.Equal(" HSDCRET Version 1.0, Halle.cre", _Main.Text)
        Assert.Equal({"Projekt", "Bauteil 1", "Position", "Position", "Bauteil 2", "P1"}, Nodes(_Tree.Nodes))
        Assert.Equal(1, _Tree.Nodes(0).Nodes(1).Nodes(0).ImageIndex)
        Assert.Equal("Neubau Halle", data.Project.BP(0))
        position = CType(data.Project.Components(1).Positions(0), CRETPosition)
        Assert.Equal("SD 22", position.Results.ThrustThornList(0).Designation)
        ' Save writes into the open file without asking.
        _Buttons(0).PerformClick()
        _Main.SaveToolStripMenuItem.PerformClick()
        Assert.False(data.Changed)
    End Sub

    <Fact>
    Public Sub TextTypedIntoTheProjectAndComponentFormsIsSavedWithoutMovingTheSelection()
        If Not OwnProcess() Then Return
        Start()
        Dim data As CRETData = CRETData.GetInstance
        Dim file As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Kopf.cre")
        _Main.EditProjectdataToolStripMenuItem.PerformClick()
        ' Both texts are typed without selecting another node; Save As still writes them and
        ' leaves no change pending.
        Find(Of TextBox)(Shown(Of frmProject), "Project_1").Text = "Wohnhaus Linde"
        Find(Of TextBox)(Shown(Of frmProject), "Designer_1").Text = "Muster"
        Answer(file)
        _Main.SaveAsToolStripMenuItem.PerformClick()
        Assert.False(_Main.DataChanged)
        _Main.NewToolStripMenuItem.PerformClick()
        Answer(file)
        _Main.OpenToolStripMenuItem.PerformClick()
        Assert.Equal({"Wohnhaus Linde", "Muster"}, {data.Project.BP(0), data.Project.Adr(0)})

        ' A component is added and saved first, so the caption edit afterwards is the only change:
        ' typing alone sets DataChanged, and Save clears it.
        _Buttons(0).PerformClick()
        _Main.SaveToolStripMenuItem.PerformClick()
        Find(Of TextBox)(Shown(Of frmComponent), "txtCaption").Text = "Wand Nord"
        Assert.True(_Main.DataChanged)
        _Main.SaveToolStripMenuItem.PerformClick()
        Assert.False(_Main.DataChanged)
        _Main.NewToolStripMenuItem.PerformClick()
        Answer(file)
        _Main.OpenToolStripMenuItem.PerformClick()
        Assert.Equal("Wand Nord", data.Project.Components(0).Text)
    End Sub

    <Fact>
    Public Sub NewAndClosingAskWhetherToSaveTheChangesFirst()
        If Not OwnProcess() Then Return
        Start()
        AddTwoComponents()
        Dim data As CRETData = CRETData.GetInstance
        Dim file As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Neu.cre")
        ' Cancel keeps the project, No drops it, Yes saves it (asking for a file) before New.
        Dim asked As List(Of String) = Answer(DialogResult.Cancel)
        _Main.NewToolStripMenuItem.PerformClick()
        Assert.Equal(1, asked.Count)
        Assert.Equal(2, data.Project.Components.Count)
        ' No drops the project without writing the file.
        Answer(DialogResult.No)
        _Main.NewToolStripMenuItem.PerformClick()
        Assert.Empty(data.Project.Components)
        Assert.False(IO.File.Exists(file))
        _Buttons(0).PerformClick()
        ' Yes answers the question and the save dialog gets the file name; the file is written
        ' before the project is emptied, and the title drops the name.
        Answer(DialogResult.Yes, file)
        _Main.NewToolStripMenuItem.PerformClick()
        Assert.True(IO.File.Exists(file))
        Assert.Empty(data.Project.Components)
        Assert.Equal(" HSDCRET Version 1.0", _Main.Text)

        ' Another component makes a change for the close question: Cancel leaves the window open,
        ' No closes and disposes it.
        _Buttons(0).PerformClick()
        Answer(DialogResult.Cancel)
        _Main.CloseToolStripMenuItem.PerformClick()
        Assert.False(_Main.IsDisposed)
        Answer(DialogResult.No)
        _Main.CloseToolStripMenuItem.PerformClick()
        Assert.True(_Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheToolsAndHelpMenusOpenTheirWindows()
        If Not OwnProcess() Then Return
        Setting.Load("", "Default")
        ' Only menus and the window itself are used, so the explorer lookup of Start is not
        ' needed.
        StartMain(_Main)
        ' Options: the calculate button goes and comes at once.
        Dim calculate As Button = Find(Of Button)(_Main, "btn_calculate")
        ' Options runs twice: each run sets or clears the calculate button box and confirms, and
        ' the button's visibility follows at once.
        For Each show As Boolean In {False, True}
            Answer(New Action(Of Form)(Sub(options)
                                           Find(Of CheckBox)(options, "ckbx_isCalcButton").Checked = show
                                           Find(Of Button)(options, "btn_OK").PerformClick()
                                       End Sub))
            _Main.OptionenToolStripMenuItem.PerformClick()
            Assert.Equal(show, calculate.Visible)
        Next

        Dim version As String = Nothing
        ' The answers go to the three windows in order: Cancel to the registration, OK to the info
        ' window, and the update window is read and closed; the list records their titles.
        Dim windows As List(Of String) = Answer(DialogResult.Cancel, DialogResult.OK, New Action(Of Form)(Sub(update)
                                                                                                             version = update.Controls.OfType(Of Label).Single.Text
                                                                                                             update.Close()
                                                                                                         End Sub))
        _Main.RegistrationToolStripMenuItem.PerformClick()
        _Main.InfoToolStripMenuItem.PerformClick()
        _Main.UpdateToolStripMenuItem.PerformClick()
        Assert.Equal({"Registrierung", "Info über CRET", "Programm-Update"}, windows)
        Assert.StartsWith("Installierte Version: 1.0.0.0", version)
        Assert.Contains("DALNONO", MessageOf(Sub() _Main.ContactsToolStripMenuItem.PerformClick()))

        ' The help file of the resources; this machine has no viewer for it, and no mail program or browser
        ' for the program's addresses: the mail error is shown, the browser's is not caught.
        Assert.Equal(Global.CRET.My.Resources.Resources.HelpFile, _Main.HelpProvider1.HelpNamespace)
        ' Without a help viewer these two clicks still have to complete without an exception.
        _Main.InhaltsverzeichnisToolStripMenuItem.PerformClick()
        _Main.IndexToolStripMenuItem.PerformClick()
        Assert.NotNull(MessageOf(Sub() _Main.MailToolStripMenuItem.PerformClick()))
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() _Main.WebToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Public Sub ThePrintEntriesFollowTheCalculationAndThePlusModeColoursTheToolBar()
        If Not OwnProcess() Then Return
        Setting.Load("", "Default")
        StartMain(_Main)
        ' The five print and result entries are disabled until a calculation has run.
        Dim entries As ToolStripItem() = {_Main.PrintToolStripButton, _Main.PreViewToolStripButton, _Main.PreViewToolStripMenuItem, _Main.ResultsToolStripMenuItem, _Main.ResultsToolStripMenuItem1}
        Assert.All(entries, Sub(entry) Assert.False(entry.Enabled))
        ' The position shown at start is the view controller's model; it gets a 30 kN/m line load
        ' over 1000 mm.
        Dim position As CRETPosition = CType(CType(ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IViewController)), HDFrame.Common.IViewController).Model, CRETPosition)
        Dim load As New LinearLoad
        load.LoadEnd(Measurement.Linear.mm) = 1000
        load.LoadAtStart(Measurement.Lineload.kN_m) = 30
        load.LoadAtEnd(Measurement.Lineload.kN_m) = 30
        position.Loads.LinearLoadList.Add(load)
        Find(Of Button)(_Main, "btn_calculate").PerformClick()
        ' After the calculation all five entries and the parts list are enabled; changing the end
        ' load to 40 disables the five again.
        Assert.All(entries, Sub(entry) Assert.True(entry.Enabled))
        Assert.True(_Main.PartlistToolStripMenuItem1.Enabled)
        load.LoadAtEnd(Measurement.Lineload.kN_m) = 40
        Assert.All(entries, Sub(entry) Assert.False(entry.Enabled))

        Dim plus As Interfaces.IHiddenplusService = CType(ApplicationServices.GetInstance.GetService(GetType(Interfaces.IHiddenplusService)), Interfaces.IHiddenplusService)
        Assert.False(_Main.tslbl_plus.Available)
        ' SetFreeOnOff toggles the plus mode: on, the plus label appears and the top tool bar
        ' panel turns IndianRed; off, both return to normal.
        plus.SetFreeOnOff()
        Assert.True(_Main.tslbl_plus.Available)
        Assert.Equal(Color.IndianRed, _Main.ToolStripContainer1.TopToolStripPanel.BackColor)
        plus.SetFreeOnOff()
        Assert.False(_Main.tslbl_plus.Available)
        Assert.Equal(SystemColors.Control, _Main.ToolStripContainer1.TopToolStripPanel.BackColor)
    End Sub

End Class
