Imports HDFrame.Data

Namespace Common

    ''' <summary>
    ''' The project explorer: a tree of the project, its components and their positions, and a tool bar that
    ''' adds a component or a position. Selecting a node selects its element in the data container, which
    ''' shows the matching input form. The tree follows the data: it is built again when an element is added
    ''' or the project is replaced, and its texts, icons and selection are brought up to date when idle.
    ''' </summary>
    Public Class frmProjectExplorer
        Inherits Form

#Region "Fields"
        ''' <summary>Image indices in the tree's image list (the status icons follow PositionStatus).</summary>
        Private Const ComponentImage As Integer = 3
        Private Const PositionImage As Integer = 5

        Private WithEvents _Tree As New TreeView
        Private _ToolBar As New ToolStrip
        Private WithEvents _AddComponentButton As New ToolStripButton("Bauteil")
        Private WithEvents _AddPositionButton As New ToolStripButton("Position")
        Private WithEvents _Data As StructureData
        Private _ShownProject As StructureProject
        Private _ShowStatusInIcon As Boolean
        Private _Building As Boolean
        ''' <summary>The position selected last, for SetSelectedNode_Position.</summary>
        Private _LastPosition As StructureElement
#End Region

#Region "Constructor"
        Public Sub New()
            Text = "Projekt-Explorer"
            _Tree.Dock = DockStyle.Fill
            _Tree.HideSelection = False
            _AddComponentButton.ImageIndex = 0
            _AddComponentButton.ToolTipText = "Neues Bauteil"
            _AddPositionButton.ImageIndex = 1
            _AddPositionButton.ToolTipText = "Neue Position im gewählten Bauteil"
            _AddPositionButton.Enabled = False
            _ToolBar.Items.AddRange(New ToolStripItem() {_AddComponentButton, _AddPositionButton})
            ' The tool bar is added last, so it is docked first and the tree fills the rest.
            Controls.Add(_Tree)
            Controls.Add(_ToolBar)
            AddHandler Application.Idle, AddressOf Application_Idle
        End Sub
#End Region

