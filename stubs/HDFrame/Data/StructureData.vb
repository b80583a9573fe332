' Stand-in for the missing HDFrame framework: the data container of the structure tree, which drives the
' input form of the selected element.
Namespace Data

    ''' <summary>
    ''' Holds one project, its selected element and the form that shows it.
    ''' </summary>
    Public Class StructureData

        Private _Project As New StructureProject
        Private _SelectedElement As StructureElement
        Private _ActiveForm As IDataSelectedElementHandling
        Private _Changed As Boolean

        ''' <summary>Raised when the selection moves to an element of another type.</summary>
        Public Event SelectedElementTypeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>Raised when an element was added to the structure.</summary>
        Public Event AddNewElement(ByVal sender As Object, ByVal e As AddNewStructureElementEventArgs)

        Public Property Project() As StructureProject
            Get
                Return _Project
            End Get
            Protected Set(ByVal value As StructureProject)
                _Project = value
            End Set
        End Property

        ''' <summary>
        ''' True when the project was changed since it was loaded, saved or cleared; the active form writes
        ''' its edits back first.
        ''' </summary>
        Public Property Changed() As Boolean
            Get
                WriteBack()
                Return _Changed
            End Get
            Set(ByVal value As Boolean)
                _Changed = value
            End Set
        End Property

        ''' <summary>
        ''' The selected element. The active form writes its edits back before the selection moves and shows
        ''' the new selection after it; a change of the element's type first activates another form.
        ''' </summary>
        Public Overridable Property SelectedElement() As StructureElement
            Get
                Return _SelectedElement
            End Get
            Set(ByVal value As StructureElement)
                WriteBack()
                Dim typeChanged As Boolean = _SelectedElement Is Nothing OrElse value Is Nothing OrElse _
                                             _SelectedElement.GetType IsNot value.GetType
                _SelectedElement = value
                If typeChanged Then RaiseEvent SelectedElementTypeChanged(Me, EventArgs.Empty)
                If _ActiveForm IsNot Nothing AndAlso _SelectedElement IsNot Nothing Then
                    _ActiveForm.DataSelectedElementChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The active form writes its edits back into the selected element; a project header line, designer
        ''' line, project number or the element's text or comment that differs from before marks the project changed.
        ''' </summary>
        Protected Sub WriteBack()
            If _ActiveForm Is Nothing OrElse _SelectedElement Is Nothing Then Return
            Dim before As String = Texts()
            _ActiveForm.DataSelectedElementChanging(Me, EventArgs.Empty)
            If Texts() <> before Then _Changed = True
        End Sub

        Private Function Texts() As String
            Return String.Join(vbLf, _Project.BP(0), _Project.BP(1), _Project.BP(2), _Project.Adr(0), _Project.Adr(1), _Project.PrNr, _SelectedElement.Text, _SelectedElement.Comment)
        End Function

        ''' <summary>
        ''' Makes the given docked form the visible one; the selection's changes go to it from now on.
        ''' </summary>
        Public Sub ActivateForm(ByVal form As IDataSelectedElementHandling)
            If form Is _ActiveForm Then Return
            If TypeOf _ActiveForm Is Control Then DirectCast(_ActiveForm, Control).Hide()
            _ActiveForm = form
            If TypeOf form Is Control Then
                DirectCast(form, Control).Show()
                DirectCast(form, Control).BringToFront()
            End If
        End Sub

        ''' <summary>The selected component, or the component of the selected position.</summary>
        Public ReadOnly Property CurrentComponent() As StructureComponent
            Get
                If TypeOf _SelectedElement Is StructureComponent Then Return DirectCast(_SelectedElement, StructureComponent)
                For Each comp As StructureComponent In _Project.Components
                    If comp.Positions.Contains(TryCast(_SelectedElement, StructurePosition)) Then Return comp
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>The position of the current component with the given text, or Nothing.</summary>
        Public Function CurrentComponentContains(ByVal text As String) As StructureElement
            Dim comp As StructureComponent = CurrentComponent
            If comp Is Nothing Then Return Nothing
            Return comp.Positions.Find(Function(p) p.Text = text)
        End Function

        ''' <summary>
        ''' Adds a component to the project, or a copy of a position to the current component (a new one
        ''' when none is selected).
        ''' </summary>
        Public Sub AddElement(ByVal element As StructureElement)
            If TypeOf element Is StructureComponent Then
                _Project.Components.Add(DirectCast(element, StructureComponent))
            Else
                element = DirectCast(element, StructurePosition).Clone
                Dim comp As StructureComponent = CurrentComponent
                If comp Is Nothing Then
                    ' Nothing selected, as at the start: the position goes into a new component.
                    comp = New StructureComponent
                    _Project.Components.Add(comp)
                End If
                comp.Positions.Add(DirectCast(element, StructurePosition))
            End If
            _Changed = True
            RaiseEvent AddNewElement(Me, New AddNewStructureElementEventArgs(element))
        End Sub

        ''' <summary>Puts a copy of the new position in the place of the old one.</summary>
        Public Sub ReplaceElement(ByVal oldElement As StructureElement, ByVal newElement As StructureElement)
            Dim copy As StructurePosition = DirectCast(newElement, StructurePosition).Clone
            For Each comp As StructureComponent In _Project.Components
                Dim i As Integer = comp.Positions.IndexOf(TryCast(oldElement, StructurePosition))
                If i >= 0 Then comp.Positions(i) = copy
            Next
            If _SelectedElement Is oldElement Then _SelectedElement = copy
            _Changed = True
        End Sub

        ''' <summary>Starts an empty project; the active form writes its edits back into the old one first.</summary>
        Public Overridable Sub Clear()
            SelectedElement = Nothing
            _Project = New StructureProject
            _Changed = False
            SelectedElement = _Project
        End Sub
    End Class

End Namespace
