' Stand-in for the missing HDFrame framework: the list of the program's assemblies.

''' <summary>
''' Lists the assemblies loaded into the program with their versions and files.
''' </summary>
Public Class frmLinkedAssemblies
    Inherits Form

    Private ReadOnly _List As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

    Public Sub New()
        Text = "Verknüpfte Assemblies"
        ClientSize = New Size(560, 300)
        StartPosition = FormStartPosition.CenterParent
        _List.Columns.Add("Assembly", 160)
        _List.Columns.Add("Version", 90)
        _List.Columns.Add("Datei", 300)
        For Each loaded As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies.OrderBy(Function(a) a.GetName.Name)
            Dim name As Reflection.AssemblyName = loaded.GetName
            _List.Items.Add(New ListViewItem(New String() {name.Name, name.Version.ToString, If(loaded.IsDynamic, "", loaded.Location)}))
        Next
        Controls.Add(_List)
    End Sub

End Class
