' On load, fills the split container: the adapter's graphic window goes into the first panel and a
' messages form into the second.
Imports CRET.Interfaces

Public Class frmRightArea

    Private Sub frmRightArea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim graphicInterface As ICRETGraphicBindingAdapter = CRET.Graphic.Adapter.GraphicAdapter.GetInstance
        HDFrame.HelpFunction.DockWinInControl(graphicInterface.GraphicWindow, SplitContainer1.Panel1)
        graphicInterface.GraphicWindow.Show()
        ' A new messages form is created on each load, while the graphic window comes from
        ' GetInstance.
        Dim infoTips As New frmImportantMessages
        HDFrame.HelpFunction.DockWinInControl(infoTips, SplitContainer1.Panel2)
        infoTips.Show()
    End Sub

End Class
