' The Factory Settings menu's forms against the device stand-in, through their handlers.
Public Class FactoryTests

    Public Sub SensorOffsetReachesTheDevice()
        ConnectDevice()
        Forms.FrmSensorOffset.Show()
        Forms.FrmSensorOffset.TxtOffset.Text = "0.25"
        Forms.FrmSensorOffset.Command1.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveOfSnsr = 152), "offset byte 152 came back")
        ' Showing the form again reloads the box from the saved byte, so the text proves the round
        ' trip.
        Forms.FrmSensorOffset.Show()
        Check.AreEqual("0.25", Forms.FrmSensorOffset.TxtOffset.Text)
        Forms.FrmSensorOffset.Close()
    End Sub

    Public Sub SensorOffsetConversionAndRange()
        ConnectPeer()
        ' 127 is the zero offset, so the form first shows 0.00.
        SaveOfSnsr = 127
        ' -1.27 and 1.28 map to 127 - 127 = 0 and 127 + 128 = 255, the ends of the byte. 1.29
        ' would need 256 and must send nothing.
        For Each entry As String In {"-1.27", "1.28", "1.29"}
            Forms.FrmSensorOffset.Show()
            If entry = "-1.27" Then Check.AreEqual("0.00", Forms.FrmSensorOffset.TxtOffset.Text)
            Forms.FrmSensorOffset.TxtOffset.Text = entry
            Forms.FrmSensorOffset.Command1.PerformClick()
        Next
        ' Two five-byte commands are expected, ending in 00 and FF, one for each entry in range.
        Check.AreEqual("EF-45-05-03-00-EF-45-05-03-FF", BitConverter.ToString(ReadFromProgram(10)))
        ' The pause lets any late write from the 1.29 entry arrive before the empty-buffer check.
        Pause(300)
        Check.AreEqual(0, Peer.BytesToRead)
    End Sub

    Public Sub CurrentLoopKeepsTheSensorOffset()
        ConnectDevice()
        ' The offset is captured before the write, so the loop adjustment must leave it unchanged.
        Dim offset As Integer = SaveOfSnsr
        Forms.frmCurrentLoop.Show()
        Forms.frmCurrentLoop.Txt20mA.Text = "50000"
        Forms.frmCurrentLoop.Txt4mA.Text = "9000"
        Forms.frmCurrentLoop.Command1.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveAdjLp20mA = 50000 And SaveAdjLp4mA = 9000), "adjustments came back")
        Check.AreEqual(offset, SaveOfSnsr)
    End Sub

    Public Sub SerialNoKeepsTheChannel()
        ConnectDevice()
        ' The channel is captured before the write, so the serial number write must leave it
        ' unchanged.
        Dim channel As Integer = SaveChannelNum
        Forms.SerialNo.Show()
        Forms.SerialNo.TxtSerial.Text = "3000000001"
        Forms.SerialNo.Command1.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveSeriNum = 3000000001UL), "serial no. came back")
        Check.AreEqual(channel, SaveChannelNum)
    End Sub

    Public Sub PartAndModelNumbers()
        Dim f As TemperatureDisplay = ConnectDevice()
        Forms.frmPnMn.Show()
        Forms.frmPnMn.TxtAsyNo.Text = "0abc"
        Forms.frmPnMn.TxtAsyVer.Text = "D"
        Forms.frmPnMn.TxtFgaNo.Text = "0def"
        Forms.frmPnMn.TxtFgaRev.Text = "G"
        Forms.frmPnMn.Command1.PerformClick()
        ' The leading 0abc is read as hex, &HABC. The summary prints it back as four lowercase
        ' digits followed by the version and revision letters.
        Check.IsTrue(WaitFor(Function() ProdNum = &HABC And SensorModeNum = &HDEF), "numbers came back")
        Dim summary As String = f.GetDeviceSummary()
        Check.IsTrue(summary.Contains("ASY-0abcD-A") And summary.Contains("FGA-0defB-G"), summary)
    End Sub

    Public Sub NonNumericEntriesSendNothing()
        ConnectPeer()
        ' Each box sits on a different form, and its Command1 is found by name. The FGA version
        ' box is left blank rather than given letters.
        For Each box As TextBox In {Forms.frmCurrentLoop.Txt4mA, Forms.SerialNo.TxtSerial, Forms.frmPnMn.TxtFgaVer}
            box.FindForm().Show()
            box.Text = If(box.Name = "TxtFgaVer", "", "zz")
            CType(box.FindForm().Controls("Command1"), Button).PerformClick()
        Next
        ' A probe efficiency limit above the byte's 2.55 %.
        Forms.frmProbeEfficiency.Show()
        Forms.frmProbeEfficiency.TextProbeEfficiency.Text = "5"
        Forms.frmProbeEfficiency.Command1.PerformClick()
        Pause(300)
        Check.AreEqual(0, Peer.BytesToRead)
    End Sub

    Public Sub UVLEDHoursClear()
        ConnectDevice()
        Check.IsTrue(WaitFor(Function() SaveLEDhourL > 0 And SaveLEDhourH > 0), "hours from the device")
        Forms.frmUVLEDHours.Show()
        ' The label shows the low part as a plain number.
        Check.AreEqual(CStr(SaveLEDhourL), Forms.frmUVLEDHours.LabelHourL.Text)
        Forms.frmUVLEDHours.Command2.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveLEDhourL = 0 And SaveLEDhourH = 0), "both cleared")
    End Sub

    Public Sub BoardTempCompAt350nW()
        Dim f As TemperatureDisplay = ConnectPeer()
        ' The set power is fixed first, so the expected bytes are checked at a known power.
        SaveSetPwr = 350
        f.MNtempon.PerformClick()
        ' On and Off each send five bytes that differ only in the last one. The two items also
        ' uncheck each other.
        Check.AreEqual("20-45-05-01-5E", BitConverter.ToString(ReadFromProgram(5)))
        Check.IsTrue(f.MNtempon.Checked And Not f.MNtempoff.Checked, "On checked")
        f.MNtempoff.PerformClick()
        Check.AreEqual("20-45-05-01-5C", BitConverter.ToString(ReadFromProgram(5)))
        Check.IsTrue(f.MNtempoff.Checked And Not f.MNtempon.Checked, "Off checked")
    End Sub

    Public Sub ProbeEfficiencyOutputReachesTheDevice()
        ConnectDevice()
        Forms.frmProbeEfficiency.Show()
        Forms.frmProbeEfficiency.TxtOutput.Text = "150"
        ' 1.5 stays under the 2.55 limit that makes the other test send nothing.
        Forms.frmProbeEfficiency.TextProbeEfficiency.Text = "1.5"
        Forms.frmProbeEfficiency.Command1.PerformClick()
        Check.IsTrue(WaitFor(Function() SaveOutputPw = 150), "LED output came back")
    End Sub
End Class
