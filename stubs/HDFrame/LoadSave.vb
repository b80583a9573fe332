' Stand-in for the missing HDFrame framework: opening and saving the owner's file through the file dialogs,
' with the "save changes?" question.

''' <summary>
''' The owner of a <see cref="LoadSave"/>: it tells whether its data changed and loads or saves the file
''' named in <see cref="LoadSave.FileName"/>. The results of LoadFile and SaveFile are not used.
''' </summary>
Public Interface ILoadSave
    Function DataChanged() As Boolean
    Function LoadFile() As Boolean
    Function SaveFile() As Boolean
End Interface

''' <summary>
''' Asks for the file to open or save and lets the owner do the reading and writing. The folder of the
''' last file is kept for the next dialog and stored with <see cref="SaveSettings"/>.
''' </summary>
Public Class LoadSave

#Region "Fields"
    Private _Owner As ILoadSave
    Private _Filter As String = ""
    Private _FileName As String = ""
    Private _Folder As String
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Works for the given owner; the File and Print menu items of the owner's menu are not changed.
    ''' </summary>
    Public Sub New(ByVal owner As ILoadSave, ByVal fileMenu As ToolStripMenuItem, ByVal printMenu As ToolStripMenuItem)
        _Owner = owner
        _Folder = Setting.GetValue("LoadSave", "Folder", "").ToString
    End Sub
#End Region

#Region "Properties"
    ''' <summary>The file type filter of the dialogs, e.g. "CRET (*.cre)|*.cre".</summary>
    Public Property Filter() As String
        Get
            Return _Filter
        End Get
        Set(ByVal value As String)
            _Filter = value
        End Set
    End Property

    ''' <summary>The current file with its path; "" while the data has no file.</summary>
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
#End Region

#Region "Public"
    ''' <summary>
    ''' The "save changes?" guard. Unchanged data: True. Otherwise the user is asked: Yes saves and gives
    ''' True unless the save dialog is cancelled, No gives True, Cancel gives False.
    ''' </summary>
    Public Function SecurityQuestion() As Boolean
        If Not _Owner.DataChanged Then Return True
        Select Case MessageBox.Show("Die Daten wurden geändert." & vbCrLf & "Sollen die Änderungen gespeichert werden?", _
                                    Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Return Save()
            Case DialogResult.No
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>After the "save changes?" guard, asks for a file and lets the owner load it.</summary>
    Public Sub Load()
        If Not SecurityQuestion() Then Return
        If AskFileName(New OpenFileDialog) Then _Owner.LoadFile()
    End Sub

    ''' <summary>Saves into the current file, or asks for one first. False when the dialog was cancelled.</summary>
    Public Function Save() As Boolean
        If _FileName.Length = 0 Then Return SaveAs()
        _Owner.SaveFile()
        Return True
    End Function

    ''' <summary>Asks for a file and lets the owner save into it. False when the dialog was cancelled.</summary>
    Public Function SaveAs() As Boolean
        If Not AskFileName(New SaveFileDialog) Then Return False
        _Owner.SaveFile()
        Return True
    End Function

    ''' <summary>Stores the folder of the last file in the settings.</summary>
    Public Sub SaveSettings()
        Setting.SetValue("LoadSave", "Folder", _Folder)
    End Sub
#End Region

#Region "Private"
    ''' <summary>Shows the dialog in the last folder; on OK the chosen file becomes the current one.</summary>
    Private Function AskFileName(ByVal dialog As FileDialog) As Boolean
        Using dialog
            dialog.Filter = _Filter
            dialog.InitialDirectory = _Folder
            dialog.FileName = IO.Path.GetFileName(_FileName)
            If dialog.ShowDialog() <> DialogResult.OK Then Return False
            _FileName = dialog.FileName
            _Folder = IO.Path.GetDirectoryName(_FileName)
            Return True
        End Using
    End Function
#End Region

End Class
