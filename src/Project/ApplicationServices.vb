Namespace Project

    ''' <summary>
    ''' The program's service registry: every service is registered under the type its callers ask for.
    ''' </summary>
    Public Class ApplicationServices
        Implements IServiceProvider

#Region "Fields"
        Private Shared _Instance As ApplicationServices
        Private ReadOnly _Services As New Dictionary(Of Type, Object)
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Only GetInstance creates the registry; it registers the services there.
        ''' </summary>
        Private Sub New()
        End Sub
#End Region

#Region "Public"
        ''' <summary>The single registry; built with all services on first use.</summary>
        Public Shared ReadOnly Property GetInstance() As ApplicationServices
            Get
                If _Instance Is Nothing Then
                    _Instance = New ApplicationServices
                    _Instance.RegisterServices()
                End If
                Return _Instance
            End Get
        End Property

        ''' <summary>The service registered under the given type, or Nothing.</summary>
        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Dim service As Object = Nothing
            _Services.TryGetValue(serviceType, service)
            Return service
        End Function
#End Region

#Region "Private"
        Private Sub RegisterServices()
            Dim position As New CRETPosition
            position.Position = "1"
            Dim viewController As New ViewController(position)
            _Services.Add(GetType(HDFrame.Common.IViewController), viewController)
            Dim codes As New DesignCodeService
            _Services.Add(GetType(HDFrame.Common.IDesignCodeService), codes)
            _Services.Add(GetType(HDFrame.Common.IMeasureUnitService), New AppMeasureUnit)
            _Services.Add(GetType(CRET.Interfaces.IMainOptions), New MainOptions)
            ' The guard checks a change before the calculation reports it as Cleared.
            _Services.Add(GetType(CRET.Interfaces.IGuardService), New GuardService(viewController, codes))
            Dim calculation As New Calculation(viewController, codes)
            _Services.Add(GetType(CRET.Interfaces.ICalculation), calculation)
            Dim printing As New Printing(viewController, calculation, codes)
            _Services.Add(GetType(CRET.Interfaces.IPrinting), printing)
            _Services.Add(GetType(CRET.Interfaces.IPartsListManager), printing)
            _Services.Add(GetType(Interfaces.IHiddenplusService), New HiddenplusService)
            _Services.Add(GetType(HDFrame.Common.ITraceSwitch), New CRET.Common.CRETTraceSwitch)
        End Sub
#End Region

    End Class

End Namespace
