Imports HDFrame.Common
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Project

''' <summary>
''' The position input as frmMain builds it: frmInputMain docked into a shown window. Its forms attach
''' themselves to the shared services, so one window serves every test of the collection; each test opens
''' the position it needs.
''' </summary>
Public Class InputWindow
    Implements IDisposable

    Public Shared ReadOnly Data As CRETData = CRETData.GetInstance
    Public Shared ReadOnly Vc As IViewController = CType(ApplicationServices.GetInstance.GetService(GetType(IViewController)), IViewController)
    Public ReadOnly Host As New Form With {.ClientSize = New Size(1100, 800)}
    Public ReadOnly Input As frmInput

    Public Sub New()
        Dim main As New frmInputMain
        HDFrame.HelpFunction.DockWinInControl(main, Host)
        main.Show()
        Display(Host)
        Vc.Refresh()
        Input = Find(Of frmInput)(Host, "frmInput")
    End Sub

    ''' <summary>
    ''' Starts a project with one component holding a copy of the position and selects that copy, as the
    ''' project explorer does; returns the working copy the forms edit.
    ''' </summary>
    Public Function Open(ByVal pos As CRETPosition) As CRETPosition
        Data.Clear()
        Dim comp As New StructureComponent With {.Text = "Decke"}
        Data.AddElement(comp)
        Data.SelectedElement = comp
        Data.AddElement(pos)
        Data.SelectedElement = comp.Positions(0)
        Return CType(Vc.Model, CRETPosition)
    End Function

    ''' <summary>A position with a line load of q kN/m over the whole joint.</summary>
    Public Shared Function Loaded(ByVal q As Double) As CRETPosition
        Dim pos As New CRETPosition With {.Text = "1"}
        Dim load As New LinearLoad
        load.LoadEnd(Linear.mm) = 1000
        load.LoadAtStart(Lineload.kN_m) = q
        load.LoadAtEnd(Lineload.kN_m) = q
        pos.Loads.LinearLoadList.Add(load)
        Return pos
    End Function

    ''' <summary>Types the text into the box and leaves it (its tab must be the selected one).</summary>
    Public Sub Enter(ByVal box As TextBox, ByVal text As String)
        Assert.True(box.Focus())
        box.Text = text
        Input.SelectNextControl(box, True, True, True, True)
    End Sub

    ''' <summary>The control of the given name anywhere in the window (the options panel's too).</summary>
    Public Function Ctl(Of T As Control)(ByVal name As String) As T
        Return Find(Of T)(Host, name)
    End Function

    ''' <summary>Edits a grid cell as the user does: begin, type, end.</summary>
    Public Shared Sub EditCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Leaves a position without loads and takes the window off the shared data: no form of it edits the
    ''' project or answers a change of the position any more (frmInputMain's WithEvents field let go).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Open(New CRETPosition)
        Dim main As frmInputMain = Find(Of frmInputMain)(Host, "frmInputMain")
        GetType(frmInputMain).GetProperty("AppData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(main, Nothing)
        Data.ActivateForm(Nothing)
        Vc.Detach(Input)
        Host.Hide()
    End Sub

End Class

<CollectionDefinition("Eingabefenster")>
Public Class InputWindowCollection
    Implements ICollectionFixture(Of InputWindow)
End Class
