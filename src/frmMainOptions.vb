' Dialog that edits the ShowCalcButton option: Load copies the stored value into the checkbox, OK
' writes it back, and both OK and Cancel only hide the form.
Imports CRET.Interfaces
Imports CRET.Project
Public Class frmMainOptions
    Private sMainoptions As MainOptions
    Private Sub frmMainOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The service is looked up by the IMainOptions type and held as MainOptions, so SetOptions
        ' writes into the object the service returned.
        sMainoptions = ApplicationServices.GetInstance.GetService(GetType(IMainOptions))
        ckbx_isCalcButton.Checked = sMainoptions.ShowCalcButton
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Hiding ends ShowDialog without saving; the next ShowDialog runs Load again, which reads
        ' the stored option.
        Me.Hide()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        SetOptions()
        Me.Hide()
    End Sub

    Private Sub SetOptions()
        sMainoptions.ShowCalcButton = ckbx_isCalcButton.Checked
    End Sub
End Class
