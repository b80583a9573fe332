' Stand-in for the missing HDFrame framework: the program's settings store.
Imports System.IO

''' <summary>
''' The program's settings: string values by section and key, kept in a plain text file of
''' "[Section]" lines, each followed by its "Key=Value" lines.
''' </summary>
Public Class Setting

#Region "Fields"
    Private Shared _FileName As String
    Private Shared ReadOnly _Sections As New Dictionary(Of String, Dictionary(Of String, String))
#End Region

#Region "Public"
    ''' <summary>
    ''' Reads the file "name.ini" of the given folder; "" means the program's folder in the user's
    ''' application data. Without a file (first start) the store is empty.
    ''' </summary>
    Public Shared Sub Load(ByVal folder As String, ByVal name As String)
        If folder = "" Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
        _FileName = Path.Combine(folder, name & ".ini")
        _Sections.Clear()
        If Not File.Exists(_FileName) Then Return
        Dim section As String = ""
        For Each line As String In File.ReadAllLines(_FileName)
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                section = line.Substring(1, line.Length - 2)
            ElseIf line.Contains("=") Then
                SetValue(section, line.Substring(0, line.IndexOf("="c)), line.Substring(line.IndexOf("="c) + 1))
            End If
        Next
    End Sub

    ''' <summary>The stored string, or the given default when the key is missing.</summary>
    Public Shared Function GetValue(ByVal section As String, ByVal key As String, ByVal [default] As Object) As Object
        Dim value As String = Nothing
        If _Sections.ContainsKey(section) AndAlso _Sections(section).TryGetValue(key, value) Then Return value
        Return [default]
    End Function

    ''' <summary>The stored string converted to T, or the given default when the key is missing.</summary>
    Public Shared Function GetValue(Of T)(ByVal section As String, ByVal key As String, ByVal [default] As T) As T
        Dim value As Object = GetValue(section, key, CObj([default]))
        Return DirectCast(Convert.ChangeType(value, GetType(T), System.Globalization.CultureInfo.InvariantCulture), T)
    End Function

    ''' <summary>Stores a value in memory; Save writes it to the file.</summary>
    Public Shared Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As String)
        If Not _Sections.ContainsKey(section) Then _Sections(section) = New Dictionary(Of String, String)
        _Sections(section)(key) = value
    End Sub

    ''' <summary>Writes every section to the file read by Load.</summary>
    Public Shared Sub Save()
        Dim lines As New List(Of String)
        For Each section As KeyValuePair(Of String, Dictionary(Of String, String)) In _Sections
            lines.Add("[" & section.Key & "]")
            For Each value As KeyValuePair(Of String, String) In section.Value
                lines.Add(value.Key & "=" & value.Value)
            Next
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(_FileName))
        File.WriteAllLines(_FileName, lines)
    End Sub
#End Region

End Class
