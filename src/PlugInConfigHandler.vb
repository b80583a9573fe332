' Builds a list of plug-in proxies from a configuration section. Create passes each child node to
' LoadPlugIn, which finds the node's assembly file under the application startup folder, loads it,
' and scans its classes for one that implements IPlugIn and whose simple name equals the node's
' type attribute. Each match gets the next number from the shared ID counter, a display name taken
' from PlugInNameAttribute when present, and an icon from a manifest resource when one is found.
' An error on one node is written to trace, and the remaining nodes are still processed.
Imports System.Reflection
Imports System.Configuration
Imports HDFrame.Common
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Diagnostics

Public Class PlugInConfigHandler
    Implements IConfigurationSectionHandler
    ''' <summary>
    ''' Lives on the handler instance and rises once per matched type, so proxies get IDs "1", "2",
    ''' and so on, in match order across all nodes.
    ''' </summary>
    Private ID As Integer = 0
    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As System.Xml.XmlNode) As Object Implements System.Configuration.IConfigurationSectionHandler.Create
        Dim plugIns As New List(Of PlugInProxy)
        Dim refNode As XmlNode
        For Each refNode In section.ChildNodes
            LoadPlugIn(refNode, plugIns)
        Next
        Return plugIns
    End Function

    Private Sub LoadPlugIn(ByVal refNode As XmlNode, ByVal PlugInList As List(Of PlugInProxy))
        Dim PlugInName As String = String.Empty
        Try
            '取得 plug-in type name
            PlugInName = HDFrame.XML.GetAttributes(refNode, "type", "")
            '取得組件檔案名稱
            Dim AssambliesFileName = HDFrame.XML.GetAttributes(refNode, "assembly", "")
            '是否自動產生單例
            Dim AutoInstance As Boolean = HDFrame.XML.GetAttributes(refNode, "AutoInstance", False)
            AssambliesFileName = AssambliesFileName.Trim()
            Dim pluginFileName As String '組件檔案
            ' Makes the path relative to the startup folder; for example "plugins\A.dll" becomes
            ' "\plugins\A.dll", while "\A.dll" is left as is.
            If AssambliesFileName.IndexOf("\"c) <> 0 Then
                AssambliesFileName = "\" & AssambliesFileName
            End If
            pluginFileName = Application.StartupPath & AssambliesFileName
            ' A missing file is skipped silently, with nothing written to trace.
            If Not System.IO.File.Exists(pluginFileName) Then
                Return
            End If
            Dim plugIn As Assembly = Assembly.LoadFrom(pluginFileName)
            For Each plugInType As Type In plugIn.GetTypes()
                If plugInType.IsClass Then
                    ' The interface is matched by simple name only, not by full type identity.
                    If Not plugInType.GetInterface(GetType(IPlugIn).Name) Is Nothing Then
                        ' This is a case-sensitive match on the class name without its namespace,
                        ' so same-named classes in different namespaces are each added.
                        If plugInType.Name = PlugInName Then
                            'Find Name
                            Dim PlugInGlobalName = plugInType.Name
                            Dim ca() = plugInType.GetCustomAttributes(GetType(PlugInNameAttribute), False)
                            If ca.Length > 0 Then
                                PlugInGlobalName = DirectCast(ca(0), PlugInNameAttribute).Name
                            End If
                            ' The counter moves before the icon is read, so if loading the icon
                            ' throws, that number is consumed but no proxy is added.
                            ID += 1
                            ' For type "Foo", the first resource whose name contains "Foo.ico" is
                            ' used, such as "MyNs.Foo.ico".
                            Dim resFile As String = GetResName(plugIn, String.Format("{0}.{1}", PlugInName, "ico"))
                            If resFile.Length > 0 Then
                                Dim image As Image = Image.FromStream(plugIn.GetManifestResourceStream(resFile))
                                PlugInList.Add(New PlugInProxy(ID.ToString(), PlugInGlobalName, plugInType, AutoInstance, image))
                            Else
                                PlugInList.Add(New PlugInProxy(ID.ToString(), PlugInGlobalName, plugInType, AutoInstance, Nothing))
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' PlugInName is still empty here if reading the type attribute failed.
            Trace.WriteLine(String.Format("{0}: {1}", PlugInName, ex.Message), "LoadPlugIn")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first manifest resource name containing the search text, or an empty string when
    ''' none does.
    ''' </summary>
    Private Function GetResName(ByVal asmbl As Reflection.Assembly, ByVal SearchIconResString As String) As String
        Dim resFiles As String() = asmbl.GetManifestResourceNames()
        For idx As Integer = 0 To resFiles.Length - 1
            If Not resFiles(idx).IndexOf(SearchIconResString) < 0 Then
                Return resFiles(idx)
            End If
        Next
        Return String.Empty
    End Function

End Class
