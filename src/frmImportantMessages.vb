' Shows two message lists, one for input checks from the guard service and one for calculation
' outcomes, and keeps each tab's icon in line with that state. The constructor gets the guard,
' calculation and view-controller services from ApplicationServices and subscribes to their
' events. Each event rebuilds the matching list from scratch. The Load handler adds the columns
' before the first refresh, because both refresh methods write Columns(0).Text. A workplace change
' brings the matching tab to the front.
Imports CRET.Interfaces
Imports System.Windows.Forms
Imports CRET.Guards
Imports CRET.Project
Imports HDFrame

Public Class frmImportantMessages
    Private _CretGuard As CRET.Interfaces.IGuardService
    Private _CalcInfo As CRET.Interfaces.ICalculation
    ''' <summary>
    ''' Stays Nothing when no IViewController service is returned, and the workplace handler is then
    ''' never attached.
    ''' </summary>
    Private _WorkPlaceManager As HDFrame.Common.IWorkPlace = Nothing

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CretGuard = CType(ApplicationServices.GetInstance.GetService(GetType(Interfaces.IGuardService)), Interfaces.IGuardService)
        AddHandler _CretGuard.GuardInfo, AddressOf CretGuard_GuardInfo

        _CalcInfo = CType(ApplicationServices.GetInstance.GetService(GetType(Interfaces.ICalculation)), Interfaces.ICalculation)
        AddHandler _CalcInfo.IsCalculated, AddressOf CalcInfo_IsCalculated
        ' selectedIndexChanged shares the IsCalculated handler, so either event simply rebuilds
        ' the calculation list.
        AddHandler _CalcInfo.selectedIndexChanged, AddressOf CalcInfo_IsCalculated
        ' Cleared has two handlers: this one rebuilds the input list, and the next rebuilds the
        ' calculation list and removes its tab icon.
        AddHandler _CalcInfo.Cleared, AddressOf CretGuard_GuardInfo
        AddHandler _CalcInfo.Cleared, AddressOf CalcInfo_Cleared

        _WorkPlaceManager = CType(ApplicationServices.GetInstance.GetService(GetType(HDFrame.Common.IViewController)), HDFrame.Common.IViewController)

        If _WorkPlaceManager IsNot Nothing Then
            AddHandler _WorkPlaceManager.WorkPlaceChanged, AddressOf WorkPlace_WorkPlaceChanged
        End If

    End Sub

    Private Sub frmImportantMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wide first column holds the message text and the narrow second one an ID. The
        ' columns must exist before RefreshInputListView sets Columns(0).Text.
        ListView1.Columns.Add("", 1000, HorizontalAlignment.Left)
        ListView1.Columns.Add("ID", 50, HorizontalAlignment.Center)
        RefreshInputListView()

        CalculationListView.Columns.Add("", 1000, HorizontalAlignment.Left)
        CalculationListView.Columns.Add("ID", 50, HorizontalAlignment.Center)
        RefreshCalculationListView()

        ' Overrides the icon the refresh just set, so the calculation tab starts with no icon.
        tp_Calculation.ImageIndex = -1
    End Sub

    Private Sub CretGuard_GuardInfo(ByVal sender As Object, ByVal e As EventArgs)
        RefreshInputListView()
    End Sub

    Private Sub RefreshInputListView()
        With ListView1
            Dim Item As ListViewItem
            .Items.Clear()

            ' With an empty guard list, a single success row with ID "1" is shown and the tab icon
            ' is 0. Otherwise the header changes, the tab icon becomes 1, and the loop adds one
            ' row per guard entry.
            If _CretGuard.GuardInfoList.Count = 0 Then
                ListView1.Columns(0).Text = My.Resources.splashscreen.ImportantMessages
                Item = New ListViewItem(My.Resources.splashscreen.InputsAreUseableForCalculation, 0)
                Item.SubItems.Add("1")
                .Items.Add(Item)
                tp_Input.ImageIndex = 0
            Else
                ListView1.Columns(0).Text = My.Resources.splashscreen.ErrorsNotesAndInformations
                tp_Input.ImageIndex = 1
            End If


            Dim imageIndex As Integer

            ' Picks the image per status: Information gives 1, Warning gives 2, any other status
            ' gives 3. For example, a list holding one warning yields a single row with image 2.
            For Index As Integer = 0 To _CretGuard.GuardInfoList.Count - 1
                If (_CretGuard.GuardInfoList(Index).Status = CretGuardInfo.statustype.Information) Then
                    imageIndex = 1
                ElseIf (_CretGuard.GuardInfoList(Index).Status = CretGuardInfo.statustype.Warning) Then
                    imageIndex = 2
                Else
                    imageIndex = 3
                End If
                Item = New ListViewItem(_CretGuard.GuardInfoList(Index).Message, imageIndex)
                .Items.Add(Item)
            Next Index


        End With
    End Sub


    ''' <summary>
    ''' The refresh always sets icon 0 or 1, so the icon is reset to -1 afterwards to show a cleared
    ''' state.
    ''' </summary>
    Private Sub CalcInfo_Cleared(ByVal sender As Object, ByVal e As EventArgs)
        RefreshCalculationListView()
        tp_Calculation.ImageIndex = -1
    End Sub


    Private Sub CalcInfo_IsCalculated(ByVal sender As Object, ByVal e As EventArgs)
        RefreshCalculationListView()
    End Sub

    Private Sub RefreshCalculationListView()
        With CalculationListView


            Dim Item As ListViewItem
            .Items.Clear()
            ' With an OK status, every error, warning and information row uses image 2, and the
            ' success row appears only when IsSuccessful is True. With any other status, only
            ' errors are listed, with image 1, and the header text is left as it was.
            If _CalcInfo.status.IsOK = True Then
                .Columns(0).Text = My.Resources.splashscreen.ImportantMessages
                If _CalcInfo.IsSuccessful = True Then
                    Item = New ListViewItem(My.Resources.splashscreen.TheCalculationWasCarriedOutSuccessfully, 0)
                    Item.SubItems.Add("1")
                    .Items.Add(Item)
                End If
                tp_Calculation.ImageIndex = 0
                For Index As Integer = 0 To _CalcInfo.status.ErrorList.Count - 1
                    Item = New ListViewItem(_CalcInfo.status.ErrorList(Index).Message, 2)
                    .Items.Add(Item)
                Next Index
                For Index As Integer = 0 To _CalcInfo.status.WarningsList.Count - 1
                    Item = New ListViewItem(_CalcInfo.status.WarningsList(Index).Message, 2)
                    .Items.Add(Item)
                Next Index
                For Index As Integer = 0 To _CalcInfo.status.InformationList.Count - 1
                    Item = New ListViewItem(_CalcInfo.status.InformationList(Index).Message, 2)
                    .Items.Add(Item)
                Next Index
                ' Replaces the icon 0 set above, so an OK status with an unsuccessful run still
                ' shows icon 1.
                If _CalcInfo.IsSuccessful = False Then

                    tp_Calculation.ImageIndex = 1
                End If
            Else
                tp_Calculation.ImageIndex = 1
                For Index As Integer = 0 To _CalcInfo.status.ErrorList.Count - 1
                    Item = New ListViewItem(_CalcInfo.status.ErrorList(Index).Message, 1)
                    .Items.Add(Item)
                Next Index
            End If

        End With
    End Sub
    Private Sub WorkPlace_WorkPlaceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Matches the workplace name as a plain string, and any name not listed leaves the
        ' selected tab unchanged.
        Select Case _WorkPlaceManager.WorkPlace
            Case "Results"
                tc_importantMessages.SelectedIndex = tc_importantMessages.TabPages.IndexOf(tp_Calculation)
            Case "Geometry", "Loads", "Armouring", "General"
                tc_importantMessages.SelectedIndex = tc_importantMessages.TabPages.IndexOf(tp_Input)
        End Select
    End Sub

End Class
