Namespace Common

    ''' <summary>
    ''' The program's trace switch. Its level is set in the config file, under
    ''' system.diagnostics/switches, entry "CRETTraceSwitch" (0 off, 1 errors, 2 warnings, 3 info, 4 verbose).
    ''' </summary>
    Public Class CRETTraceSwitch
        Inherits TraceSwitch
        Implements HDFrame.Common.ITraceSwitch

        Public Sub New()
            MyBase.New("CRETTraceSwitch", "Ablaufprotokoll von CRET")
        End Sub

        ''' <summary>True when the level is Info or Verbose.</summary>
        Private ReadOnly Property SwitchTraceInfo() As Boolean Implements HDFrame.Common.ITraceSwitch.TraceInfo
            Get
                Return TraceInfo
            End Get
        End Property

    End Class

End Namespace
