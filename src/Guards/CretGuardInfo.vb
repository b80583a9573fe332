Namespace Guards

    ''' <summary>A message about the inputs or the calculation of a position.</summary>
    Public Class CretGuardInfo

        Public Enum statustype
            Information
            Warning
            [Error]
        End Enum

        Private _Status As statustype
        Private _Message As String

        Public Sub New(ByVal status As statustype, ByVal message As String)
            _Status = status
            _Message = message
        End Sub

        Public ReadOnly Property Status() As statustype
            Get
                Return _Status
            End Get
        End Property

        ''' <summary>The German text shown to the user.</summary>
        Public ReadOnly Property Message() As String
            Get
                Return _Message
            End Get
        End Property
    End Class

End Namespace
