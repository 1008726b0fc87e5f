Imports dBigCalculator_VBNET.Calculator

Public Class StartTests
    <Fact>
    Sub FirstStartShowsTheNotice_YesOpensTheDefaultTypeAndStoresTheDrive()
        Forget()
        Using c As New Calculator("Yes")
            Assert.Contains("ご了承", c.Said.Single())
            Assert.Equal({"逐次計算", "10", "Degree", "100%"},
                         c.Get(Function() {F.lbMode.Text, F.lbDigits.Text, F.lbAngle.Text, F.lbSize.Text}))
            Assert.StartsWith("Volume Type", My.MySettings.Default.Drive)
        End Using
    End Sub

    <Fact>
    Sub FirstStart_NoClosesTheCalculator()
        Forget()
        Using c As New Calculator("No")
            Assert.True(c.Ended)
        End Using
        My.MySettings.Default.Reload()
        Assert.Equal("", My.MySettings.Default.Drive)
    End Sub
End Class
