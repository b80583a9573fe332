Imports HDFrame.Measurement

Namespace Project

    ''' <summary>
    ''' Receives the change of a part of the position: a part passes it on to its owner, the position
    ''' raises it as PropertyChanged.
    ''' </summary>
    Friend Interface IChangeSink
        Sub PartChanged(ByVal name As String)
    End Interface

    ''' <summary>
    ''' Base of every part of a position (geometry, components, loads, ...). A change of a value is
    ''' reported as "&lt;ClassName&gt;.&lt;Property&gt;" to the owner, and from there up to the position.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class ModelPart
        Implements IChangeSink

#Region "Fields"
        Private _Owner As IChangeSink
#End Region

#Region "Friend"
        ''' <summary>The part or position that this part reports its changes to (Nothing: no reports).</summary>
        Friend Property Owner() As IChangeSink
            Get
                Return _Owner
            End Get
            Set(ByVal value As IChangeSink)
                _Owner = value
            End Set
        End Property

        ''' <summary>Makes this part the owner of the given part and returns it.</summary>
        Friend Function Own(Of T As ModelPart)(ByVal part As T) As T
            part.Owner = Me
            Return part
        End Function

        Private Sub PartChanged(ByVal name As String) Implements IChangeSink.PartChanged
            If _Owner IsNot Nothing Then _Owner.PartChanged(name)
        End Sub
#End Region

#Region "Protected"
        ''' <summary>Reports the change of the given property of this part.</summary>
        Protected Sub OnChanged(ByVal propertyName As String)
            If _Owner IsNot Nothing Then _Owner.PartChanged(Me.GetType.Name & "." & propertyName)
        End Sub

        ''' <summary>Stores the value and reports the property if the value differs from the stored one.</summary>
        Protected Sub SetValue(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String)
            If Object.Equals(field, value) Then Return
            field = value
            OnChanged(propertyName)
        End Sub

        ''' <summary>Stores a value given in the given unit and reports the property if it changed.</summary>
        Protected Sub SetMeasure(Of TUnit)(ByVal field As MeasurementBase(Of TUnit, MeasurementUnit(Of TUnit)), ByVal unit As TUnit, _
                                           ByVal value As Double, ByVal propertyName As String)
            If field.Value(unit) = value Then Return
            field.Value(unit) = value
            OnChanged(propertyName)
        End Sub

        ''' <summary>Throws with a German message if the value is negative; returns it otherwise.</summary>
        Protected Shared Function NotNegative(ByVal value As Double, ByVal what As String) As Double
            If value < 0 Then Throw New ArgumentException(what & " darf nicht negativ sein.")
            Return value
        End Function
#End Region

    End Class

    ''' <summary>
    ''' A list of parts in a fixed order (list index = grid row). Adding, removing and clearing are
    ''' reported as "&lt;ListClass&gt;.Items"; the items report their own changes through the list.
    ''' </summary>
    <Serializable()> _
    Public Class ModelList(Of T As ModelPart)
        Inherits ModelPart

        Private _List As New List(Of T)

        ''' <summary>The items; sorting them here changes no value and reports nothing.</summary>
        Public ReadOnly Property List() As List(Of T)
            Get
                Return _List
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return _List(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public Sub Add(ByVal item As T)
            _List.Add(Own(item))
            OnChanged("Items")
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            _List.RemoveAt(index)
            OnChanged("Items")
        End Sub

        Public Sub Clear()
            If _List.Count = 0 Then Return
            _List.Clear()
            OnChanged("Items")
        End Sub
    End Class

End Namespace