#Region "Properties"
        ''' <summary>The tree's icons: 0-2 position status, 3/4 component, 5/6 position (not selected/selected).</summary>
        Public Property TreeViewImageList() As ImageList
            Get
                Return _Tree.ImageList
            End Get
            Set(ByVal value As ImageList)
                _Tree.ImageList = value
            End Set
        End Property

        ''' <summary>The tool bar's icons: 0 new component, 1 new position.</summary>
        Public Property ToolBarImageList() As ImageList
            Get
                Return _ToolBar.ImageList
            End Get
            Set(ByVal value As ImageList)
                _ToolBar.ImageList = value
            End Set
        End Property

        ''' <summary>True: a position's icon shows its status (not calculated, OK, not designed).</summary>
        Public Property ShowStatusInIcon() As Boolean
            Get
                Return _ShowStatusInIcon
            End Get
            Set(ByVal value As Boolean)
                _ShowStatusInIcon = value
            End Set
        End Property
#End Region

#Region "Public"
        ''' <summary>Shows the explorer with the project of the given data container and selects through it.</summary>
        Public Sub Display(ByVal data As StructureData)
            _Data = data
            Refresh()
            ' Showing focuses the tree, which selects its first node; that is not a selection of the data.
            _Building = True
            Show()
            _Tree.SelectedNode = NodeOf(_Data.SelectedElement)
            _Building = False
        End Sub

        ''' <summary>Builds the tree again from the data, then repaints.</summary>
        Public Overrides Sub Refresh()
            If _Data IsNot Nothing Then BuildTree()
            MyBase.Refresh()
        End Sub

        ''' <summary>Selects the project node.</summary>
        Public Sub SetSelectedNode_Project()
            _Tree.SelectedNode = _Tree.Nodes(0)
        End Sub

        ''' <summary>Selects the position selected last, or else the first position of the tree.</summary>
        Public Sub SetSelectedNode_Position()
            Dim node As TreeNode = NodeOf(_LastPosition)
            If node Is Nothing Then
                For Each componentNode As TreeNode In _Tree.Nodes(0).Nodes
                    If componentNode.Nodes.Count > 0 Then
                        node = componentNode.Nodes(0)
                        Exit For
                    End If
                Next
            End If
            If node IsNot Nothing Then _Tree.SelectedNode = node
        End Sub
#End Region

#Region "Eventhandler"
        Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles _Tree.AfterSelect
            If _Building OrElse e.Node Is Nothing Then Return
            Dim element As StructureElement = ElementOf(e.Node)
            If e.Node.Level = 2 Then _LastPosition = element
            If element IsNot _Data.SelectedElement Then _Data.SelectedElement = element
            _AddPositionButton.Enabled = e.Node.Level > 0
        End Sub

        Private Sub AddComponentButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _AddComponentButton.Click
            Dim component As New StructureComponent
            component.Text = "Bauteil " & (_Data.Project.Components.Count + 1).ToString
            _Data.AddElement(component)
        End Sub

        ''' <summary>Adds a copy of the specification for new positions to the selected component.</summary>
        Private Sub AddPositionButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _AddPositionButton.Click
            _Data.AddElement(StructureComponent.SpecificationForNewPosition.Clone)
        End Sub

        ''' <summary>Shows the added element and selects it.</summary>
        Private Sub Data_AddNewElement(ByVal sender As Object, ByVal e As AddNewStructureElementEventArgs) Handles _Data.AddNewElement
            BuildTree()
            _Tree.SelectedNode = NodeOf(e.Element)
        End Sub

        Private Sub Application_Idle(ByVal sender As Object, ByVal e As EventArgs)
            If _Data Is Nothing Then Return
            If _Data.Project IsNot _ShownProject Then
                BuildTree()
            Else
                UpdateNodes()
            End If
        End Sub
#End Region

#Region "Private"
        ''' <summary>One node for the project, each component and each position.</summary>
        Private Sub BuildTree()
            _Building = True
            _ShownProject = _Data.Project
            _Tree.BeginUpdate()
            _Tree.Nodes.Clear()
            Dim projectNode As TreeNode = _Tree.Nodes.Add("")
            For Each component As StructureComponent In _ShownProject.Components
                Dim componentNode As TreeNode = projectNode.Nodes.Add("")
                For i As Integer = 1 To component.Positions.Count
                    componentNode.Nodes.Add("")
                Next
            Next
            _Tree.ExpandAll()
            _Tree.EndUpdate()
            _Building = False
            UpdateNodes()
        End Sub

        ''' <summary>Brings the nodes' texts and icons and the selected node in line with the data.</summary>
        Private Sub UpdateNodes()
            Dim projectNode As TreeNode = _Tree.Nodes(0)
            SetNode(projectNode, "Projekt", ComponentImage)
            For Each componentNode As TreeNode In projectNode.Nodes
                SetNode(componentNode, "Bauteil", ComponentImage)
                For Each positionNode As TreeNode In componentNode.Nodes
                    Dim position As StructurePosition = DirectCast(ElementOf(positionNode), StructurePosition)
                    SetNode(positionNode, "Position", If(_ShowStatusInIcon, CInt(position.Status), PositionImage))
                Next
            Next
            Dim selected As TreeNode = NodeOf(_Data.SelectedElement)
            If selected IsNot Nothing AndAlso selected IsNot _Tree.SelectedNode Then _Tree.SelectedNode = selected
        End Sub

        ''' <summary>
        ''' Sets the node's text (the element's text, or the given one when that is empty) and its icon; a
        ''' component or position icon shows its "active" image (the next index) while selected.
        ''' </summary>
        Private Sub SetNode(ByVal node As TreeNode, ByVal emptyText As String, ByVal image As Integer)
            Dim text As String = ElementOf(node).Text
            If text.Length = 0 Then text = emptyText
            If node.Text <> text Then node.Text = text
            Dim selectedImage As Integer = If(image >= ComponentImage, image + 1, image)
            If node.ImageIndex <> image Then node.ImageIndex = image
            If node.SelectedImageIndex <> selectedImage Then node.SelectedImageIndex = selectedImage
        End Sub

        ''' <summary>
        ''' The element of a node, found by the node's place, so that a position replaced in its component is
        ''' found too.
        ''' </summary>
        Private Function ElementOf(ByVal node As TreeNode) As StructureElement
            Select Case node.Level
                Case 0
                    Return _ShownProject
                Case 1
                    Return _ShownProject.Components(node.Index)
                Case Else
                    Return _ShownProject.Components(node.Parent.Index).Positions(node.Index)
            End Select
        End Function

        ''' <summary>The node of the given element, or Nothing.</summary>
        Private Function NodeOf(ByVal element As StructureElement) As TreeNode
            Dim projectNode As TreeNode = _Tree.Nodes(0)
            If element Is _ShownProject Then Return projectNode
            For Each componentNode As TreeNode In projectNode.Nodes
                If ElementOf(componentNode) Is element Then Return componentNode
                For Each positionNode As TreeNode In componentNode.Nodes
                    If ElementOf(positionNode) Is element Then Return positionNode
                Next
            Next
            Return Nothing
        End Function
#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler Application.Idle, AddressOf Application_Idle
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
