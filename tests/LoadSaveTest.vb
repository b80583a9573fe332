Imports HDFrame

Public Class LoadSaveTest

    ''' <summary>An owner whose data changed; it counts the saves.</summary>
    Private Class ChangedOwner
        Implements ILoadSave
        Public Saves As Integer

        Public Function DataChanged() As Boolean Implements ILoadSave.DataChanged
            Return True
        End Function

        Public Function LoadFile() As Boolean Implements ILoadSave.LoadFile
            Return False
        End Function

        ''' <summary>Returns False like frmMain's, which must not count as a failed save.</summary>
        Public Function SaveFile() As Boolean Implements ILoadSave.SaveFile
            Saves += 1
            Return False
        End Function
    End Class

    <Fact>
    Public Sub TheSaveQuestionSavesOnYesGoesOnOnNoAndStopsOnCancel()
        Dim owner As New ChangedOwner
        Dim loadSave As New LoadSave(owner, New ToolStripMenuItem, New ToolStripMenuItem)
        loadSave.FileName = "project.cre"

        Answer(DialogResult.Yes)
        Assert.True(loadSave.SecurityQuestion)
        Assert.Equal(1, owner.Saves)

        Answer(DialogResult.No)
        Assert.True(loadSave.SecurityQuestion)
        Answer(DialogResult.Cancel)
        Assert.False(loadSave.SecurityQuestion)
        Assert.Equal(1, owner.Saves)

        ' Without a file, Yes asks for one; cancelling that dialog stops too.
        loadSave.FileName = ""
        Answer(DialogResult.Yes, DialogResult.Cancel)
        Assert.False(loadSave.SecurityQuestion)
        Assert.Equal(1, owner.Saves)
    End Sub

End Class
