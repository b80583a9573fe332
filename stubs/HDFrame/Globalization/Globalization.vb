' Stand-in for the missing HDFrame framework: the program's languages and country ids.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace Globalization

    ''' <summary>
    ''' A culture with the name to show for it.
    ''' </summary>
    Public Class CultureInfoDisplayItem

        Private ReadOnly _CultureInfo As CultureInfo
        Private ReadOnly _DisplayName As String

        Public Sub New(ByVal culture As CultureInfo, ByVal displayName As String)
            _CultureInfo = culture
            _DisplayName = displayName
        End Sub

        Public ReadOnly Property CultureInfo() As CultureInfo
            Get
                Return _CultureInfo
            End Get
        End Property

        Public ReadOnly Property DisplayName() As String
            Get
                Return _DisplayName
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Finds the languages into which the program has been translated.
    ''' </summary>
    Public Class LanguageCollector

        ''' <summary>How a language's name is shown; None shows its native name only.</summary>
        Public Enum LanguageNameDisplay
            None
        End Enum

        ''' <summary>
        ''' The cultures of the calling program's satellite resources (a culture folder beside the
        ''' program holding "program.resources.dll"); index becomes the position of the current UI
        ''' culture, or -1.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)> _
        Public Function GetLanguages(ByVal display As LanguageNameDisplay, ByRef index As Integer) As CultureInfoDisplayItem()
            Dim program As Assembly = Assembly.GetCallingAssembly
            Dim satellite As String = program.GetName.Name & ".resources.dll"
            Dim items As New List(Of CultureInfoDisplayItem)
            For Each folder As String In Directory.GetDirectories(Path.GetDirectoryName(program.Location))
                If File.Exists(Path.Combine(folder, satellite)) Then
                    Dim culture As New CultureInfo(Path.GetFileName(folder))
                    items.Add(New CultureInfoDisplayItem(culture, culture.NativeName))
                End If
            Next
            index = items.FindIndex(Function(item) item.CultureInfo.Equals(CultureInfo.CurrentUICulture))
            Return items.ToArray
        End Function

        ''' <summary>The flag of the culture's country; the stand-in has no flag art, so Nothing.</summary>
        Public Function GetNationalFlag(ByVal culture As CultureInfo) As Image
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Culture helpers of the registration.
    ''' </summary>
    Public Class CultureUtils

        ''' <summary>
        ''' The country id that the registration web page expects: the international dialling code
        ''' of the culture's country (49, Germany, for countries it does not know).
        ''' </summary>
        Public Shared Function GetSoftRegCountryID(ByVal culture As CultureInfo) As String
            Select Case New RegionInfo(culture.Name).TwoLetterISORegionName
                Case "NL" : Return "31"
                Case "BE" : Return "32"
                Case "IT" : Return "39"
                Case "CH" : Return "41"
                Case "CZ" : Return "420"
                Case "AT" : Return "43"
                Case "GB" : Return "44"
                Case "SE" : Return "46"
                Case "PL" : Return "48"
                Case Else : Return "49"
            End Select
        End Function

    End Class

End Namespace
