Imports CRET.Interfaces
Imports CRET.Project

''' <summary>
''' Tests of the about box; the mode under test lives in a service, so its state outlives the box.
''' </summary>
Public Class AboutTest

    <Fact>
    Public Sub ADoubleClickOnThePictureSwitchesThePlusModeUntilTheBoxCloses()
        Dim plus As IHiddenplusService = CType(ApplicationServices.GetInstance.GetService(GetType(IHiddenplusService)), IHiddenplusService)
        ' The starting state is kept so the test passes whichever way the mode stands beforehand.
        Dim wasOn As Boolean = plus.HiddenPlusOn
        Using about As New frmAbout
            Display(about)
            Assert.Equal("info@dalnono.example", Find(Of LinkLabel)(about, "LinkLabel_Mail").Text)
            Dim picture As PictureBox = Find(Of PictureBox)(about, "PictureBox2")
            ' OnDoubleClick is protected on Control, so reflection calls it to raise the picture's
            ' double-click as a user would.
            Dim doubleClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal("HiddenPlusOn", MessageOf(Sub() doubleClick.Invoke(picture, New Object() {EventArgs.Empty})))
            Assert.NotEqual(wasOn, plus.HiddenPlusOn)
            about.Close()
        End Using
        ' The closed box no longer reports the switch.
        Assert.Null(MessageOf(Sub() plus.SetFreeOnOff()))
        ' SetFreeOnOff switched the mode once more, back to where it stood before the test.
        Assert.Equal(wasOn, plus.HiddenPlusOn)
    End Sub

End Class
