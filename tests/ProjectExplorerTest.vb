Imports CRET.Common
Imports HDFrame.Data

Public Class ProjectExplorerTest

    ''' <summary>
    ''' A minimal concrete position whose Clone is a shallow MemberwiseClone copy.
    ''' </summary>
    Private Class TestPosition
        Inherits StructurePosition

        Public Overrides Function Clone() As StructurePosition
            Return DirectCast(MemberwiseClone(), StructurePosition)
        End Function
    End Class

    <Fact>
    Public Sub TheTreeShowsTheProjectItsToolBarAddsAndItsNodesSelect()
        Dim data As New StructureData
        Dim component As New StructureComponent With {.Text = "Wand"}
        data.Project.Components.Add(component)
        component.Positions.Add(New TestPosition With {.Text = "Pos. 1", .setStatus = PositionStatus.OK})
        component.Positions.Add(New TestPosition With {.Text = "Pos. 2", .setStatus = PositionStatus.NotDesigned})

        ' Using disposes the explorer form when the test ends.
        Using explorer As New frmProjectExplorer
            explorer.ShowStatusInIcon = True
            explorer.Display(data)
            explorer.Show()
            Dim tree As TreeView = explorer.Controls.OfType(Of TreeView).Single
            Dim buttons As ToolStripItemCollection = explorer.Controls.OfType(Of ToolStrip).Single.Items
            ' The enumerable is lazy, so each use rereads the component's nodes, including ones
            ' added later.
            Dim positionNodes As IEnumerable(Of TreeNode) = tree.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode)
            Assert.Equal("Projekt", tree.Nodes(0).Text)
            Assert.Equal("Wand", tree.Nodes(0).Nodes(0).Text)
            Assert.Equal({"Pos. 1", "Pos. 2"}, positionNodes.Select(Function(n) n.Text))
            ' With ShowStatusInIcon set, the image index follows the status: OK gives 1 and
            ' NotDesigned gives 2.
            Assert.Equal({1, 2}, positionNodes.Select(Function(n) n.ImageIndex))

            ' A position is added to the selected component as a copy of the specification, then selected.
            tree.SelectedNode = positionNodes(1)
            Assert.Same(component.Positions(1), data.SelectedElement)
            StructureComponent.SpecificationForNewPosition = New TestPosition With {.Text = "Neu"}
            ' The second tool-strip button is the one that adds a position.
            buttons(1).PerformClick()
            Assert.Equal(3, component.Positions.Count)
            Assert.NotSame(StructureComponent.SpecificationForNewPosition, component.Positions(2))
            Assert.Same(component.Positions(2), data.SelectedElement)
            Assert.Equal("Neu", tree.SelectedNode.Text)

            ' The first tool-strip button adds a component named by its number, here Bauteil 2,
            ' and selects it.
            buttons(0).PerformClick()
            Assert.Equal(2, data.Project.Components.Count)
            Assert.Same(data.Project.Components(1), data.SelectedElement)
            Assert.Equal("Bauteil 2", tree.SelectedNode.Text)

            explorer.SetSelectedNode_Project()
            Assert.Same(data.Project, data.SelectedElement)
            ' SetSelectedNode_Position selects the position Neu again, which was the selected
            ' position before the component was added.
            explorer.SetSelectedNode_Position()
            Assert.Same(component.Positions(2), data.SelectedElement)
        End Using
    End Sub

End Class
