' The device link, through clsFTC and the main form's own handlers.
Public Class DeviceLinkTests

    ''' <summary>
    ''' The expected labels match the device's default pages: signal 250, LED 20, output 120, probe
    ''' efficiency 85 shown as 0.85, LED efficiency 92, board 31.
    ''' </summary>
    Public Sub LiveReadingsFromTheDevice()
        Dim f As TemperatureDisplay = ConnectDevice()
        Check.IsTrue(f.SerialPort1.BaudRate = 19200 And f.MNsettings.Enabled And f.MNFactorySettings.Enabled, "port open, menus on")
        ' The device keeps its raw value within 5 of 25 °C, which is ±0.05 °C, so 0.06 covers that
        ' jitter.
        Check.IsTrue(WaitFor(Function() f.LabelSignal.Text = "250" AndAlso IsNumeric(f.LabelTemp.Text) AndAlso Math.Abs(CDbl(f.LabelTemp.Text) - 25) < 0.06), "temperature and signal shown")
        Check.AreEqual("20", f.LabelLED.Text)
        Check.AreEqual("120", f.LabelOutputPw.Text)
        Check.AreEqual("0.85", f.LabelProbeEfficiency.Text.Trim())
        Check.AreEqual("92", f.LabelLedEfficiency.Text)
        Check.AreEqual("Channel # " & SaveChannelNum, f.ToolStripStatusChanNum.Text)
        Check.AreEqual("Board T° 31.00", f.ToolStripStatusBoardT.Text)
    End Sub

    ''' <summary>
    ''' Choosing Close turns the menus off; choosing a port name that cannot be opened must raise
    ''' exactly one dialog and leave the port closed.
    ''' </summary>
    Public Sub CloseAndVanishedPort()
        Dim f As TemperatureDisplay = ConnectDevice()
        f.mnPortsList.SelectedItem = "Close"
        Check.IsFalse(f.SerialPort1.IsOpen Or f.MNsettings.Enabled, "port closed, menus off")
        f.mnPortsList.Items.Add("/dev/ttyUSB7")
        Check.AreEqual(1, Dialogs(Sub() f.mnPortsList.SelectedItem = "/dev/ttyUSB7"))
        Check.IsFalse(f.SerialPort1.IsOpen Or f.MNsettings.Enabled, "still closed")
    End Sub

    Public Sub PacketsAreVerifiedAndDecoded()
        Dim f As TemperatureDisplay = ConnectPeer()
        SendPacket(20, 4, 5, 1, 2, 3, 4)
        ' Page 4 carries channel 5, then serial bytes 1, 2, 3, 4 low byte first, giving &H4030201.
        Check.IsTrue(WaitFor(Function() SaveSeriNum = &H4030201 And SaveChannelNum = 5), "serial number page")
        ' Dropped: an all-zero packet, a page above 8, a channel above 32.
        Peer.Write(New Byte(11) {}, 0, 12)
        Pause(100)
        SendPacket(99, 9, 1, 2, 3, 4, 5)
        ' Channel 33 is above FactoryChn (32) and page 9 is above 8; the 99 °C of the page-9
        ' packet must not replace 20 either.
        SendPacket(20, 4, 33, 9, 9, 9, 9)
        Pause(300)
        Check.IsTrue(TempC = 20 And SaveChannelNum = 5 And SaveSeriNum = &H4030201, "bad packets dropped")
        ' LED hours: 1/8 h and 1/32 h counts over pages 2, 5 and 6.
        SendPacket(20, 2, 4, 1, 0, &H28, &H8)
        SendPacket(20, 5, 1, &H12, 1, 67, 65)
        SendPacket(20, 6, 0, &H51, 3, 66, 65)
        Check.IsTrue(WaitFor(Function() SensorModeNum = &H351), "page 6")
        ' HoursL is built from page 5 byte 7 (1) and page 2 byte 10 (&H28), giving 65536 + &H2800
        ' eighths; HoursH comes from page 6 byte 7 (0) and page 2 byte 11 (8), giving 2048
        ' thirty-seconds, or 64 h.
        Check.AreEqual((65536 + &H2800) \ 8, SaveLEDhourL)
        Check.AreEqual(64, SaveLEDhourH)
        Check.IsTrue(ProdNum = &H112 And ProdVer = 67 And ProdRev = 65, "ASY number")
    End Sub

    Public Sub WeakSignalShowsNA()
        Dim f As TemperatureDisplay = ConnectPeer()
        Dim colours As New List(Of Color)
        For Each signal As Byte In {5, 6}
            SendPacket(21, 0, 20, 0, 30, signal, 0)
            Check.IsTrue(WaitFor(Function() f.LabelTemp.Text = "NA" And f.LabelSignal.Text = CStr(signal)), "NA below 10")
            colours.Add(f.LabelTemp.BackColor)
        Next
        ' Both weak packets show NA, but with different back colours, one of them red, which is
        ' how the flashing is seen.
        Check.IsTrue(colours.Contains(Color.Red) And colours(0) <> colours(1), "flashes red")
        SendPacket(21, 0, 20, 0, 30, 30, 0)
        Check.IsTrue(WaitFor(Function() f.LabelSignal.BackColor = Color.Orange), "orange from 10 to 49")
    End Sub

    Public Sub CalibrationTableReply()
        Dim f As TemperatureDisplay = ConnectPeer()
        ' A failed load (status 1) shows a message; after either reply the readings go on.
        For Each status As Byte In {1, 0}
            ' As callFileDialog leaves it after sending the table.
            RcvMode = RcvGetResponse
            f.SerialPort1.ReceivedBytesThreshold = 4
            Peer.Write(New Byte() {&HEB, &HF0, status, 0}, 0, 4)
            ' The dialog count must equal status: one message for 1, none for 0.
            Check.AreEqual(CInt(status), Dialogs(Sub() WaitFor(Function() False, 500)))
            Check.IsTrue(WaitFor(Function() RcvMode = RcvNormal), "normal mode again")
            ' 12 is the packet length, so the threshold must be back from 4 to 12.
            Check.AreEqual(12, f.SerialPort1.ReceivedBytesThreshold)
            SendPacket(22.5 + status, 1, 28, 0, 0, 0, 0)
            Check.IsTrue(WaitFor(Function() TempC = 22.5 + status), "readings go on")
        Next
    End Sub

    Public Sub VersionRepliesAndNoReply()
        Dim f As TemperatureDisplay = ConnectPeer()
        Dim answer As New Thread(Sub()
                                     For Each reply As Byte() In {New Byte() {&HEB, &HF0, &H45, 0, 66, 65}, New Byte() {&HEB, &HF0, 3, 2, 65, 66}}
                                         ' Each reply waits for the three-byte request; the table
                                         ' version is asked first, so its reply goes first.
                                         ReadFromProgram(3)
                                         Peer.Write(reply, 0, 6)
                                     Next
                                 End Sub)
        answer.Start()
        Dim summary As String = f.GetDeviceSummary()
        answer.Join()
        Check.IsTrue(summary.Contains("Table Version... SCL-0045B-A" & vbCrLf & "Firmware Version... SCC-0203A-B"), summary)
        ' Without an answer, each version read times out after 100 ms, and the summary must then
        ' drop both version lines.
        Check.IsFalse(f.GetDeviceSummary().Contains("Version"), "no reply, no version lines")
        Check.AreEqual(RcvNormal, RcvMode)
    End Sub

    Public Sub ZeroAndSpanFrames()
        Dim f As TemperatureDisplay = ConnectPeer()
        Zero_Offset = -2732
        Forms.frmZeroSpan.Show()
        Forms.frmZeroSpan.TxtZero.Text = "10"
        Forms.frmZeroSpan.TxtSpan.Text = "300"
        Forms.frmZeroSpan.Command1.PerformClick()
        ' Zero 10 gives 10*10 - (-2732) = 2832 = &H0B10, and span 300 gives 3000 = &H0BB8, each
        ' sent low byte first.
        Check.AreEqual("EF-E1-05-10-0B-EF-D1-05-B8-0B", BitConverter.ToString(ReadFromProgram(10)))
        Forms.frmZeroSpan.Show()
        Forms.frmZeroSpan.TxtZero.Text = "ten"
        Forms.frmZeroSpan.Command1.PerformClick()
        ' A non-numeric zero must send nothing; the pause gives any stray bytes time to arrive.
        Pause(200)
        Check.AreEqual(0, Peer.BytesToRead)
    End Sub
End Class
