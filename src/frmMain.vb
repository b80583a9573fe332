Imports HDFrame
Imports HDFrame.Common
Imports HDFrame.Data
Imports CRET.Common
Imports CRET.Project

''' <summary>
''' Main window of the application. As ILoadSave it is called back by HDFrame.LoadSave for file
''' loading, saving and change checks. As IView it gets model property changes once it is attached
''' to the view controller.
''' </summary>
Public Class frmMain
    Implements HDFrame.ILoadSave, HDFrame.Common.IView

    'Stores the main data of the application (project data).
    Private WithEvents AppData As CRETData = project.CRETData.GetInstance
    Private m_ProjectExplorer As New frmProjectExplorer
    Private m_MainInput As frmInputMain
    Private AppLoadSave As HDFrame.LoadSave

    ''' <summary>
    ''' Plug-ins in the order of the "PlugIns" config section. Menu items find their entry by this
    ''' index, so the list must keep its order once the menu is built.
    ''' </summary>
    Private PlugIns As List(Of PlugInProxy)

    Private TSW As CRETTraceSwitch

    Private ViewController As IViewController

    Private _Printing As Interfaces.IPrinting
    Private mDesignCode As IDesignCodeService

    Private _Calculation As Interfaces.ICalculation
    Public Event InitializationFinalised(ByVal sender As Object, ByVal e As EventArgs)
    Private _Plus As Interfaces.IHiddenplusService

#Region "Eventhandler"
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPlugIns()

        'Dock project explorer in to the first splitter area
        HelpFunction.DockWinInControl(m_ProjectExplorer, ProjectManagementPanel)
        'Set TreeView and Toolbar Imagelist
        m_ProjectExplorer.TreeViewImageList = ProjectTreeViewImageList
        m_ProjectExplorer.ToolBarImageList = ProjectToolBarImageList
        'Set status indicator in icons
        m_ProjectExplorer.ShowStatusInIcon = True
        'Display the data in projectexplorer
        m_ProjectExplorer.Display(AppData)

        ' This must be set before LoadSettings, which calls mDesignCode.SetCodeAsString. A missing
        ' service throws here and stops the form from loading.
        mDesignCode = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IDesignCodeService)), IDesignCodeService)

        If Not mDesignCode Is Nothing Then
            If Not mDesignCode.Code Is Nothing Then
                DesinCodeToolStripStatus.Text = mDesignCode.Code.ToString
            End If
        Else
            Throw New Exception("IDesignCodeService not found!")
        End If

        LoadSettings()

        'Loading and storing Files
        AppLoadSave = New HDFrame.LoadSave(Me, FileToolStripMenuItem, PrintToolStripMenuItem)
        AppLoadSave.Filter = "CRET (*.cre)|*.cre"

        'Restore previous window state
        Me.WindowState = HelpFunction.ParseEnum(Of FormWindowState)(Setting.GetValue("MainForm", "WindowState", FormWindowState.Normal.ToString))
        ' Minimized is never saved by SaveSettings. It is still mapped to Normal so a hand-edited
        ' setting cannot start the window minimized.
        If Me.WindowState = FormWindowState.Minimized Then

            Me.WindowState = FormWindowState.Normal
        End If
        ' Applied again after the window state is restored, because that state change resizes the
        ' container and can move the splitter.
        SplitContainer1.SplitterDistance = Setting.GetValue("MainForm", "Splitter_V", SplitContainer1.SplitterDistance)

        'Set window caption
        SetWindowText()

        'Start mdi client area
        ViewController = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
        ViewController.Attach(Me)

        TSW = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(ITraceSwitch)), CRETTraceSwitch)
        _Printing = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(Interfaces.IPrinting)), Interfaces.IPrinting)
        _Calculation = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(Interfaces.ICalculation)), Interfaces.ICalculation)
        ' These handlers switch the print, preview and part list entries on and off with the
        ' calculation state.
        AddHandler _Calculation.IsCalculated, AddressOf Calculation_IsCalculated
        AddHandler _Calculation.Cleared, AddressOf Calculation_OnCleared
        AddHandler _Calculation.selectedIndexChanged, AddressOf Calculation_selectedIndexChanged

        _Plus = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(Interfaces.IHiddenplusService)), Interfaces.IHiddenplusService)
        If Not _Plus Is Nothing Then
            AddHandler _Plus.PropertyChanged, AddressOf Plus_PropertyChanged
            SetPlusHighlighting()
        End If

        'Dock input form
        HelpFunction.DockWinInControl(m_MainInput, SplitContainer1.Panel2)
        m_MainInput.Show()

        System.Diagnostics.Trace.WriteLineIf(TSW.TraceInfo, "Programmstart")
        'Start MDI Client Area
        ViewController.Refresh()

        ' Raised only after services, handlers and docked forms are in place, so subscribers see a
        ' fully built form.
        OnInitializationFinalised()

        Me.HelpProvider1.HelpNamespace = My.Resources.HelpFile

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim iLst As Integer
        Dim iPlg As Integer

        ' Closing goes ahead only when SecurityQuestion returns True. On False nothing below runs
        ' and no settings are written.
        e.Cancel = Not AppLoadSave.SecurityQuestion
        If Not e.Cancel Then
            ViewController.Detach(Me)
            AppLoadSave.SaveSettings()

            SaveSettings()

            ' Listeners are flushed and disposed here, so trace output written after this point is
            ' not kept.
            For iLst = 0 To Trace.Listeners.Count - 1
                Trace.Listeners(iLst).Flush()
                Trace.Listeners(iLst).Dispose()
            Next

            'Free plugin refference
            If Not PlugIns Is Nothing Then
                For iPlg = 0 To PlugIns.Count - 1
                    PlugIns.Item(iPlg).PlugIn.DeActivate()
                Next
            End If

        End If

    End Sub
#End Region

#Region "View"
    Public Function DataChanged() As Boolean Implements ILoadSave.DataChanged
        Return AppData.Changed
    End Function

    ''' <summary>
    ''' Loads the file named in AppLoadSave, then refreshes the views and starts a new calculation.
    ''' </summary>
    Public Function LoadFile() As Boolean Implements ILoadSave.LoadFile
        'Cursor changed to hour glass until end of procedure
        Cursor = Cursors.WaitCursor

        Dim ViewController As IViewController = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
        ViewController.Enabled = False
        Dim SaveModel As IModel = ViewController.Model
        ' The model is detached while loading so the view does not react to a half-loaded project.
        ViewController.Model = Nothing
        AppData.Load(AppLoadSave.FileName)
        ' The old model is put back only if loading did not assign a new one.
        If ViewController.Model Is Nothing Then
            ViewController.Model = SaveModel
        End If
        ViewController.Enabled = True
        ViewController.Refresh()

        m_ProjectExplorer.Refresh()

        CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(CRET.Interfaces.ICalculation)), CRET.Interfaces.ICalculation).start()

        SetWindowText()
        'Cursor back to normal
        Cursor = Cursors.Default()
    End Function

    Public Function SaveFile() As Boolean Implements ILoadSave.SaveFile
        'Cursor changed to hour glass until end of procedure
        Cursor = Cursors.WaitCursor

        AppData.Save(AppLoadSave.FileName)
        SetWindowText()

        'Cursor back to normal
        Cursor = Cursors.Default()

    End Function

    ''' <summary>
    ''' The caption is the product name with a leading space. ", name" is added only when the path
    ''' is not empty and the file exists on disk, so a new or unsaved project shows just the product
    ''' name.
    ''' </summary>
    Private Sub SetWindowText()
        Me.Text = " " & CRETGlobal.ProductName()
        If AppLoadSave.FileName.Length > 0 Then
            Dim dat As New System.IO.FileInfo(AppLoadSave.FileName)
            If dat.Exists Then
                Me.Text = Me.Text & ", " & dat.Name
            End If
        End If
    End Sub

    Private Sub DesignCodeChanged()
        DesinCodeToolStripStatus.Text = mDesignCode.Code.ToString
    End Sub
#End Region

#Region "Plugins"
    Private Sub LoadPlugIns()
        ' Returns Nothing when the config has no "PlugIns" section; then no menu is added. An
        ' empty list adds no menu either.
        PlugIns = CType(System.Configuration.ConfigurationManager.GetSection("PlugIns"), List(Of PlugInProxy))

        If PlugIns Is Nothing Then
            Exit Sub
        End If

        If PlugIns.Count > 0 Then
            Dim PlugInMenu As New System.Windows.Forms.ToolStripMenuItem("PlugIns")
            Dim PlugInItem As System.Windows.Forms.ToolStripMenuItem
            Dim iPlugIn As Integer

            For iPlugIn = 0 To PlugIns.Count - 1
                PlugInItem = New System.Windows.Forms.ToolStripMenuItem(PlugIns.Item(iPlugIn).Name, Nothing, AddressOf PlugInMenu_Click)
                ' The index is stored as text and parsed back in PlugInMenu_Click.
                PlugInItem.Tag = iPlugIn.ToString
                PlugInItem.Image = PlugIns.Item(iPlugIn).Image
                PlugInMenu.DropDownItems.Add(PlugInItem)
            Next

            ' The plug-in menu goes right after the Tools menu. If Tools is not in the strip,
            ' IndexOf gives -1 and the menu goes first.
            MenuStrip1.Items.Insert(MenuStrip1.Items.IndexOf(ToolsToolStripMenuItem) + 1, PlugInMenu)
        End If

    End Sub

    Private Sub PlugInMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim PlugInItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim iPlugIn As Integer

        ' Only an item whose Tag parses as an integer activates a plug-in. Each plug-in gets the
        ' shared application services.
        If Integer.TryParse(PlugInItem.Tag.ToString, iPlugIn) Then
            PlugIns(iPlugIn).PlugIn.Activate(CRET.Project.ApplicationServices.GetInstance)
        End If
    End Sub
#End Region

#Region "Main menu"
    Protected Sub OnInitializationFinalised()
        RaiseEvent InitializationFinalised(Me, EventArgs.Empty)
    End Sub

    Private Sub LoadSettings()
        ' Stored values are strings, read as Integer like their defaults. Each default is the
        ' current designer value, so a first start keeps the layout.
        Me.Left = Setting.GetValue("MainForm", "Left", Me.Left)
        Me.Top = Setting.GetValue("MainForm", "Top", Me.Top)
        Me.Height = Setting.GetValue("MainForm", "Height", Me.Size.Height)
        Me.Width = Setting.GetValue("MainForm", "Width", Me.Size.Width)

        SplitContainer1.SplitterDistance = Setting.GetValue("MainForm", "Splitter_V", SplitContainer1.SplitterDistance)
        ' With no stored design code, an empty string is passed on.
        mDesignCode.SetCodeAsString(HDFrame.Setting.GetValue("MainForm", "DesignCode", String.Empty))
    End Sub

    Private Sub SaveSettings()
        ' Bounds are saved only in the Normal state, so a maximized size never replaces the
        ' restore bounds.
        If Me.WindowState = FormWindowState.Normal Then
            Setting.SetValue("MainForm", "Left", Me.Left.ToString)
            Setting.SetValue("MainForm", "Top", Me.Top.ToString)
            Setting.SetValue("MainForm", "Height", Me.Height.ToString)
            Setting.SetValue("MainForm", "Width", Me.Width.ToString)
        End If

        If Me.WindowState <> FormWindowState.Minimized Then
            Setting.SetValue("MainForm", "WindowState", Me.WindowState.ToString)
        End If

        Setting.SetValue("MainForm", "Splitter_V", SplitContainer1.SplitterDistance.ToString)
        ' The saved ContryID is read back through SetCodeAsString, so both must use the same text
        ' form.
        Setting.SetValue("MainForm", "DesignCode", mDesignCode.Code.ContryID)
        DesinCodeToolStripStatus.Text = mDesignCode.Code.ToString

        HDFrame.Setting.Save()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' The project is cleared only when SecurityQuestion returns True.
        If AppLoadSave.SecurityQuestion Then

            AppData.Clear()

            ' An empty file name makes SetWindowText show only the product name.
            AppLoadSave.FileName = ""
            SetWindowText()

        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        AppLoadSave.Load()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        AppLoadSave.Save()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        AppLoadSave.SaveAs()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

#Region "View Menu"
    Private Sub ProjectExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectExplorerToolStripMenuItem.Click
        ' The check mark follows the collapsed state of the explorer panel.
        SplitContainer1.Panel1Collapsed = Not SplitContainer1.Panel1Collapsed
        If SplitContainer1.Panel1Collapsed Then
            ProjectExplorerToolStripMenuItem.Checked = False
        Else
            ProjectExplorerToolStripMenuItem.Checked = True
        End If
    End Sub
#End Region

#Region "main toolbar"
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewToolStripMenuItem.PerformClick()
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        OpenToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem.PerformClick()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' The toolbar print button prints the Results report.
        ResultsToolStripMenuItem.PerformClick()
    End Sub
#End Region

    Public Sub New()

        Me.InitializeComponent()
        m_MainInput = New frmInputMain

    End Sub

#Region "plus stuff"
    Private Sub Plus_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        SetPlusHighlighting()
    End Sub

    Private Sub SetPlusHighlighting()
        tslbl_plus.Visible = _Plus.HiddenPlusOn
        If _Plus.HiddenPlusOn Then
            ToolStripContainer1.TopToolStripPanel.BackColor = Color.IndianRed
        Else
            ToolStripContainer1.TopToolStripPanel.BackColor = SystemColors.Control
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Results exist now, so print, preview and part list entries are enabled.
    ''' </summary>
    Private Sub Calculation_IsCalculated(ByVal sender As Object, ByVal e As EventArgs)
        PrintToolStripButton.Enabled = True
        PreViewToolStripButton.Enabled = True
        PartListToolStripButton.Enabled = True

        PreViewToolStripMenuItem.Enabled = True
        ResultsToolStripMenuItem.Enabled = True
        PartlistToolStripMenuItem1.Enabled = True
        ResultsToolStripMenuItem1.Enabled = True
    End Sub

    Private Sub Calculation_OnCleared(ByVal sender As Object, ByVal e As EventArgs)
        CalcOnCleared()
    End Sub

    ''' <summary>
    ''' Disables print and preview of results after the calculation is cleared.
    ''' </summary>
    Private Sub CalcOnCleared()
        PrintToolStripButton.Enabled = False
        PreViewToolStripButton.Enabled = False

        PreViewToolStripMenuItem.Enabled = False
        ResultsToolStripMenuItem.Enabled = False
        ResultsToolStripMenuItem1.Enabled = False
    End Sub

    Private Sub Calculation_selectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        PrintToolStripButton.Enabled = True
        PreViewToolStripButton.Enabled = True
        PartListToolStripButton.Enabled = True

        PreViewToolStripMenuItem.Enabled = True
        ResultsToolStripMenuItem.Enabled = True
    End Sub

    Private Sub ProjectManagementCloseLabel_CloseClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ProjectManagementCloseLabel.CloseClicked
        SplitContainer1.Panel1Collapsed = True
    End Sub

    ''' <summary>
    ''' Any model property change drops the results: print and preview stay disabled until the next
    ''' IsCalculated.
    ''' </summary>
    Public Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements HDFrame.Common.IView.ModelPropertyChanged
        Select Case e.PropertyName
            Case "GeneralStatements.DesignCode"
                DesignCodeChanged()
            Case "IModel"
                DesignCodeChanged()
        End Select

        Trace.WriteLineIf(TSW.TraceInfo, e.PropertyName, "ModelPropertyChanged")
        CalcOnCleared()
    End Sub

    Private Sub ResultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsToolStripMenuItem.Click
        If _Printing IsNot Nothing Then
            _Printing.Print("Results")
        End If
    End Sub
    Private Sub PartListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartListToolStripMenuItem.Click
        If _Printing IsNot Nothing Then
            _Printing.PreView("PartList")
        End If
    End Sub
    Private Sub PrintSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSettingsToolStripMenuItem.Click
        If _Printing IsNot Nothing Then
            _Printing.PageSettings()
        End If
    End Sub

    Private Sub PreViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreViewToolStripMenuItem.Click
        If _Printing IsNot Nothing Then
            _Printing.PreView("Results")
        End If
    End Sub

    Private Sub PreViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreViewToolStripButton.Click
        ' PerformClick does nothing while the menu item is disabled, so the button follows the
        ' menu state.
        PreViewToolStripMenuItem.PerformClick()
    End Sub

    Private Sub PartListToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartListToolStripButton.Click
        PartlistToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub OptionenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionenToolStripMenuItem.Click
        frmMainOptions.ShowDialog()
    End Sub

    Private Sub EditProjectdataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditProjectdataToolStripMenuItem.Click
        m_ProjectExplorer.SetSelectedNode_Project()
    End Sub

    Private Sub EditPositionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPositionToolStripMenuItem.Click
        m_ProjectExplorer.SetSelectedNode_Position()
    End Sub

    Private Sub ResultsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsToolStripMenuItem1.Click
        ' This Project menu entry shows the preview and does not print directly.
        PreViewToolStripMenuItem.PerformClick()
    End Sub

    Private Sub PartlistToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartlistToolStripMenuItem1.Click
        Dim _PartListMgr As CRET.Interfaces.IPartsListManager = CType(CRET.Project.ApplicationServices.GetInstance.GetService(GetType(CRET.Interfaces.IPartsListManager)), CRET.Interfaces.IPartsListManager)
        _PartListMgr.Show()

    End Sub

    Private Sub MenuStrip1_MenuActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStrip1.MenuActivate

    End Sub

    Private Sub AppData_AddNewElement(ByVal sender As System.Object, ByVal e As HDFrame.Data.AddNewStructureElementEventArgs) Handles AppData.AddNewElement

    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Resources.HelpFile, HelpNavigator.Index)
    End Sub

    Private Sub SuchenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Help.ShowHelp(Me, My.Resources.HelpFile, HelpNavigator.Find)

    End Sub

    Private Sub InhaltsverzeichnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InhaltsverzeichnisToolStripMenuItem.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Resources.HelpFile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub MailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailToolStripMenuItem.Click
        Try
            ' The product name is the mail subject. If no mail program can take the mailto link,
            ' the error is shown instead of thrown.
            Process.Start(String.Format("mailto:{0}?subject={1}", CRETGlobal.EMailAdress, System.Windows.Forms.Application.ProductName))

        Catch ex As Exception
            MessageBox.Show(ex.Message, "VELROLIX CRET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub WebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebToolStripMenuItem.Click
        Process.Start(CRETGlobal.InternetAdress)
    End Sub

    Private Sub KontaktToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim newfrmContact As New frmContact
        newfrmContact.ShowDialog()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        Dim frm As frmAbout = New frmAbout
        frm.ShowDialog()
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Resources.HelpFile, HelpNavigator.TableOfContents)

    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        Dim newFrmRegistration As New frmRegistration
        newFrmRegistration.ShowDialog()

    End Sub

    Private Sub ContactsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactsToolStripMenuItem.Click
        HDFrame.Contact.DalnonoContact.Show()

    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click

        ' The running entry assembly version is handed to the update dialog.
        Dim curVersion As System.Version = System.Reflection.Assembly.GetEntryAssembly().GetName().Version
        Dim f As New HDFrame.Update.WpfDialog.UpdateWindow
        f.ShowDialog(curVersion)

    End Sub

End Class
