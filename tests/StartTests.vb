Imports dBigCalculator_VBNET.Calculator

''' <summary>Start and exit: the notice, the saved type string and the drive value.</summary>
Public Class StartTests
    <Fact>
    Sub FirstStartShowsTheNotice_YesOpensTheDefaultTypeAndStoresTheDrive()
        ' Clears stored state so the notice path is taken, as in the second test.
        Forget()
        Using c As New Calculator("Yes")
            Assert.Contains("ご了承", c.Said.Single())
            Assert.Equal({"逐次計算", "10", "Degree", "100%", "0"},
                         c.Get(Function() {F.lbMode.Text, F.lbDigits.Text, F.lbAngle.Text, F.lbSize.Text, F.BCColor}))
            ' Only the prefix is checked here; the last test asserts the full pattern.
            Assert.StartsWith("Volume Type", My.MySettings.Default.Drive)
        End Using
    End Sub

    <Fact>
    Sub FirstStart_NoClosesTheCalculator_AndKeepsTheStoredType()
        Forget()
        ' Seeds a type string so the test can show that declining leaves it unchanged.
        My.MySettings.Default.Type = "K30R085"
        My.MySettings.Default.Save()
        Using c As New Calculator("No")
            Assert.True(c.Ended)
        End Using
        ' Reload re-reads the persisted settings, so the assertion sees what was saved rather than
        ' in-memory values.
        My.MySettings.Default.Reload()
        ' After declining, Drive stays empty while the seeded Type survives.
        Assert.Equal({"", "K30R085"}, {My.MySettings.Default.Drive, My.MySettings.Default.Type})
    End Sub

    <Fact>
    Sub LaterStartSkipsTheNoticeAndRestoresTheSavedType()
        ' Opening and disposing at once leaves a saved state for the plain start below.
        Using c = FirstStart()
        End Using
        My.MySettings.Default.Reload()
        Using c As New Calculator()
            Assert.Equal("表示の大きな電卓_VB.NET 10", c.Get(Function() F.Text & " " & F.lbDigits.Text))
        End Using
        Using c = FirstStart()
            ' The second argument answers the prompt that this menu click raises.
            c.Run(Sub() F.数式計算ToolStripMenuItem.PerformClick(), "Yes")
            c.Run(Sub() F.有効８桁ToolStripMenuItem.PerformClick())
            c.Run(Sub() F.GradianToolStripMenuItem.PerformClick())
            c.Run(Sub() F.黄ToolStripMenuItem.PerformClick())
        End Using
        My.MySettings.Default.Reload()
        Using c As New Calculator()
            Assert.Empty(c.Said)
            ' Each value mirrors a menu choice made above; "Exec" appears in the combo after the
            ' 数式計算 switch.
            Assert.Equal({"数式計算", "8", "Gradian", "100%", "8", "Exec"},
                         c.Get(Function() {F.lbMode.Text, F.lbDigits.Text, F.lbAngle.Text, F.lbSize.Text, F.BCColor, F.cmbEqual.Text}))
        End Using
    End Sub

    <Fact>
    Sub ExitSavesTheTypeStringAndTheAcceptedDrive()
        Using c = FirstStart()
            c.Run(Sub() F.キーボード専用ToolStripMenuItem.PerformClick())
            c.Run(Sub() F.青ToolStripMenuItem.PerformClick())
            c.Run(Sub() F.RadianToolStripMenuItem.PerformClick())
            ' The lambda drives the Adjuster dialog while it is open, setting size 85 and
            ' confirming.
            c.Run(Sub() F.サイズ変更ToolStripMenuItem.PerformClick(), Sub()
                                                                    Dialog(Of Adjuster).nudSize.Value = 85
                                                                    Dialog(Of Adjuster).btnOK.PerformClick()
                                                                End Sub)
            c.Run(Sub() F.終了ToolStripMenuItem.PerformClick())
            Assert.True(c.Ended)
        End Using
        My.MySettings.Default.Reload()
        ' This is the same string the second test seeds.
        Assert.Equal("K30R085", My.MySettings.Default.Type)
        ' The accepted drive has the form "Volume Type", digits, ", Serial " and eight uppercase
        ' hex digits.
        Assert.Matches("^Volume Type\d+, Serial [0-9A-F]{8}$", My.MySettings.Default.Drive)
    End Sub
End Class
