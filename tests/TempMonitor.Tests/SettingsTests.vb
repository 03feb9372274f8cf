' The Settings menu's forms against the device stand-in, through their own handlers.
Public Class SettingsTests

    Public Sub AveragingNoReachesTheDevice()
        ConnectDevice()
        Forms.frmAvgNo.Show()
        Forms.frmAvgNo.TxtAvg.Text = "7"
        Forms.frmAvgNo.Command1.PerformClick()
        ' The value returns through the device's pages.
        Check.IsTrue(WaitFor(Function() SaveAveNmb = 7), "averaging 7 came back")
        ' Showing the form again reloads the box from SaveAveNmb.
        Forms.frmAvgNo.Show()
        Check.AreEqual("7", Forms.frmAvgNo.TxtAvg.Text)
        Forms.frmAvgNo.Close()
    End Sub

    Public Sub ProbeOffsetNoKeepsTheAveraging()
        ConnectDevice()
        ' Captured so the probe offset write can be seen to leave the averaging unchanged.
        Dim averaging As Integer = SaveAveNmb
        Forms.frmCaliNo.Show()
        Forms.frmCaliNo.TxtCali.Text = "3"
        Forms.frmCaliNo.Command1.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveOfstPb = 3), "probe offset 3 came back")
        Check.AreEqual(averaging, SaveAveNmb)
    End Sub

    Public Sub ChannelNoShownInTheStatusBar()
        Dim f As TemperatureDisplay = ConnectDevice()
        ' 33 is refused, so the status bar keeps 12 from the step before.
        For Each channel As String In {"12", "33", "1"}
            Forms.frmChnNo.Show()
            Forms.frmChnNo.TxtChn.Text = channel
            Forms.frmChnNo.Command1.PerformClick()
            ' This is a fixed pause, not WaitFor, because for 33 the expected state is no change.
            Pause(1500)
            Check.AreEqual("Channel # " & If(channel = "33", "12", channel), f.ToolStripStatusChanNum.Text)
        Next
    End Sub

    Public Sub NonNumericEntriesSendNothing()
        ConnectPeer()
        ' One box from each Settings form. Each handler must reject x before sending anything.
        For Each box As TextBox In {Forms.frmAvgNo.TxtAvg, Forms.frmCaliNo.TxtCali, Forms.frmChnNo.TxtChn, Forms.FrmPowerSetting.TxtPwr}
            box.FindForm().Show()
            box.Text = "x"
            CType(box.FindForm().Controls("Command1"), Button).PerformClick()
        Next
        ' The pause gives any write time to arrive on Peer.
        Pause(300)
        Check.AreEqual(0, Peer.BytesToRead)
    End Sub

    Public Sub ZeroAndSpanReachTheDevice()
        ConnectDevice()
        For Each entry As String() In {New String() {"5", "250"}, New String() {"0", "300"}}
            Forms.frmZeroSpan.Show()
            Forms.frmZeroSpan.TxtZero.Text = entry(0)
            Forms.frmZeroSpan.TxtSpan.Text = entry(1)
            Forms.frmZeroSpan.Command1.PerformClick()
            ' Zero is stored as tenths plus 2732, and span as tenths. 5 and 250 give 2782 and
            ' 2500.
            Check.IsTrue(WaitFor(Function() SaveZero = CInt(entry(0)) * 10 + 2732 And SaveSpan = CInt(entry(1)) * 10), "zero and span came back")
            Forms.frmZeroSpan.Show()
            ' The form shows the values back in degrees.
            Check.IsTrue(Forms.frmZeroSpan.TxtZero.Text = entry(0) And Forms.frmZeroSpan.TxtSpan.Text = entry(1), "the form shows them")
            Forms.frmZeroSpan.Close()
        Next
    End Sub

    Public Sub PowerSettingReachesTheDevice()
        Dim f As TemperatureDisplay = ConnectDevice()
        For Each power As Integer In {200, 350}
            Forms.FrmPowerSetting.Show()
            Forms.FrmPowerSetting.TxtPwr.Text = CStr(power)
            Forms.FrmPowerSetting.Command1.PerformClick()
            Check.IsTrue(WaitFor(Function() SaveSetPwr = power), power & " nW came back")
        Next
        ' The summary reports the last power set, 350.
        Check.IsTrue(f.GetDeviceSummary().Contains("Default Power ... 350 nW"), "summary")
    End Sub

    Public Sub PowerBetweenStepsKeepsTheMode()
        ConnectPeer()
        Forms.FrmPowerSetting.Show()
        ' The 3 mA option with 60 nW, a power between steps. The expected command checks that the
        ' mode is kept.
        Forms.FrmPowerSetting.Option3mA.Checked = True
        Forms.FrmPowerSetting.TxtPwr.Text = "60"
        Forms.FrmPowerSetting.Command1.PerformClick()
        Check.AreEqual("EF-45-05-01-04", BitConverter.ToString(ReadFromProgram(5)))
    End Sub

    Public Sub LoadCalTableWithoutAPort()
        Dim f As TemperatureDisplay = MainForm()
        f.mnPortsList.SelectedItem = "Close"
        Dim table As String = Path.Combine(Path.GetTempPath(), "tempmonitor-test.dat")
        ' A table file of 196 zero bytes.
        File.WriteAllBytes(table, New Byte(195) {})
        ' Dialogs types the path into the file dialog and opens it. Exactly one dialog appears.
        Check.AreEqual(1, Dialogs(Sub() f.callFileDialog(), table))
        ' With the port closed nothing is sent, the menu comes back on and the receive mode is
        ' normal.
        Check.IsTrue(f.MainMenuOn And RcvMode = RcvNormal, "nothing sent, the menu comes back")
    End Sub

    Public Sub SoftwareOptionsSetTheRefresh()
        Dim f As TemperatureDisplay = MainForm()
        ' The input box's 250 becomes Timer1's interval in ms.
        Check.AreEqual(1, Dialogs(Sub() f.MNSWOptions.PerformClick(), "250"))
        Check.AreEqual(250, f.Timer1.Interval)
        Dialogs(Sub() f.MNSWOptions.PerformClick(), "soon")
        ' A non-numeric answer leaves the interval at 100.
        Check.AreEqual(100, f.Timer1.Interval)
    End Sub
End Class
