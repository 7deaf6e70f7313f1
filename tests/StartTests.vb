Imports Microsoft.Win32
Imports App.Tests.ProgramFixture

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsDefaultCardAndResults()
        Run(Sub()
                Assert.True(Main.Visible)
                Assert.False(App.My.MyProject.Forms.SplashForm.Visible)
                Assert.Equal("289.7", Main.lblResults00Val.Text)
                Assert.Equal("10.18", Main.lblResults02Val.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LicenceAcceptIsStored()
        Assert.True(LicenceShown)
        Assert.Equal("1", Registry.CurrentUser.OpenSubKey(LicenceKey).GetValue("LicenseAccept"))
    End Sub

End Class
