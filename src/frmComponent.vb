' Mirrors the selected structure component from the shared CRETData instance into two text boxes,
' and writes the boxes back into it. DataSelectedElementChanging saves the edited caption and
' description into the element that is still selected. DataSelectedElementChanged then loads the
' newly selected one. Both cast SelectedElement, so the selection must be a StructureComponent.
Imports CRET.Project
Imports HDFrame.Data
Imports HDFrame

Public Class frmComponent

    Implements HDFrame.Data.IDataSelectedElementHandling
    Private WithEvents AppData As CRETData = CRETData.GetInstance

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged
        Dim StructureComponent As StructureComponent = CType(AppData.SelectedElement, StructureComponent)

        txtCaption.Text = StructureComponent.Text
        txtDescription.Text = StructureComponent.Comment
    End Sub

    Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging
        Dim StructureComponent As StructureComponent = CType(AppData.SelectedElement, StructureComponent)

        StructureComponent.Text = txtCaption.Text
        StructureComponent.Comment = txtDescription.Text
    End Sub
End Class
