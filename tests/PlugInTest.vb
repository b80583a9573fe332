Imports HDFrame.Common

''' <summary>A plug-in with a menu name and an icon resource (TestPlugIn.ico); tests/App.config registers it.</summary>
<PlugInName("Prüf-Plug-in")>
Public Class TestPlugIn
    Implements IPlugIn

    ''' <summary>
    ''' These shared fields let tests see what the handler and the main window did with instances
    ''' they created themselves: how many were constructed, which services Activate received and
    ''' whether DeActivate ran.
    ''' </summary>
    Public Shared Created As Integer
    Public Shared ActivatedWith As IServiceProvider
    Public Shared Deactivated As Boolean

    Public Sub New()
        Created += 1
    End Sub

    Public Sub Activate(ByVal services As IServiceProvider) Implements IPlugIn.Activate
        ActivatedWith = services
    End Sub

    Public Sub DeActivate() Implements IPlugIn.DeActivate
        Deactivated = True
    End Sub
End Class

''' <summary>A plug-in without name attribute and icon.</summary>
Public Class PlainPlugIn
    Implements IPlugIn

    ''' <summary>
    ''' The handler names this plug-in by its type name, PlainPlugIn, and gives it no image, as the
    ''' first test asserts.
    ''' </summary>
    Public Sub Activate(ByVal services As IServiceProvider) Implements IPlugIn.Activate
    End Sub

    Public Sub DeActivate() Implements IPlugIn.DeActivate
    End Sub
End Class

''' <summary>
''' Plug-ins named in the "PlugIns" config section: the handler's proxies and the main window's PlugIns menu.
''' </summary>
Public Class PlugInTest

    <Fact>
    Public Sub TheSectionGivesOneProxyPerPlugInFoundBesideTheProgram()
        Dim section As New Xml.XmlDocument
        section.LoadXml("<PlugIns>" &
                        "<PlugIn type=""PlainPlugIn"" assembly=""CRET.Tests.exe""/>" &
                        "<PlugIn type=""TestPlugIn"" assembly=""Missing.dll"" AutoInstance=""true""/>" &
                        "<PlugIn type=""TestPlugIn"" assembly=""CRET.Tests.exe"" AutoInstance=""true""/>" &
                        "</PlugIns>")
        ' The counter is shared across tests, so the checks work on the difference from this
        ' starting value.
        Dim created As Integer = TestPlugIn.Created
        ' Create gets no parent or context here, only the section element, and its result is cast
        ' to the proxy list.
        Dim proxies = DirectCast(New CRET.PlugInConfigHandler().Create(Nothing, Nothing, section.DocumentElement), List(Of CRET.PlugInProxy))

        ' The entry naming Missing.dll yields no proxy. So Ids 1 and 2 count the proxies made, not
        ' the entries: the third entry gets Id 2.
        Assert.Equal({"PlainPlugIn", "Prüf-Plug-in"}, proxies.Select(Function(p) p.Name))
        Assert.Equal({"1", "2"}, proxies.Select(Function(p) p.Id))
        Assert.Null(proxies(0).Image)
        ' The icon resource becomes a 16 by 16 image, while PlainPlugIn, which has none, gets
        ' Nothing.
        Assert.Equal(New Size(16, 16), proxies(1).Image.Size)
        ' AutoInstance constructs the plug-in once during Create. Reading PlugIn afterwards
        ' returns that instance without constructing another.
        Assert.Equal(created + 1, TestPlugIn.Created)
        Assert.IsType(Of TestPlugIn)(proxies(1).PlugIn)
        Assert.Equal(created + 1, TestPlugIn.Created)
    End Sub

    <Fact>
    Public Sub ThePlugInsMenuActivatesItsEntryWithTheServicesAndClosingDeactivates()
        ' Runs only when OwnProcess allows it, since the test starts the main window and expects
        ' the shared counter still at 0.
        If Not OwnProcess() Then Return
        Dim main As CRET.frmMain = Nothing
        HDFrame.Setting.Load("", "Default")
        StartMain(main)
        Dim menus As ToolStripItemCollection = main.MenuStrip1.Items
        ' The PlugIns menu is expected directly after the Tools menu, and building it creates no
        ' plug-in instance yet.
        Dim plugIns As ToolStripMenuItem = DirectCast(menus(menus.IndexOf(main.ToolsToolStripMenuItem) + 1), ToolStripMenuItem)
        Assert.Equal("PlugIns", plugIns.Text)
        Assert.Equal(0, TestPlugIn.Created)

        ' Clicking the entry activates the plug-in with the application's service provider
        ' instance.
        plugIns.DropDownItems.Cast(Of ToolStripItem).Single(Function(item) item.Text = "Prüf-Plug-in").PerformClick()
        Assert.Same(CRET.Project.ApplicationServices.GetInstance, TestPlugIn.ActivatedWith)
        Assert.False(TestPlugIn.Deactivated)
        ' No is given as the answer before closing, and closing the main window deactivates the
        ' plug-in.
        Answer(DialogResult.No)
        main.Close()
        Assert.True(TestPlugIn.Deactivated)
    End Sub

End Class
