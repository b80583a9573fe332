' Stand-in for the missing HDFrame framework: the software registration (licence). It never
' validates: no key passes, the term has run out.

Namespace SoftReg

    ''' <summary>
    ''' A software registration: the request key shown to the user, the answer key of the vendor
    ''' that unlocks the program, and the licence term.
    ''' </summary>
    Public Interface IHDSoftReg
        ReadOnly Property Requestkey() As String
        Property Answerkey() As String
        ReadOnly Property IsOk() As Boolean
        ReadOnly Property IsKeysOk() As Boolean
        ReadOnly Property IsDemoVersion() As Boolean
        ReadOnly Property RemainingTerm() As Integer
        ReadOnly Property ExpirationDate() As Date
        Function Check(ByVal answerKey As String) As Boolean
        Function Check() As Boolean
        Function CheckFromSettings() As Boolean
        Sub Save()
    End Interface

    ''' <summary>
    ''' Hands out the program's one registration object.
    ''' </summary>
    Public Class SRFactory

        Private Shared _SoftReg As IHDSoftReg

        ''' <summary>The registration of the given product; created on the first call.</summary>
        Public Shared Function SoftReg(ByVal productCode As String, ByVal productName As String) As IHDSoftReg
            If _SoftReg Is Nothing Then _SoftReg = New StandInSoftReg(productCode)
            Return _SoftReg
        End Function

        ''' <summary>The registration made by the first call (one without a product code if none came before).</summary>
        Public Shared Function SoftReg() As IHDSoftReg
            Return SoftReg("", "")
        End Function

    End Class

    ''' <summary>
    ''' The stand-in registration: it never validates. Check makes the given key the current
    ''' answer key but refuses it; the term has run out today.
    ''' </summary>
    Friend Class StandInSoftReg
        Implements IHDSoftReg

        Private ReadOnly _Requestkey As String
        Private _Answerkey As String = ""

        ''' <summary>The request key is the product code and a hash of the machine's name.</summary>
        Public Sub New(ByVal productCode As String)
            Dim hash() As Byte = System.Security.Cryptography.MD5.Create.ComputeHash(System.Text.Encoding.UTF8.GetBytes(productCode & Environment.MachineName))
            Dim hex As String = BitConverter.ToString(hash).Replace("-", "")
            _Requestkey = productCode & "-" & hex.Substring(0, 4) & "-" & hex.Substring(4, 4) & "-" & hex.Substring(8, 4)
        End Sub

        Public ReadOnly Property Requestkey() As String Implements IHDSoftReg.Requestkey
            Get
                Return _Requestkey
            End Get
        End Property

        Public Property Answerkey() As String Implements IHDSoftReg.Answerkey
            Get
                Return _Answerkey
            End Get
            Set(ByVal value As String)
                _Answerkey = value
            End Set
        End Property

        Public ReadOnly Property IsOk() As Boolean Implements IHDSoftReg.IsOk
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsKeysOk() As Boolean Implements IHDSoftReg.IsKeysOk
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsDemoVersion() As Boolean Implements IHDSoftReg.IsDemoVersion
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property RemainingTerm() As Integer Implements IHDSoftReg.RemainingTerm
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property ExpirationDate() As Date Implements IHDSoftReg.ExpirationDate
            Get
                Return Date.Today
            End Get
        End Property

        ''' <summary>Makes the key the current answer key; no key is valid.</summary>
        Public Function Check(ByVal answerKey As String) As Boolean Implements IHDSoftReg.Check
            _Answerkey = answerKey
            Return False
        End Function

        ''' <summary>Checks the current answer key; no key is valid.</summary>
        Public Function Check() As Boolean Implements IHDSoftReg.Check
            Return Check(_Answerkey)
        End Function

        ''' <summary>Checks the answer key stored in the settings.</summary>
        Public Function CheckFromSettings() As Boolean Implements IHDSoftReg.CheckFromSettings
            Return Check(Setting.GetValue(Of String)("SoftReg", "Answerkey", ""))
        End Function

        ''' <summary>Writes the answer key to the settings file.</summary>
        Public Sub Save() Implements IHDSoftReg.Save
            Setting.SetValue("SoftReg", "Answerkey", _Answerkey)
            Setting.Save()
        End Sub

    End Class

End Namespace
