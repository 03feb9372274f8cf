' Login, About, Device Information and Data Log.
Public Class HelpToolsLogTests

    ''' <summary>
    ''' Types an entry on the login form and presses its OK button. Shared by the layout checks.
    ''' </summary>
    Private Sub Login(ByVal entry As String)
        Forms.frmLogin.Show()
        Forms.frmLogin.TxtPassword.Text = entry
        Forms.frmLogin.Command1.PerformClick()
    End Sub

    Public Sub LoginChoosesTheLayout()
        Dim f As TemperatureDisplay = MainForm()
        ' Starts from the anonymous layout with no password level, so each login's effect shows on
        ' its own.
        f.SetGUIType(0)
        password = 0
        Login("user")
        ' A user login sets level 1 and shows only the Settings menu.
        Check.IsTrue(f.MNsettings.Available And Not f.MNFactorySettings.Available And password = 1, "user layout")
        Login("factory")
        ' A factory login sets level 6, adds the factory frames and grows the window to 600.
        Check.IsTrue(f.MNFactorySettings.Available And f.FrameUMonitor.Visible And f.FrameTimeDecay.Visible And f.Height = 600 And password = 6, "factory layout")
        f.SetGUIType(0)
        password = 0
        For Each wrong As String In {"guess", ""}
            ' Each wrong or empty entry raises exactly one message box, which Dialogs closes.
            Check.AreEqual(1, Dialogs(Sub() Login(wrong)))
            Check.IsTrue(Not f.MNsettings.Available And password = 0, "wrong password changes nothing")
        Next
        Forms.frmLogin.Close()
    End Sub

    Public Sub AboutShowsTheVersion()
        Forms.frmAbout.Show()
        Check.IsTrue(Forms.frmAbout.Label1.Text.Contains("Version 1.0.0.0"), Forms.frmAbout.Label1.Text)
        Forms.frmAbout.Command1.PerformClick()
    End Sub

    Public Sub DeviceSummaryLinesFromTheSavedFields()
        Dim f As TemperatureDisplay = MainForm()
        ' With the port closed, the summary has no version lines.
        f.mnPortsList.SelectedItem = "Close"
        SaveSeriNum = 2210345
        ' ProdVer 67 and ProdRev 65 are the ASCII letters C and A. ProdNum prints as four hex
        ' digits, 0112.
        ProdNum = &H112 : ProdVer = 67 : ProdRev = 65
        ' Zero prints as (SaveZero + Zero_Offset) / 10 = (2782 - 2732) / 10 = 5. Span prints as
        ' 3000 / 10 = 300.
        SaveZero = 2782 : Zero_Offset = -2732 : SaveSpan = 3000
        ' 152 prints as 0.25 ºC, the same byte the offset form writes.
        SaveOfSnsr = 152
        SaveLEDhourL = 1280
        Dim summary As String = f.GetDeviceSummary()
        For Each line As String In {"Serial No... 2210345", "Part No... ASY-0112C-A", "Zero... 5 ºC", "Span... 300 ºC", "Converter Offset ... 0.25 ºC", "UV LED Lifetime (1-30 mA) ... 1280 hours"}
            ' Each line is bounded by line breaks, so it cannot match inside a longer line.
            Check.IsTrue(summary.Contains(vbCrLf & line & vbCrLf), line)
        Next
        Check.IsFalse(summary.Contains("Version"), "no versions without a port")
        f.MNDeviceSummary.PerformClick()
        Check.IsTrue(WaitFor(Function() Forms.frmDevSummary.TxtSummary.Text.Contains("Serial No... 2210345")), "frmDevSummary shows it")
        Forms.frmDevSummary.Close()
    End Sub

    Private Function LogRows(ByVal file As String, ByVal interval As String, ByVal samples As String) As String()
        Forms.frmDataLog.Show()
        Forms.frmDataLog.tboxInterval.Text = interval
        Forms.frmDataLog.tboxDuration.Text = samples
        ' StartLog takes the file directly and skips the save dialog.
        Forms.frmDataLog.StartLog(file)
        ' The start button comes back enabled when the run ends. 6 samples at 0.5 s need about 3
        ' s.
        Check.IsTrue(WaitFor(Function() Forms.frmDataLog.butStartLog.Enabled, 8000), "log done")
        Return IO.File.ReadAllLines(file)
    End Function

    Public Sub DataLogWritesTheSamples()
        ConnectDevice()
        password = 0
        Dim file As String = Path.Combine(Path.GetTempPath(), "tempmonitor-test.xls")
        Dim rows() As String = LogRows(file, "0.5", "6")
        ' One header row plus one row for each of the 6 samples.
        Check.AreEqual(7, rows.Length)
        Check.IsTrue(rows(0).StartsWith("Period" & vbTab & "Date" & vbTab & "Time" & vbTab & "T[C]" & vbTab & "Pwr[nW]"), rows(0))
        For Each row As String In rows.Skip(1)
            Check.IsTrue(Math.Abs(CDbl(row.Split(vbTab)(3)) - 25) < 0.06 And CInt(row.Split(vbTab)(4)) = 250, row)
        Next
        Check.AreEqual("6", Forms.frmDataLog.tboxDuration.Text)
        ' Level 6 adds the factory columns to the header and rows.
        password = 6
        rows = LogRows(file, "0.5", "2")
        Check.IsTrue(rows(0).Contains("Tdk[us]") And rows(0).Contains("U Monitor"), rows(0))
        Check.AreEqual("2.50", rows(1).Split(vbTab)(10).Trim())
        ' The level is module state shared by every test, so it is reset here.
        password = 0
    End Sub

    Public Sub DataLogPauseAndBadEntry()
        ConnectDevice()
        Dim file As String = Path.Combine(Path.GetTempPath(), "tempmonitor-test.xls")
        Forms.frmDataLog.Show()
        Forms.frmDataLog.tboxInterval.Text = "0.2"
        ' 0.2 s × 100 samples is about 20 s, so the run is still going when paused.
        Forms.frmDataLog.tboxDuration.Text = "100"
        Forms.frmDataLog.StartLog(file)
        Pause(1000)
        Forms.frmDataLog.butPause.PerformClick()
        Dim rows As Integer = IO.File.ReadAllLines(file).Length
        Pause(1000)
        ' No rows are added while paused.
        Check.AreEqual(rows, IO.File.ReadAllLines(file).Length)
        Check.IsTrue(Forms.frmDataLog.butStartLog.Enabled And Forms.frmDataLog.tboxInterval.Enabled, "start again")
        Forms.frmDataLog.tboxInterval.Text = "soon"
        ' A non-numeric interval raises one message box and starts no timer.
        Check.AreEqual(1, Dialogs(Sub() Forms.frmDataLog.butStartLog.PerformClick()))
        Check.IsFalse(MainForm().Timer2.Enabled, "nothing started")
        Forms.frmDataLog.Close()
    End Sub
End Class
