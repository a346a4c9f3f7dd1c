<Collection("Feeder")>
Public Class LoginWindowTests
    <Fact>
    Public Sub OptionsExpandAndCollapseThePanel()
        Using f = OpenLogin()
            Assert.Equal(221, f.Height)
            Assert.False(f.lnkLicense.Enabled)
            f.butOptions.PerformClick()
            Assert.Equal(439, f.Height)
            Assert.True(f.lnkLicense.Enabled AndAlso f.lnkPassword.Enabled)
            f.butOptions.PerformClick()
            Assert.Equal(221, f.Height)
            Assert.False(f.lnkPassword.Enabled)
        End Using
    End Sub
End Class
