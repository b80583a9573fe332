''' <summary>
''' Supplies application-wide values as shared members: Version comes from the entry assembly's
''' description attribute, StartupPath ends in a backslash for joining file names, and ProductName
''' inserts Version into a resource format string.
''' </summary>
Public Class CRETGlobal
    Public Shared Version As String = CType(Reflection.Assembly.GetEntryAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyDescriptionAttribute), False)(0), System.Reflection.AssemblyDescriptionAttribute).Description
    Public Shared StartupPath As String = Application.StartupPath & "\"
    Public Shared Function InternetAdress() As String
        Return My.Resources.InternetAdress
    End Function
    Public Shared Function EMailAdress() As String
        Return My.Resources.EMailAdress
    End Function

    Public Shared Function ProductName() As String
        Return String.Format(My.Resources.HSDCRETVersion, Version)
    End Function
End Class
