Imports HDFrame.Graphic.Gui
Imports HDFrame.Data
Imports HDFrame.HelpFunction
Imports CRET.Graphic
Imports CRET.Project
''' <summary>
''' This is the main window's work area. The project, component and input forms share the left
''' InputPanel, and the graphics form fills GraphicPanel.
''' </summary>
Public Class frmInputMain

#Region "##################################### Referenzen zu Daten ######################################"

    ''' <summary>Referenz auf alle Daten der Berechnungsobjekte</summary>
    Private WithEvents AppData As CRETData

    'Referenz auf Fenster vom Typ <see cref="T:frmProject"/>
    Private m_Project As frmProject

    'Referenz auf Fenster vom Typ <see cref="T:frmComponent"/>
    Private m_Component As frmComponent

    'Referenz auf Fenster vom Typ <see cref="T:frmInput"/>
    Private m_Input As frmInput

#End Region


    Private Sub frmInputMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'docking m_Project
        m_Project = New frmProject
        ' All three input forms are docked into the same panel, and only frmInput is shown at
        ' start.
        DockWinInControl(m_Project, InputPanel)
        m_Project.Hide()

        'docking m_Component
        m_Component = New frmComponent
        DockWinInControl(m_Component, InputPanel)
        m_Component.Hide()

        'docking m_Input
        m_Input = New frmInput
        DockWinInControl(m_Input, InputPanel)
        m_Input.Show()

        'Docking frmRightArea
        Dim rightArea As New frmRightArea
        DockWinInControl(rightArea, GraphicPanel)
        rightArea.Show()
    End Sub

    ''' <summary>Neuen Typ '<see cref="T:HDFrame.Data.StructureElement"/>' gewählt</summary>
    ''' <param name="sender">Das auslösende Objekt</param>
    ''' <param name="e">Die  '<see cref="T:System.EventArgs"/>'</param>
    Private Sub AppData_SelectedElementTypeChanged(ByVal sender As Object,
                                                   ByVal e As EventArgs) Handles AppData.SelectedElementTypeChanged

        'Je nach gewähltem Dateninhalt
        If TypeOf AppData.SelectedElement Is StructureProject Then
            ' Projects and components get their own forms. Every other selection falls back to the
            ' input form.
            AppData.ActivateForm(m_Project)
        ElseIf TypeOf AppData.SelectedElement Is StructureComponent Then
            AppData.ActivateForm(m_Component)
        Else
            AppData.ActivateForm(m_Input)
        End If
    End Sub


#Region "########################### Öffentlicher Code ######################################"

    ''' <summary>Konstruktor der Klasse '<see cref="T:CRET.frmInputMain"/>' </summary>
    Public Sub New()
        'Referenz auf die Daten der Berechnungsobjekte
        AppData = CRETData.GetInstance

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

End Class
