Imports HDFrame.Measurement

Namespace Project

    ''' <summary>The display units: lengths in mm, line loads in kN/m, point loads in kN.</summary>
    Public Class AppMeasureUnit
        Implements HDFrame.Common.IMeasureUnitService

        ''' <summary>Raised when the display units change (they are fixed in this program).</summary>
        Public Event MeasureUnitChanged(ByVal sender As Object, ByVal e As EventArgs) Implements HDFrame.Common.IMeasureUnitService.MeasureUnitChanged

        Public ReadOnly Property MainLinearUnit() As Linear Implements HDFrame.Common.IMeasureUnitService.MainLinearUnit
            Get
                Return Linear.mm
            End Get
        End Property

        Public ReadOnly Property LineloadUnit() As Lineload Implements HDFrame.Common.IMeasureUnitService.LineloadUnit
            Get
                Return Lineload.kN_m
            End Get
        End Property

        Public ReadOnly Property PointloadUnit() As Pointload Implements HDFrame.Common.IMeasureUnitService.PointloadUnit
            Get
                Return Pointload.kN
            End Get
        End Property

        ''' <summary>The number format of a length unit: mm with up to 1, cm with up to 2, m with up to 3 decimals.</summary>
        Public Function Format(ByVal unit As Linear) As String
            Select Case unit
                Case Linear.mm
                    Return "0.#"
                Case Linear.cm
                    Return "0.##"
                Case Else
                    Return "0.###"
            End Select
        End Function

        ''' <summary>The number format of a line load unit.</summary>
        Public Function Format(ByVal unit As Lineload) As String
            Return "0.00"
        End Function

        ''' <summary>The number format of a point load unit.</summary>
        Public Function Format(ByVal unit As Pointload) As String
            Return "0.00"
        End Function
    End Class

End Namespace
