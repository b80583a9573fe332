' Mirrors the current project's header data between the form's text boxes and the Project of the
' shared CRETData instance. Before the selected data element changes, the text box contents are
' written into BP, Adr and PrNr. After it has changed, the boxes are refilled from the project
' that is now current. Edits typed into the boxes are kept only if the changing handler runs
' before the switch.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports HDFrame.Data
Imports HDFrame.Measurement
Imports CRET.Project

Public Class frmProject
    Implements IDataSelectedElementHandling

#Region " Windows Form Designer generated code "

    Private Sub lblDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDesigner.Click

    End Sub

    Private Sub lblPrjectNr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrjectNr.Click

    End Sub
#End Region


    ''' <summary>
    ''' Taken from CRETData.GetInstance once, when the form is created.
    ''' </summary>
    Private WithEvents AppData As CRETData = CRETData.GetInstance

#Region " Interface IDataDependentSetup "

    Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged

        With AppData.Project
            Project_3.Text = .BP(2)
            Project_2.Text = .BP(1)
            Project_1.Text = .BP(0)
            Designer_1.Text = .Adr(0)
            Designer_2.Text = .Adr(1)
            Project_Num.Text = .PrNr
        End With

    End Sub

    Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging

        With AppData.Project
            .BP(2) = Project_3.Text
            .BP(1) = Project_2.Text
            .BP(0) = Project_1.Text
            .Adr(0) = Designer_1.Text
            .Adr(1) = Designer_2.Text
            .PrNr = Project_Num.Text
        End With

    End Sub

#End Region

End Class
