Imports HDFrame.Common

Namespace Project

    ''' <summary>A concrete strength class; shown and matched by its name.</summary>
    <Serializable()> _
    Public Class Concrete

        Private _Name As String
        Private _Strength As Double

        Public Sub New(ByVal name As String, ByVal strength As Double)
            _Name = name
            _Strength = strength
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _Name
            End Get
        End Property

        ''' <summary>The characteristic cylinder strength in N/mm².</summary>
        Public ReadOnly Property Strength() As Double
            Get
                Return _Strength
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _Name
        End Function
    End Class

    ''' <summary>
    ''' A country's design code: its concrete classes, the bar diameters of the reinforcement (mm) and
    ''' the dowel types offered there. The ID is the country ID.
    ''' </summary>
    Public Class DesignCode
        Implements IDesignCode

        Private _ID As String
        Private _Name As String
        Private _Concrete As New List(Of CRET.Project.Concrete)
        Private _BarDiameterList As New List(Of Integer)
        Private _ThornList As New List(Of String)

        ''' <summary>Builds the code from one line of the code table (see DesignCodeService).</summary>
        Friend Sub New(ByVal row As String)
            Dim cells() As String = row.Split("|"c)
            _ID = cells(0)
            _Name = cells(1)
            For Each d As String In cells(2).Split(","c)
                _BarDiameterList.Add(CInt(d))
            Next
            _ThornList.AddRange(cells(3).Split(","c))
            For Each c As String In DesignCodeService.ConcreteClasses.Split(","c)
                _Concrete.Add(New CRET.Project.Concrete(c, CDbl(c.Substring(1, c.IndexOf("/"c) - 1))))
            Next
        End Sub

        Public ReadOnly Property ID() As String Implements IDesignCode.ID
            Get
                Return _ID
            End Get
        End Property

        Public ReadOnly Property ContryID() As String Implements IDesignCode.ContryID
            Get
                Return _ID
            End Get
        End Property

        Public ReadOnly Property Concrete() As List(Of CRET.Project.Concrete)
            Get
                Return _Concrete
            End Get
        End Property

        Public ReadOnly Property BarDiameterList() As List(Of Integer)
            Get
                Return _BarDiameterList
            End Get
        End Property

        ''' <summary>The dowel designations "SD &lt;diameter in mm&gt;".</summary>
        Public ReadOnly Property ThornList() As List(Of String)
            Get
                Return _ThornList
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _Name
        End Function
    End Class

    ''' <summary>
    ''' The ten design codes and the one in use. The data is the program's own table: ID | name |
    ''' bar diameters (mm) | dowel types; every code offers the concrete classes C20/25 to C50/60.
    ''' </summary>
    Public Class DesignCodeService
        Implements IDesignCodeService

        Friend Const ConcreteClasses As String = "C20/25,C25/30,C30/37,C35/45,C40/50,C45/55,C50/60"

        Private Shared ReadOnly _Table() As String = {
            "D|Deutschland|6,8,10,12,14,16,20,25,28|SD 16,SD 20,SD 22,SD 25,SD 30",
            "NL|Niederlande|6,8,10,12,16,20,25|SD 16,SD 20,SD 25,SD 30",
            "PL|Polen|6,8,10,12,14,16,20,25|SD 20,SD 22,SD 25,SD 30",
            "CZ|Tschechien|6,8,10,12,14,16,20,25|SD 16,SD 20,SD 22,SD 25",
            "A|Österreich|6,8,10,12,14,16,20,25,28|SD 16,SD 20,SD 22,SD 25,SD 30",
            "CH|Schweiz|6,8,10,12,14,16,18,20,22,26|SD 16,SD 20,SD 22,SD 25,SD 30",
            "GB|Großbritannien|8,10,12,16,20,25,32|SD 16,SD 20,SD 25,SD 30",
            "S|Schweden|6,8,10,12,16,20,25|SD 16,SD 20,SD 25",
            "B|Belgien|6,8,10,12,14,16,20,25|SD 16,SD 20,SD 22,SD 25",
            "ITA|Italien|6,8,10,12,14,16,20,24|SD 20,SD 22,SD 25,SD 30"}

        Private _Codes As New List(Of IDesignCode)
        Private _Code As IDesignCode

        Public Sub New()
            For Each row As String In _Table
                _Codes.Add(New DesignCode(row))
            Next
            _Code = _Codes(0)
        End Sub

        ''' <summary>The code in use (a DesignCode).</summary>
        Public ReadOnly Property Code() As IDesignCode Implements IDesignCodeService.Code
            Get
                Return _Code
            End Get
        End Property

        Public ReadOnly Property AvailableCodes() As IList(Of IDesignCode) Implements IDesignCodeService.AvailableCodes
            Get
                Return _Codes
            End Get
        End Property

        ''' <summary>Selects the code with this ID; "" selects D, an unknown ID keeps the current code.</summary>
        Public Sub SetCodeAsString(ByVal value As String) Implements IDesignCodeService.SetCodeAsString
            If String.IsNullOrEmpty(value) Then value = "D"
            _Code = GetCode(value, _Code)
        End Sub

        ''' <summary>The code with this ID, or the given fallback.</summary>
        Public Function GetCode(ByVal id As String, Optional ByVal fallback As IDesignCode = Nothing) As DesignCode
            Dim found As IDesignCode = _Codes.Find(Function(c) c.ID = id)
            Return CType(If(found, fallback), DesignCode)
        End Function
    End Class

End Namespace
