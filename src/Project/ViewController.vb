Imports System.ComponentModel
Imports HDFrame.Common

Namespace Project

    ''' <summary>
    ''' Holds the current position and the current work place. Every property change of the model is
    ''' passed to all attached views; replacing the model by another one is passed as "IModel".
    ''' While not Enabled nothing is passed on.
    ''' </summary>
    Public Class ViewController
        Implements IViewController

#Region "Fields"
        Private _Views As New List(Of IView)
        Private _Model As IModel
        Private _Enabled As Boolean = True
        Private _WorkPlace As String = ""
#End Region

        Public Event WorkPlaceChanged(ByVal sender As Object, ByVal e As EventArgs) Implements IWorkPlace.WorkPlaceChanged

        Public Sub New(ByVal model As IModel)
            Me.Model = model
        End Sub

#Region "Properties"
        ''' <summary>The current position; setting the instance it already holds changes nothing.</summary>
        Public Property Model() As IModel Implements IViewController.Model
            Get
                Return _Model
            End Get
            Set(ByVal value As IModel)
                If value Is _Model Then Return
                If _Model IsNot Nothing Then RemoveHandler _Model.PropertyChanged, AddressOf Model_PropertyChanged
                _Model = value
                If _Model Is Nothing Then Return
                AddHandler _Model.PropertyChanged, AddressOf Model_PropertyChanged
                Notify("IModel")
            End Set
        End Property

        Public Property Enabled() As Boolean Implements IViewController.Enabled
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        ''' <summary>The shared work area ("Geometry", "Loads", "Results", ...).</summary>
        Public Property WorkPlace() As String Implements IWorkPlace.WorkPlace
            Get
                Return _WorkPlace
            End Get
            Set(ByVal value As String)
                If value = _WorkPlace Then Return
                _WorkPlace = value
                RaiseEvent WorkPlaceChanged(Me, EventArgs.Empty)
            End Set
        End Property
#End Region

#Region "Public"
        Public Sub Attach(ByVal view As IView) Implements IViewController.Attach
            If Not _Views.Contains(view) Then _Views.Add(view)
        End Sub

        Public Sub Detach(ByVal view As IView) Implements IViewController.Detach
            _Views.Remove(view)
        End Sub

        ''' <summary>Makes every view show the whole model again ("IModel").</summary>
        Public Sub Refresh() Implements IViewController.Refresh
            If _Model IsNot Nothing Then Notify("IModel")
        End Sub
#End Region

#Region "Private"
        Private Sub Model_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
            Notify(e.PropertyName)
        End Sub

        Private Sub Notify(ByVal propertyName As String)
            If Not _Enabled Then Return
            Dim e As New PropertyChangedEventArgs(propertyName)
            For Each view As IView In _Views.ToArray
                view.ModelPropertyChanged(_Model, e)
            Next
        End Sub
#End Region

    End Class

End Namespace
