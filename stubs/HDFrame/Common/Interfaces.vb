' Stand-in for the missing HDFrame framework: the view/model contracts and service keys that CRET uses.
Imports System.ComponentModel

Namespace Common

    ''' <summary>
    ''' A model that a view controller observes.
    ''' </summary>
    Public Interface IModel
        Inherits INotifyPropertyChanged
    End Interface

    ''' <summary>
    ''' A view that the view controller informs about property changes of its model.
    ''' </summary>
    Public Interface IView
        Sub ModelPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
    End Interface

    ''' <summary>
    ''' The shared current work area (a tab such as "Geometry", "Loads" or "Results").
    ''' </summary>
    Public Interface IWorkPlace
        Property WorkPlace() As String
        Event WorkPlaceChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Interface

    ''' <summary>
    ''' Holds the current model and passes its property changes on to every attached view.
    ''' </summary>
    Public Interface IViewController
        Inherits IWorkPlace
        Property Model() As IModel
        Property Enabled() As Boolean
        Sub Attach(ByVal view As IView)
        Sub Detach(ByVal view As IView)
        Sub Refresh()
    End Interface

    ''' <summary>
    ''' A design code (national standard) as the design code service offers it.
    ''' </summary>
    Public Interface IDesignCode
        ReadOnly Property ID() As String
        ReadOnly Property ContryID() As String
    End Interface

    ''' <summary>
    ''' Holds the active design code out of the available ones.
    ''' </summary>
    Public Interface IDesignCodeService
        ReadOnly Property Code() As IDesignCode
        ReadOnly Property AvailableCodes() As IList(Of IDesignCode)
        Sub SetCodeAsString(ByVal value As String)
    End Interface

    ''' <summary>
    ''' The user's display units.
    ''' </summary>
    Public Interface IMeasureUnitService
        ReadOnly Property MainLinearUnit() As Measurement.Linear
        ReadOnly Property LineloadUnit() As Measurement.Lineload
        ReadOnly Property PointloadUnit() As Measurement.Pointload
        Event MeasureUnitChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Interface

    ''' <summary>
    ''' The application's trace switch.
    ''' </summary>
    Public Interface ITraceSwitch
        ReadOnly Property TraceInfo() As Boolean
    End Interface

    ''' <summary>
    ''' A plug-in that the program loads from its configuration.
    ''' </summary>
    Public Interface IPlugIn
        Sub Activate(ByVal services As IServiceProvider)
        Sub DeActivate()
    End Interface

    ''' <summary>
    ''' The menu caption of a plug-in class.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Class)> _
    Public Class PlugInNameAttribute
        Inherits Attribute

        Private _Name As String

        Public Sub New(ByVal name As String)
            _Name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _Name
            End Get
        End Property
    End Class

End Namespace
