' Main window of a serial-port temperature instrument: it chooses and opens a COM port, receives
' 12-byte packets, checks and decodes them into shared module-level values, then shows them and
' can log them to a tab-separated file. Data_Received runs on the port's receive thread, fills
' RX_Mem through FTC, passes it to VerifyData and NormalDataUpdate, and raises
' NormalDataShowUpdate; Timer1 on the UI thread polls that flag and calls DoNormalDataShow. Timer2
' appends one row per tick to the writer that FileOperation opens, counting logCount down to zero.
' RcvMode tells Data_Received whether a normal packet, a version reply read elsewhere, or a
' calibration-table acknowledgment is expected; the calibration upload and GetFWVer also raise
' ReceivedBytesThreshold, which must return to SerRXNumBytes before normal packets arrive. Port
' items MNcom1 to MNcom8 map to indices 0 to 7 through ComNo and ComOpen, while the ports combo
' box opens names directly.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Threading
Friend Class TemperatureDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Packet and version reads over SerialPort1 go through this object: GetFTCPacket in
    ''' Data_Received, GetSerPortBytes in GetFWVer, and the version queries behind the menus and the
    ''' device summary.
    ''' </summary>
    Private FTC As New clsFTC

    Private Const RXCHBYTE As Integer = 12
    Private Const RXBYTEMAX As Integer = 56
    ''' <summary>
    ''' Declared for indices 0 to 56, but Data_Received and GetFWVer replace the whole array with
    ''' the buffer the FTC reads return; VerifyData and NormalDataUpdate then index bytes 0 to 11,
    ''' so a shorter buffer ends in an index error that their handlers catch.
    ''' </summary>
    Private RX_Mem(RXBYTEMAX) As Byte

    ''' <summary>
    ''' Raw-count offset chosen by GetTableType from the status byte; the log writes (TempDt -
    ''' Temp_Offset) / 100, so raw 29816 with the default 27316 logs 25.00. The FTCHA check in
    ''' VerifyData also uses it.
    ''' </summary>
    Private Temp_Offset As Double = 0
    Private TempUnit As Char

    Private Const AVERAGE_NUM As Integer = 1

    ''' <summary>
    ''' Flips on every display refresh while the signal is below 10, so the four value labels
    ''' alternate between red and the form colour and appear to flash.
    ''' </summary>
    Private BrushNoPwr As Boolean = True
    ''' <summary>
    ''' Menu index of the chosen port: 0 to 7 for MNcom1 to MNcom8, -1 after Disconnect; ComOpen
    ''' turns it into a port name.
    ''' </summary>
    Public ComNo As Integer = 0
    Public openFileDialog As New OpenFileDialog()
    ''' <summary>
    ''' Log writer opened by FileOperation for a new run and closed by it on stop; Timer2_Tick
    ''' writes to it on every tick, so Timer2 may only run while it is open.
    ''' </summary>
    Dim FileNum As IO.StreamWriter
    Dim FaultCount As Integer = 0
    Dim MessageCount As Integer = 20
    Dim PrevPage As Integer = 0
    ''' <summary>
    ''' While True, the next FileOperation(True) deletes and recreates LogFile and writes the
    ''' header; FileOperation then clears it, so later starts skip the file creation and only
    ''' advance period.
    ''' </summary>
    Public newFile As Boolean = True
    ''' <summary>
    ''' Countdowns of samples still logged or shown as "NA" after a weak signal.
    ''' </summary>
    Dim throwCountLog As Integer = 0
    ''' <summary>
    ''' throwCountShow counts display refreshes and is reloaded to 18; throwCountLog counts Timer2
    ''' ticks and is reloaded to 12 or 6.
    ''' </summary>
    Dim throwCountShow As Integer = 0
    ''' <summary>
    ''' Starts with one element; UpdateChartData only ReDims it when it is Nothing, so each call
    ''' overwrites its single slot.
    ''' </summary>
    Private arrTemp() As Double = New Double(0) {}
    Private maxElements As Double


    Public Sub MNavg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmAvgNo.Show()
    End Sub


    Public Sub MNcali_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcali.Click
        frmCaliNo.Show()
    End Sub

    ''' <summary>
    ''' Port items act as a radio group: the clicked one is checked and every other item, Disconnect
    ''' included, is cleared, then ComOpen reopens SerialPort1 by that item's text. MNcom2 to MNcom8
    ''' repeat this pattern with indices 1 to 7.
    ''' </summary>
    Public Sub MNcom1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom1.Click
        MNcom1.Checked = True
        MNcom2.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 0
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom2.Click
        MNcom2.Checked = True
        MNcom1.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 1
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom3.Click
        MNcom3.Checked = True
        MNcom1.Checked = False
        MNcom2.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 2
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom4.Click
        MNcom4.Checked = True
        MNcom1.Checked = False
        MNcom2.Checked = False
        MNcom3.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 3
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom5.Click
        MNcom5.Checked = True
        MNcom1.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom2.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 4
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom6.Click
        MNcom6.Checked = True
        MNcom1.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom2.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 5
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom7.Click
        MNcom7.Checked = True
        MNcom1.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom2.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = False
        ComNo = 6
        ComOpen(ComNo)
    End Sub

    Public Sub MNcom8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNcom8.Click
        MNcom8.Checked = True
        MNcom1.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom2.Checked = False
        MNDisconnect.Checked = False
        ComNo = 7
        ComOpen(ComNo)
    End Sub

    ''' <summary>
    ''' A ComNo of -1 makes ComOpen close the current port and open nothing, so the menu ends with
    ''' only Disconnect checked.
    ''' </summary>
    Private Sub MNDisconnect_Click(sender As System.Object, e As System.EventArgs) Handles MNDisconnect.Click
        MNcom1.Checked = False
        MNcom2.Checked = False
        MNcom3.Checked = False
        MNcom4.Checked = False
        MNcom5.Checked = False
        MNcom6.Checked = False
        MNcom7.Checked = False
        MNcom8.Checked = False
        MNDisconnect.Checked = True
        ComNo = -1
        ComOpen(ComNo)
    End Sub

    Public Sub FactoryInterface(ByVal enable As Boolean)
        MNFactorySettings.Visible = enable
    End Sub

    Public Sub MNloop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNloop.Click
        frmCurrentLoop.Show()
    End Sub

    Public Sub MNoffset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNoffset.Click
        FrmSensorOffset.Show()
    End Sub

    Public Sub MNpower_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FrmPowerSetting.Show()
    End Sub

    Public Sub MNzero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNzero.Click
        frmZeroSpan.Show()
    End Sub
    ''' <summary>
    ''' Items are tested in order and later matches overwrite earlier ones, so the highest checked
    ''' index wins; with none checked, as after Disconnect, the result stays -1.
    ''' </summary>
    Private Function GetCurrentPortIndex() As Integer
        Dim ret As Integer = -1
        If MNcom1.Checked Then ret = 0
        If MNcom2.Checked Then ret = 1
        If MNcom3.Checked Then ret = 2
        If MNcom4.Checked Then ret = 3
        If MNcom5.Checked Then ret = 4
        If MNcom6.Checked Then ret = 5
        If MNcom7.Checked Then ret = 6
        If MNcom8.Checked Then ret = 7
        Return ret
    End Function

    ''' <summary>
    ''' The checked index is read before SetPortsMenuItems, because that rescan closes the port and
    ''' leaves every relabelled item unchecked. Only the position is kept, so the port reopened is
    ''' whichever name the rescan placed at that index; with no port checked the items are refreshed
    ''' and nothing is reopened.
    ''' </summary>
    Private Sub MNports_Click(sender As System.Object, e As System.EventArgs) Handles MNports.Click
        Dim ii As Integer = GetCurrentPortIndex()
        SetPortsMenuItems()
        If 0 <= ii Then
            Select Case ii
                Case 0
                    MNcom1.Checked = True
                Case 1
                    MNcom2.Checked = True
                Case 2
                    MNcom3.Checked = True
                Case 3
                    MNcom4.Checked = True
                Case 4
                    MNcom5.Checked = True
                Case 5
                    MNcom6.Checked = True
                Case 6
                    MNcom7.Checked = True
                Case 7
                    MNcom8.Checked = True
            End Select
            ComNo = ii
            ComOpen(ComNo)
        End If
    End Sub

    Private Sub MNchannel_Click(sender As System.Object, e As System.EventArgs) Handles MNchannel.Click
        frmChnNo.Show()
    End Sub

    Private Sub MNserial_Click(sender As System.Object, e As System.EventArgs) Handles MNserial.Click
        SerialNo.Show()
    End Sub

    Private Sub MNpn_Click(sender As System.Object, e As System.EventArgs) Handles MNpn.Click
        frmPnMn.Show()
    End Sub

    ''' <summary>
    ''' Does nothing unless a port is open. Clicking toggles this item; checking it clears MNtempon,
    ''' while unchecking it leaves both clear. Bit 1 of SaveSetPwr then follows MNtempon alone, and
    ''' its low byte is sent to the device.
    ''' </summary>
    Private Sub MNtempoff_Click(sender As System.Object, e As System.EventArgs) Handles MNtempoff.Click
        If SerialPort1.IsOpen Then

            If MNtempoff.Checked Then
                MNtempoff.Checked = False
            Else
                MNtempoff.Checked = True
                MNtempon.Checked = False
            End If
            ' Worked example: SaveSetPwr 100 becomes 102 with the bit set (Or 2) and goes back to
            ' 100 when it is cleared (And &HFD).
            If MNtempon.Checked Then
                SaveSetPwr = (SaveSetPwr Or &H2)
            Else
                SaveSetPwr = (SaveSetPwr And &HFD)
            End If
            ' Five-byte frame written straight from the shared TX_Mem buffer: &H20, CommWrMultiEE,
            ' length 5, &H1, then the setting byte.
            TX_Mem(0) = &H20
            TX_Mem(1) = CommWrMultiEE
            TX_Mem(2) = 5
            TX_Mem(3) = &H1

            ' Only the low byte goes out; it carries bit 1.
            TX_Mem(4) = SaveSetPwr And &HFF
            SerialPort1.Write(TX_Mem, 0, 5)

        End If
    End Sub

    ''' <summary>
    ''' Mirror of MNtempoff_Click: checking this clears MNtempoff and sets bit 1 of SaveSetPwr,
    ''' unchecking clears the bit, and the same five-byte frame is sent; nothing happens while the
    ''' port is closed.
    ''' </summary>
    Private Sub MNtempon_Click(sender As System.Object, e As System.EventArgs) Handles MNtempon.Click
        If SerialPort1.IsOpen Then


            If MNtempon.Checked Then
                MNtempon.Checked = False
            Else
                MNtempon.Checked = True
                MNtempoff.Checked = False
            End If
            If MNtempon.Checked Then
                SaveSetPwr = (SaveSetPwr Or &H2)
            Else
                SaveSetPwr = (SaveSetPwr And &HFD)
            End If

            TX_Mem(0) = &H20
            TX_Mem(1) = CommWrMultiEE
            TX_Mem(2) = 5
            TX_Mem(3) = &H1

            TX_Mem(4) = SaveSetPwr And &HFF
            SerialPort1.Write(TX_Mem, 0, 5)

        End If
    End Sub

    Private Sub MNsample_Click(sender As System.Object, e As System.EventArgs) Handles MNsample.Click
        frmSampleTime.Show()
    End Sub

    ''' <summary>
    ''' Asks for a log path, then starts a run only if one is not already running.
    ''' FileOperation(True) must come before Timer2 is enabled, because every tick writes to
    ''' FileNum; choosing a file while a run is active only changes LogFile.
    ''' </summary>
    Private Sub MNstart_Click(sender As System.Object, e As System.EventArgs) Handles MNstart.Click
        Dim saveFile As New SaveFileDialog
        saveFile.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        saveFile.FilterIndex = 1
        saveFile.RestoreDirectory = True


        If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then

            LogFile = saveFile.FileName

            If Not LogFile Is Nothing Then
                MNstop.Checked = False
                If Not MNstart.Checked() Then
                    MNstart.Checked = True
                    FileOperation(True)
                    Timer2.Enabled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only if not already stopped: the log writer is closed and Timer2 disabled, and MNstart
    ''' is unchecked so the next start goes through its guard.
    ''' </summary>
    Private Sub MNstop_Click(sender As System.Object, e As System.EventArgs) Handles MNstop.Click
        MNstart.Checked = False
        If Not MNstop.Checked Then
            MNstop.Checked = True
            FileOperation(False)
            Timer2.Enabled = False
        End If
    End Sub
    Private Sub MNuvled_Click(sender As System.Object, e As System.EventArgs)
        frmUVLEDHours.Show()
    End Sub
    Private Sub ProbeEfficiencyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProbeEfficiencyToolStripMenuItem.Click
        frmProbeEfficiency.Show()
    End Sub

    Private Sub MainMenu1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked

    End Sub

    ''' <summary>
    ''' Table-driven CRC over the first usDataLen bytes of Mem: both registers start at &amp;HFF,
    ''' each byte is XORed into the high register to pick an index, and the two lookup tables supply
    ''' the next register pair. Results leave through Lo and Hi; with usDataLen 0 the loop is
    ''' skipped and both come back as &amp;HFF.
    ''' </summary>
    Private Sub SetCRC(ByRef Mem() As Byte, ByVal usDataLen As Integer, ByRef Lo As Byte, ByRef Hi As Byte)
        Dim i As Integer
        Dim uchCRCHi As Byte = &HFF ' /* high byte of CRC initialized */
        Dim uchCRCLo As Byte = &HFF ' /* low byte of CRC initialized */
        Dim uIndex As Integer ' /* will index into CRC lookup table */

        For i = 0 To usDataLen - 1 '// pass through message buffer
            uIndex = uchCRCHi Xor Mem(i) ' // calculate the CRC
            uchCRCHi = uchCRCLo Xor auchCRCHi(uIndex)
            uchCRCLo = auchCRCLo(uIndex)
        Next i
        Hi = uchCRCHi
        Lo = uchCRCLo
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a secondary thread, not the UI thread, so it only updates shared
    ''' values and the NormalDataShowUpdate flag while Timer1 does the drawing. Any exception is
    ''' reported in a message box and that packet is dropped.
    ''' </summary>
    Private Sub Data_Received(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Try
            Select Case RcvMode
                Case RcvNormal ' Normal Data

                    ' The returned buffer replaces RX_Mem; with ReceivedBytesThreshold at
                    ' SerRXNumBytes the event fires once that many bytes are waiting.
                    RX_Mem = FTC.GetFTCPacket(SerialPort1, SerRXNumBytes) ' SerRXNumBytes = serial data size 

                    ' A rejected packet keeps the earlier decoded values and also clears the flag,
                    ' so a good packet not yet drawn by Timer1 is skipped too.
                    If VerifyData() Then
                        NormalDataShowUpdate = True
                        NormalDataUpdate()
                    Else
                        NormalDataShowUpdate = False
                    End If
                ' These modes are set around FTC version queries made from the UI thread, so the
                ' handler reads nothing and leaves the reply bytes for that call.
                Case RcvGetFWVer, RcvGetTable ' Read FW Version
                    ' Nop
                Case RcvGetResponse 'load cal table
                    RX_Mem = FTC.GetFTCPacket(SerialPort1, ResponseSize)
                    ' A 7F 7F reply is dropped and RcvMode stays RcvGetResponse, so the next 4 bytes are
                    ' read as the reply again.
                    If RX_Mem(0) = &H7F And RX_Mem(1) = &H7F Then
                        Exit Sub
                    End If
                    ' A first byte other than &HEB is dropped without leaving RcvGetResponse, so
                    ' the handler keeps waiting for the acknowledgment.
                    If RX_Mem(0) = &HEB Then
                        ' &HEB followed by anything but &HF0 reads up to eight more bytes to drain
                        ' the port, then also goes back to normal packets and the normal
                        ' threshold.
                        If RX_Mem(1) = &HF0 Then
                            ' Only EB F0 00 00 counts as success; either way normal mode and the
                            ' 12-byte threshold come back.
                            If RX_Mem(2) = 0 And RX_Mem(3) = 0 Then
                                RcvMode = RcvNormal
                                SerialPort1.ReceivedBytesThreshold = SerRXNumBytes
                            Else
                                MsgBox("load calbration table failed 0")
                                RcvMode = RcvNormal
                                SerialPort1.ReceivedBytesThreshold = SerRXNumBytes
                            End If
                        Else
                            'flush burf

                            SerialPort1.Read(RX_Mem, 0, 8)
                            RcvMode = RcvNormal
                            SerialPort1.ReceivedBytesThreshold = SerRXNumBytes

                        End If
                    End If

            End Select
        Catch ex As Exception
            MsgBox("Error Serial Port DataReceive: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Because this runs on the UI thread, flags set by other threads reach the controls here:
    ''' MainMenuOn drives the menu's Enabled state, and NormalDataShowUpdate triggers one
    ''' DoNormalDataShow before being cleared. At most one refresh happens per tick, so when packets
    ''' arrive faster only the latest values are drawn.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If Not MainMenuOn And MainMenu1.Enabled Then
            MainMenu1.Enabled = False
        End If
        If MainMenuOn And Not MainMenu1.Enabled Then
            MainMenu1.Enabled = True
        End If
        If NormalDataShowUpdate Then
            DoNormalDataShow()
            NormalDataShowUpdate = False
        End If

    End Sub
    ''' <summary>
    ''' With arrTemp left at one element, UBound is 0 and the size test (1 &gt; 1000) is false, so
    ''' each call stores newData in arrTemp(0); the write is skipped only once the array holds more
    ''' than 1000 elements.
    ''' </summary>
    Private Sub UpdateChartData(ByVal newData As Double)
        Dim arrNewData(0, 0) As Double
        maxElements = 1000
        Try
            If (arrTemp Is Nothing) Then
                ReDim arrTemp(0)
                arrTemp(0) = newData
            End If
            If UBound(arrTemp) + 1 > maxElements Then
            Else
                arrTemp(UBound(arrTemp)) = newData

                arrNewData(0, 0) = newData

            End If
        Catch ex As Exception
            MsgBox("UpdateChartData Error" & ex.Message)
        Finally
            arrNewData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Decodes RX_Mem into shared values. Bytes 0 to 3 are a Single scaled down by 1000 into RcvDK,
    ''' bytes 4 and 5 are a little-endian raw temperature, and byte 6 is a page number picking what
    ''' bytes 7 to 11 carry, so the full settings set is only known after packets for every page
    ''' have arrived. Errors are swallowed, leaving earlier values in place.
    ''' </summary>
    Private Sub NormalDataUpdate()
        Try
            RcvDK = FloatConversion(RX_Mem) 'conversion
            RcvDK = RcvDK / 1000
            TempDt = RX_Mem(4) + RX_Mem(5) * 256
            ' Display temperature always subtracts 27316: bytes &H78 and &H74 give 29816, so
            ' (29816 - 27316) / 100 = 25.00. The log uses Temp_Offset instead.
            TempC = (RX_Mem(4) + (RX_Mem(5) * 256) - 27316) / 100 'conversion
            Select Case RX_Mem(6)
                Case 0
                    UVCur = RX_Mem(7)
                    WkStatus = RX_Mem(8)
                    BoardTemp = RX_Mem(9)
                    ' Signal power, little-endian in bytes 10 and 11; DoNormalDataShow colours by
                    ' the 10 and 50 thresholds, and both it and Timer2_Tick show NA after values
                    ' under 10.
                    PwrData = RX_Mem(10) + RX_Mem(11) * 256
                Case 1
                    ' Bit 0 of byte 7 is masked off before scaling by 12.5, so &H09 and &H08 both
                    ' give 100.
                    SaveSetPwr = ((RX_Mem(7) And &HFE) * 12.5)
                    SaveZero = RX_Mem(8) + RX_Mem(9) * 256
                    SaveSpan = RX_Mem(10) + RX_Mem(11) * 256
                Case 2
                    SaveAveNmb = RX_Mem(7)
                    SaveOfstPb = RX_Mem(8)
                    ' SaveLEDhourL is kept as a raw count divided by 8 and rebuilt from two pages:
                    ' this page replaces bits 0 to 15 and keeps bits 16 to 23, page 5 does the
                    ' reverse. With a previous 8192 (raw 65536), byte 9 = 5 and byte 10 = 2 give
                    ' (40 + 512 + 65536) / 8 = 8261.
                    SaveLEDhourL = (SaveLEDhourL * 8) And &HFF0000
                    SaveLEDhourL = ((RX_Mem(9) * 8 Mod 256) + (RX_Mem(10) * 256) + SaveLEDhourL) / 8

                    ' SaveLEDhourH uses the same scheme with a factor of 32, taking byte 9
                    ' unshifted as its low byte and byte 11 as the next; page 6 supplies bits 16
                    ' to 23.
                    SaveLEDhourH = (SaveLEDhourH * 32) And &HFF0000
                    SaveLEDhourH = ((RX_Mem(9)) + (RX_Mem(11) * 256) + SaveLEDhourH) / 32
                Case 3
                    SaveOfSnsr = RX_Mem(7)
                    SaveAdjLp20mA = RX_Mem(8) + RX_Mem(9) * 256
                    SaveAdjLp4mA = RX_Mem(10) + RX_Mem(11) * 256
                Case 4
                    SaveChannelNum = RX_Mem(7)
                    ' Four bytes, least significant first; the &H10000& literal makes the top
                    ' byte's product a Long, so byte 11 values of 128 and above do not overflow
                    ' Integer.
                    SaveSeriNum = RX_Mem(8) + RX_Mem(9) * &H100 + RX_Mem(10) * &H10000 + RX_Mem(11) * &H10000& * &H100
                Case 5
                    SaveLEDhourL = (SaveLEDhourL * 8) And &HFFFF
                    ' Page 5 keeps bits 0 to 15 of the raw count and sets bits 16 to 23 from byte
                    ' 7: a previous 256 (raw 2048) with byte 7 = 1 gives (65536 + 2048) / 8 =
                    ' 8448.
                    SaveLEDhourL = ((RX_Mem(7) * 65536) + SaveLEDhourL) / 8
                    ProdNum = RX_Mem(8) + RX_Mem(9) * 256
                    ProdVer = RX_Mem(10)
                    ProdRev = RX_Mem(11)
                Case 6
                    SaveLEDhourH = (SaveLEDhourH * 32) And &HFFFF
                    SaveLEDhourH = (RX_Mem(7) * 65536 + SaveLEDhourH) / 32
                    SensorModeNum = RX_Mem(8) + RX_Mem(9) * 256
                    SensorModeVer = RX_Mem(10)
                    SensorModeRev = RX_Mem(11)
                Case 7
                    SaveProbeEfficiency = RX_Mem(8)
                    SaveLedEfficiency = RX_Mem(9)
                    SaveOutputPw = RX_Mem(10) + RX_Mem(11) * 256
                Case 8
                    SaveMaxTemperature = RX_Mem(7)
                    ' Unlike the other words, byte 10 is the high byte here; each count is 5/1024,
                    ' so &H02 &H00 gives 512 × 5 / 1024 = 2.5.
                    SaveUMonitor = ((RX_Mem(10) * 256) + RX_Mem(11)) * 5 / 1024
            End Select
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Runs on the UI thread from Timer1 after a fresh packet. It first refreshes Temp_Offset and
    ''' Zero_Offset from the status byte, so the log's offset only changes while the display is
    ''' refreshed; then it fills the labels and sets the signal colours.
    ''' </summary>
    Private Sub DoNormalDataShow()

        GetTableType(WkStatus)
        ToolStripStatusChanNum.Text = ("Channel #" & String.Format(" {0:D}", SaveChannelNum))
        ToolStripStatusBoardT.Text = ("Board T°") & String.Format(" {0,1:F}", BoardTemp)
        ToolStripStatusMaxBoardT.Text = (" Max Board T°") & String.Format(" {0,1:F}", SaveMaxTemperature)

        Dim txtTemp As String
        ' Probe efficiency arrives as a whole percent, so 87 is shown as 0.87.
        Dim ProbeEf As Single = (SaveProbeEfficiency * 0.01)
        LabelProbeEfficiency.Text = String.Format(" {0,2:F}", ProbeEf)

        LabelLedEfficiency.Text = SaveLedEfficiency.ToString
        LabelOutputPw.Text = SaveOutputPw.ToString
        LabelUMonitor.Text = String.Format(" {0,2:F}", SaveUMonitor)

        ' A signal under 10 restarts an 18-refresh countdown during which the temperature reads
        ' NA; refreshes only happen on Timer1 ticks that find a new packet, so the time span
        ' depends on the packet rate.
        If PwrData < 10 Then
            throwCountShow = 18
        End If
        If throwCountShow > 0 Then
            txtTemp = "NA"
            throwCountShow -= 1
        Else
            txtTemp = String.Format("{0,2:F}", TempC)
        End If

        LabelTemp.Text = txtTemp
        LabelDK.Text = String.Format("{0,2:F}", RcvDK)
        LabelSignal.Text = PwrData
        LabelLED.Text = UVCur
        ' Colour bands: 50 and above uses the form colour, 10 to 49 is orange, and under 10
        ' alternates between red and the form colour on each refresh through BrushNoPwr.
        If PwrData < 50 Then
            If PwrData < 10 Then
                If BrushNoPwr Then
                    LabelTemp.BackColor = Color.Red
                    LabelDK.BackColor = Color.Red
                    LabelSignal.BackColor = Color.Red
                    LabelLED.BackColor = Color.Red
                    BrushNoPwr = False
                Else
                    BrushNoPwr = True
                    LabelTemp.BackColor = BackColor
                    LabelDK.BackColor = BackColor
                    LabelSignal.BackColor = BackColor
                    LabelLED.BackColor = BackColor
                End If
            Else
                LabelTemp.BackColor = Color.Orange
                LabelDK.BackColor = Color.Orange
                LabelSignal.BackColor = Color.Orange
                LabelLED.BackColor = Color.Orange
            End If
        Else
            LabelTemp.BackColor = BackColor
            LabelDK.BackColor = BackColor
            LabelSignal.BackColor = BackColor
            LabelLED.BackColor = BackColor
        End If
    End Sub

    ''' <summary>
    ''' Reads a Single from the first four bytes in the machine's byte order. A null or shorter
    ''' array makes BitConverter throw; a message box is shown and 0 is returned, which the FTCGT
    ''' check in VerifyData treats as a bad packet.
    ''' </summary>
    Public Function FloatConversion(ByVal arrBytes() As Byte) As Single
        Dim x As Single
        Try
            x = BitConverter.ToSingle(arrBytes, 0)
        Catch ex As Exception
            MsgBox("FloatConversion error: " & ex.Message)
            x = 0
        Finally
            FloatConversion = x
        End Try
    End Function

    ''' <summary>
    ''' Names the system currently reports, in no guaranteed order; SetPortsMenuItems instead probes
    ''' COM1 to COM20 by opening them.
    ''' </summary>
    Public Function ListPorts() As String()
        Return IO.Ports.SerialPort.GetPortNames

    End Function

    ''' <summary>
    ''' Maps the status byte to the logging offset and unit. Any value other than &amp;H10, &amp;H20
    ''' or &amp;H30 gives 27316 and C but leaves Zero_Offset as it was. Example: with &amp;H10, raw
    ''' 22500 logs as (22500 - 20000) / 100 = 25.00, and GetDeviceSummary adds -2000 to the zero
    ''' setting.
    ''' </summary>
    Private Sub GetTableType(ByVal TabType As Integer)
        Temp_Offset = 27316
        TempUnit = "C"
        Select Case TabType
            Case &H10
                Temp_Offset = 20000
                Zero_Offset = -2000
                TempUnit = "C"
            Case &H20
                Temp_Offset = 0
                Zero_Offset = 0
                TempUnit = "K"
            Case &H30
                Temp_Offset = 20000
                Zero_Offset = -2000
                TempUnit = "F"
        End Select
    End Sub

    ''' <summary>
    ''' Probes one port name by opening it. On success item ii takes the port's name and is shown
    ''' unchecked, ii advances, and the port is closed again; any error jumps to dunt, leaving ii
    ''' and the items unchanged. A successful open replaces SerialPort1 with the probe object, and
    ''' an ii beyond 7 still counts but labels nothing.
    ''' </summary>
    Private Sub TryOpenPort1(ByRef name As String, ByRef ii As Integer)
        On Error GoTo dunt
        SerialPort1 = My.Computer.Ports.OpenSerialPort(name)
        Select Case ii
            Case 0
                MNcom1.Text = SerialPort1.PortName
                MNcom1.Visible = True
                MNcom1.Checked = False
            Case 1
                MNcom2.Text = SerialPort1.PortName
                MNcom2.Visible = True
                MNcom2.Checked = False
            Case 2
                MNcom3.Text = SerialPort1.PortName
                MNcom3.Visible = True
                MNcom3.Checked = False
            Case 3
                MNcom4.Text = SerialPort1.PortName
                MNcom4.Visible = True
                MNcom4.Checked = False
            Case 4
                MNcom5.Text = SerialPort1.PortName
                MNcom5.Visible = True
                MNcom5.Checked = False
            Case 5
                MNcom6.Text = SerialPort1.PortName
                MNcom6.Visible = True
                MNcom6.Checked = False
            Case 6
                MNcom7.Text = SerialPort1.PortName
                MNcom7.Visible = True
                MNcom7.Checked = False
            Case 7
                MNcom8.Text = SerialPort1.PortName
                MNcom8.Visible = True
                MNcom8.Checked = False
        End Select
        ii += 1
        SerialPort1.Close()
dunt:
    End Sub
    ''' <summary>
    ''' Closes the current port before probing; the label sits before the call, so an error while
    ''' closing still goes on to the probe.
    ''' </summary>
    Private Sub TryOpenPort(ByRef name As String, ByRef ii As Integer)
        On Error GoTo dunt
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
dunt:
        TryOpenPort1(name, ii)
    End Sub

    ''' <summary>
    ''' Tries COM1 to COM20 in order and fills MNcom1 to MNcom8 with the first eight names that
    ''' open; ports held elsewhere fail to open and are skipped. Items past the count found are
    ''' hidden: if only COM3 and COM7 open, MNcom1 and MNcom2 show them and the other six are
    ''' hidden.
    ''' </summary>
    Private Sub SetPortsMenuItems()
        Dim Comi As Integer = 0
        Dim Si As String

        For i As Integer = 1 To 20
            Si = "COM" & String.Format("{0:D}", i)
            TryOpenPort(Si, Comi)
            ' Eight found fills every item, so the hide loop is skipped.
            If 7 < Comi Then GoTo dun
        Next i
        For i As Integer = Comi To 7
            Select Case i
                Case 0
                    MNcom1.Visible = False
                Case 1
                    MNcom2.Visible = False
                Case 2
                    MNcom3.Visible = False
                Case 3
                    MNcom4.Visible = False
                Case 4
                    MNcom5.Visible = False
                Case 5
                    MNcom6.Visible = False
                Case 6
                    MNcom7.Visible = False
                Case 7
                    MNcom8.Visible = False
            End Select
        Next i
dun:
    End Sub

    ''' <summary>
    ''' Start-up order: the ports combo is filled, the model and 12-byte packet size are set, menus
    ''' are disabled while Timer1 starts and the port items shrink to MNcom1, then the layout is
    ''' chosen. Timer2's interval is SaveSampleTime × 100 ms, so 5 gives 500 ms. SetCommParameters
    ''' acts only on a port already open, and the menus are enabled at the end.
    ''' </summary>
    Private Sub TemperatureDisplay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim factoryFlagFile As String
        factoryFlagFile = "C:\\PhotonEngineer.txt"

        ListPorts2ToolStripMenu(mnPortsList)
        FTCmodel = FTCGTHT
        SerRXNumBytes = 12

        SetMenuItemsEnable(False)

        Timer1.Start()

        MNcom1.Visible = True
        MNcom2.Visible = False
        MNcom3.Visible = False
        MNcom4.Visible = False
        MNcom5.Visible = False
        MNcom6.Visible = False
        MNcom7.Visible = False
        MNcom8.Visible = False


        ToolStripStatusChanNum.Text = ("Channel #" & String.Format(" {0:D}", SaveChannelNum))
        ToolStripStatusBoardT.Text = ("Board T°" & String.Format("  {0:D}", BoardTemp))
        ToolStripStatusMaxBoardT.Text = ("Max Board T°" & String.Format("  {0:D}", SaveMaxTemperature))

        ' The mere presence of this flag file selects the factory layout; otherwise layout 0 is
        ' used.
        If System.IO.File.Exists(factoryFlagFile) = True Then
            SetGUIType(2)
        Else
            SetGUIType(0)
        End If
        ' intialize the timer with the default period

        Timer2.Interval = SaveSampleTime * 100

        SetCommParameters()
        SetMenuItemsEnable(True)


        ' Number of rows a run writes before Timer2_Tick stops it; reloaded from numOfSamples
        ' whenever a run ends.
        logCount = numOfSamples

    End Sub

    ''' <summary>
    ''' Layouts 0 and 1 differ only in whether MNsettings is visible; layout 2 also shows the
    ''' factory menu, the DK label and the monitor frames, which get the taller 600-pixel window.
    ''' </summary>
    Public Sub SetGUIType(ByVal loginType As Integer)
        ' 0 == Anon
        ' 1 == User
        ' 2 == Factory
        Select Case loginType
            Case 0
                MNFactorySettings.Visible = False
                Me.Text = "TPMeter 10 FTC-DIN-GT-HT Software Ver." & Me.ProductVersion
                MNsettings.Visible = False
                LabelUMonitor.Hide()
                FrameUMonitor.Hide()
                FrameTimeDecay.Hide()
                LabelDK.Hide()
                Me.Size = New System.Drawing.Size(580, 500)
            Case 1
                MNFactorySettings.Visible = False
                Me.Text = "TPMeter 10 FTC-DIN-GT-HT Software Ver." & Me.ProductVersion
                MNsettings.Visible = True
                LabelUMonitor.Hide()
                FrameUMonitor.Hide()
                FrameTimeDecay.Hide()
                LabelDK.Hide()
                Me.Size = New System.Drawing.Size(580, 500)

            Case 2
                MNFactorySettings.Visible = True
                Me.Text = "TPMeter 10 FTC-DIN-GT-HT Software Ver. " & Me.ProductVersion
                MNsettings.Visible = True
                LabelUMonitor.Show()
                FrameUMonitor.Show()
                FrameTimeDecay.Show()
                LabelDK.Show()
                Me.Size = New System.Drawing.Size(580, 600)
        End Select
    End Sub
    ''' <summary>
    ''' Applies the shared port settings to an open port; a closed port is left untouched. The
    ''' threshold of 12 makes DataReceived fire once a whole normal packet is buffered, both buffers
    ''' are discarded so no partial packet is read, and reads time out after 5 ms. Any error jumps
    ''' to dunt and skips the remaining settings.
    ''' </summary>
    Public Sub SetCommParameters()

        On Error GoTo dunt
        If SerialPort1.IsOpen Then
            SerialPort1.BaudRate = BaudRate
            SerialPort1.Parity = Parity
            SerialPort1.StopBits = StopBits
            SerialPort1.ReceivedBytesThreshold = 12
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.ReadTimeout = 5
        End If
dunt:
    End Sub
    ''' <summary>
    ''' Takes the port name from the item text for ComN, closes any open port, and for ComN of 0 or
    ''' more opens and configures the new one. An index above 7 leaves the name empty, so the open
    ''' fails; any failure jumps to dunt with the port left closed.
    ''' </summary>
    Public Function ComOpen(ByVal ComN As Integer) As Boolean
        Dim Comname As String = ""
        Select Case ComN
            Case 0
                Comname = MNcom1.Text
            Case 1
                Comname = MNcom2.Text
            Case 2
                Comname = MNcom3.Text
            Case 3
                Comname = MNcom4.Text
            Case 4
                Comname = MNcom5.Text
            Case 5
                Comname = MNcom6.Text
            Case 6
                Comname = MNcom7.Text
            Case 7
                Comname = MNcom8.Text
        End Select
        On Error GoTo dunt
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
        If 0 <= ComN Then
            SerialPort1 = My.Computer.Ports.OpenSerialPort(Comname)
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SetCommParameters()
        End If
dunt:
    End Function
    ''' <summary>
    ''' Writes a tab after every title, the last one included, then ends the line; FileNum must
    ''' already be open.
    ''' </summary>
    Public Sub writeDataTitle(ByVal titles As String())
        Dim i As Integer
        For i = 0 To titles.Length - 1

            FileNum.Write(titles(i) + ControlChars.Tab)

        Next
        FileNum.WriteLine()

    End Sub

    ''' <summary>
    ''' With Fopen True on a new run, any existing LogFile is deleted, a fresh writer opened and the
    ''' header written; later starts only advance period. Fopen False closes the writer. The
    ''' password 6 test here must agree with the two in Timer2_Tick so each row has as many columns
    ''' as its header: 13 for factory, 11 otherwise.
    ''' </summary>
    Public Function FileOperation(ByVal Fopen As Boolean) As Boolean

        Dim factoryTitles As String()
        factoryTitles = New String() {"Period", "Date", "Time", "T[C]", "Tdk[us]", "Pwr[nW]",
            "ILED[mA]", "Optical Pwr", "Probe Efficiency[%]", "LED Efficiency[%]", "U Monitor", "Board Temp[C]", "Max Board Temp[C]"}

        Dim userTitles As String()
        userTitles = New String() {"Period", "Date", "Time", "T[C]", "Pwr[nW]",
            "ILED[mA]", "Optical Pwr", "Probe Efficiency[%]", "LED Efficiency[%]", "Board Temp[C]", "Max Board Temp[C]"}
        If Fopen = True Then
            If newFile = True Then

                ' create a new excel file and write the first sample line
                period = 99


                'create an instance of the File Stream Class.

                ' A paused run still holds its file open.
                If Not FileNum Is Nothing Then FileNum.Close()
                If System.IO.File.Exists(LogFile) = True Then
                    System.IO.File.Delete(LogFile)
                End If
                FileNum = New IO.StreamWriter(LogFile, True)

                newFile = False  'set the next log sample to append log instead of creating a new one

                ' The factory header adds Tdk and U Monitor, matching the two extra columns
                ' Timer2_Tick writes under the same test.
                If password = 6 Then
                    writeDataTitle(factoryTitles)
                Else
                    writeDataTitle(userTitles)
                End If

            Else
                ' Every row of a run carries the same period, since Timer2_Tick does not change
                ' it: the first run is 99, written as 099, and each later start adds one.
                period += 1
            End If


            FileNum.Flush()

            'close file if file save stop is checked
        Else
            FileNum.Close()
        End If
    End Function
    ''' <summary>
    ''' Appends one tab-separated row per tick: period, date, time, temperature, then the device
    ''' values, ending with max board temperature and a flush. When logCount reaches 0 the run ends
    ''' here and the frmDataLog controls are reset for a new run.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Dim periodStr As String  'to store the string to be written to file 
        Dim temp As String      ' Temp variable for new temperature value
        Dim D1 As String() ' to store date and time value
        Dim dt As String ' to store the date and time in string format
        ' A SaveSampleTime of 5 adds tenths of a second to the time stamp; every other value logs
        ' whole seconds.
        If SaveSampleTime = 5 Then
            dt = DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss.f")
        Else

            dt = DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss")
        End If
        ' split the year and time so the date and time can be put into 2 separate columns
        D1 = dt.Split(New Char() {" "c})

        ' Pads to three digits: 7 becomes 007, 42 becomes 042, and 123 stays 123.
        If period < 10 Then
            periodStr = "00" & period

        ElseIf period < 100 Then
            periodStr = "0" & period
        Else
            periodStr = period
        End If

        FileNum.Write("Peroid " & periodStr + ControlChars.Tab + D1(0) + ControlChars.Tab + D1(1) + ControlChars.Tab)

        ' A signal under 10 restarts the NA countdown: 12 ticks when SaveSampleTime is 5, 6
        ' otherwise. With the SaveSampleTime × 100 ms interval set at load, 12 ticks at 5 span 6
        ' seconds.
        If PwrData < 10 Then
            If SaveSampleTime = 5 Then
                throwCountLog = 12
            Else
                throwCountLog = 6
            End If
        End If

        If throwCountLog > 0 Then
            temp = String.Format("{0,-10:F}", "NA")
            throwCountLog -= 1
        Else

            ' Uses the Temp_Offset last set by GetTableType: TempDt 29816 with 27316 gives 25.00,
            ' left-aligned in ten characters.
            temp = String.Format("{0,-10:F}", ((TempDt - Temp_Offset) / 100))

        End If

        ' temp is already a string, so the F specifier is ignored and only the width applies.
        FileNum.Write(String.Format("{0,-10:F}", temp) + ControlChars.Tab)

        ' Factory-only column, matching the header chosen in FileOperation.
        If password = 6 Then
            FileNum.Write(String.Format("{0,-10:F}", RcvDK) + ControlChars.Tab)
        End If
        FileNum.Write(String.Format("{0,-10:F}", PwrData) + ControlChars.Tab)

        FileNum.Write(String.Format("{0,-10:D}", UVCur) + ControlChars.Tab)
        FileNum.Write(String.Format("{0,-12:D}", SaveOutputPw) + ControlChars.Tab)

        FileNum.Write(String.Format("{0,-20:F}", (SaveProbeEfficiency * 0.01)) + ControlChars.Tab)

        FileNum.Write(String.Format("{0,-20:D}", SaveLedEfficiency) + ControlChars.Tab)

        If password = 6 Then
            FileNum.Write(String.Format("{0,-10:F}", SaveUMonitor) + ControlChars.Tab)
        End If

        FileNum.Write(String.Format("{0,-15:F}", BoardTemp) + ControlChars.Tab)

        FileNum.WriteLine(String.Format("{0,-20:F}", SaveMaxTemperature))
        ' Flushing each row keeps the file readable while logging continues.
        FileNum.Flush()


        logCount -= 1


        ' update values on the Data Log Form
        frmDataLog.tboxDuration.Text = logCount

        ' Ends the run: Timer2 is stopped before the writer is closed, and logCount is reloaded so
        ' the next run writes numOfSamples rows.
        If logCount = 0 Then
            ' disable log file save timer and close the log file
            Timer2.Enabled = False
            FileOperation(False)
            ' enable start button on Data Log Form
            frmDataLog.butPause.Enabled = False
            frmDataLog.butStartLog.Enabled = True
            frmDataLog.butStartLog.Focus()

            ' reload number of samples value
            logCount = numOfSamples
            frmDataLog.tboxDuration.Text = logCount
            frmDataLog.tboxInterval.Enabled = True
            frmDataLog.tboxDuration.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' RcvMode is switched so Data_Received leaves the reply bytes for FTC.GetFWVer, then set back
    ''' to normal packets.
    ''' </summary>
    Private Sub MNfw_Click(sender As System.Object, e As System.EventArgs)
        Dim result As String
        RcvMode = RcvGetFWVer
        result = FTC.GetFWVer(SerialPort1)
        RcvMode = RcvNormal
        MsgBox(result)
    End Sub

    ''' <summary>
    ''' Same mode switch as MNfw_Click, around the table-version query.
    ''' </summary>
    Private Sub MNtable_Click(sender As System.Object, e As System.EventArgs)
        RcvMode = RcvGetTable

        frmTableVer.LabelVer.Text = FTC.GetTableVer(SerialPort1)
        frmTableVer.Show()
        RcvMode = RcvNormal

    End Sub
    Private Sub MNloadtable_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Only records the path; FileOperation uses LogFile the next time it creates a file.
    ''' </summary>
    Private Sub SetLogFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SetLogFileToolStripMenuItem.Click
        Dim openFile As New SaveFileDialog
        openFile.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        openFile.FilterIndex = 1
        openFile.RestoreDirectory = True
        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            LogFile = openFile.FileName

            If Not LogFile Is Nothing Then
            End If

        End If

    End Sub
    Private Sub mnPortsList_Click(sender As System.Object, e As System.EventArgs) Handles mnPortsList.Click
        ListPorts2ToolStripMenu(mnPortsList)

    End Sub
    ''' <summary>
    ''' Rebuilds the list as the current port names plus a final Close entry; any error is
    ''' swallowed, which can leave the list part-filled.
    ''' </summary>
    Public Sub ListPorts2ToolStripMenu(ByVal sender As System.Windows.Forms.ToolStripComboBox)
        Try
            Dim strPort As String

            sender.Items.Clear()

            For Each strPort In ListPorts()
                sender.Items.Add(strPort)
            Next
            sender.Items.Add("Close")
        Catch

        Finally
        End Try
    End Sub


    Private Sub mnPortsList_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnPortsList.MouseLeave
        FrameTemp.Focus()
    End Sub
    Private Sub mnPortsList_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnPortsList.MouseUp
    End Sub

    ''' <summary>
    ''' Close closes the port and disables the settings menus. Any other name is checked against the
    ''' live port list, since the combo may be stale; a match closes the old port, opens and
    ''' configures the new one and enables the menus. A name not in the list, or any exception,
    ''' resets the text to Close with the menus disabled.
    ''' </summary>
    Private Sub mnPortsList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles mnPortsList.SelectedIndexChanged
        Dim s As String
        Dim portExists As Boolean
        Try
            If mnPortsList.Text = "Close" Then
                SerialPort1.Close()
                SetMenuItemsEnable(False)
            Else
                portExists = False
                ' Check to see if port in the portsList exists
                For Each s In ListPorts()
                    If s = mnPortsList.Text Then
                        portExists = True
                    End If
                Next
                If portExists Then
                    If SerialPort1.IsOpen Then
                        SerialPort1.Close()
                    End If
                    SerialPort1 = My.Computer.Ports.OpenSerialPort(mnPortsList.Text)
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SetCommParameters()
                    SetMenuItemsEnable(True)

                Else
                    MsgBox("COM Open error occured - please check that the COM Port is valid")
                    mnPortsList.Text = "Close"
                    SetMenuItemsEnable(False)
                End If
            End If

        Catch
            MsgBox("COM Open error occured - please check that the COM Port is valid")
            mnPortsList.Text = "Close"
            SetMenuItemsEnable(False)
        Finally
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    Private Sub MNFactorySettings_Click(sender As System.Object, e As System.EventArgs) Handles MNFactorySettings.Click

    End Sub

    Private Sub Frame3_Enter(sender As System.Object, e As System.EventArgs) Handles Frame3.Enter

    End Sub

    Private Sub SetLogFileToolStripMenuItem_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles SetLogFileToolStripMenuItem.MouseUp

    End Sub
    ''' <summary>
    ''' Settings, factory settings and save menus move together.
    ''' </summary>
    Private Sub SetMenuItemsEnable(ByVal flg As Boolean)
        ' For the moment we enable/disable everything
        MNsettings.Enabled = flg
        MNFactorySettings.Enabled = flg
        MNsave.Enabled = flg

    End Sub
    Private Sub MenuItemsEnable()

        MNsettings.Enabled = True
        MNFactorySettings.Enabled = True
        MNsave.Enabled = True

    End Sub

    Private Sub UpdateStatusString()

        Select Case FTCmodel
            Case FTCSTD
                ClearStatusString()
            Case FTCHA ' Gala
                ClearStatusString()
            Case FTCGT ' Pegasus

                ClearStatusString()
            Case FTCGTHT ' Draco

            Case FTCGTHTSCC0221 ' Brush


        End Select
    End Sub
    Private Sub ClearStatusString()
    End Sub


    ''' <summary>
    ''' Requests the firmware version with a three-byte EF, CommSetMode, ModeRdFWVer frame and waits
    ''' for the reply on this thread. The input buffer is discarded first so old packet bytes are
    ''' not counted, and RcvMode keeps Data_Received from reading the reply. Only a reply starting
    ''' EB F0 stores the version and restores the threshold; every path leaves RcvMode at normal.
    ''' </summary>
    Private Sub GetFWVer()
        Dim ErrDly As Long

        On Error GoTo dunt
        If SerialPort1.IsOpen Then
            TX_Mem(0) = &HEF
            TX_Mem(1) = CommSetMode
            TX_Mem(2) = ModeRdFWVer
            RcvMode = RcvGetFWVer
            SerialPort1.ReceivedBytesThreshold = VERSION_LENGTH
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(TX_Mem, 0, 3)

            ErrDly = Date.Now.Ticks
            ' Wait for response

            Do While SerialPort1.BytesToRead < VERSION_LENGTH

                ' Ticks are 100-nanosecond units, so dividing by 10000 gives milliseconds; the
                ' wait gives up after 100 ms, sleeping 1 ms between checks.
                If (Date.Now.Ticks - ErrDly) / 10000 < 100 Then
                    Thread.Sleep(1)
                Else
                    RcvMode = RcvNormal
                    Exit Sub
                End If
            Loop
            RX_Mem = FTC.GetSerPortBytes(SerialPort1, VERSION_LENGTH)
            If RX_Mem(0) = &HEB And RX_Mem(1) = &HF0 Then
                ' Bytes 2 and 3 form the version number, low byte first, and bytes 4 and 5 are
                ' single characters: 02 01 gives 258, which CreateFWString prints as SCC-0102.
                FWVerNum = RX_Mem(2) + (RX_Mem(3) * &H100&)
                FWVer1 = Chr(RX_Mem(4))
                FWVer2 = Chr(RX_Mem(5))
                RcvMode = RcvNormal
                SerialPort1.ReceivedBytesThreshold = SerRXNumBytes
            End If
        End If
dunt:
        RcvMode = RcvNormal
    End Sub
    ''' <summary>
    ''' Accepts a packet only if its first 12 bytes are not all zero and it passes the range checks
    ''' for the current FTCmodel. Byte 6 is the page number; page 0 limits the word in bytes 10 and
    ''' 11 to 1000, page 1 needs byte 7 above 0, and page 4 limits the channel to &amp;H20. A short
    ''' buffer throws, which is caught, reported, dumped to the console and treated as a rejection.
    ''' </summary>
    Public Function VerifyData() As Boolean
        Try
            Dim dataFlg As Boolean = True

            Dim UVLEDt4 As Integer
            Dim UVLED1 As Integer
            Dim Zero_span As Integer

            Dim n, m, Channel_No As Integer
            Dim rcv3 As Single
            Dim rcv2, TemperatDK As Single

            'Verify that the normal data packet is good. 

            For n = 0 To 11
                If RX_Mem(n) <> 0 Then
                    dataFlg = False
                    Exit For

                End If
            Next
            ' One non-zero byte among the first 12 is enough to go on to the model checks.
            If dataFlg Then
                VerifyData = False
                Exit Function
            End If

            Select Case FTCmodel
                Case FTCSTD
                    ' This model carries tenths in bytes 2 and 3 offset by 2732: 2982 gives 25.0,
                    ' accepted between -80 and 390 when byte 10, also stored into UVCur, is at
                    ' least 1.
                    rcv3 = ((RX_Mem(2) + (RX_Mem(3) * 256)) - 2732) / 10
                    UVCur = RX_Mem(10)
                    If -80 > rcv3 Or 390 < rcv3 Or UVCur < 1 Then
                        VerifyData = False
                        Exit Function
                    End If

                Case FTCHA
                    ' This model's range check uses Temp_Offset from GetTableType, so it depends
                    ' on the status byte seen at the last display refresh.
                    TemperatDK = ((RX_Mem(4) + (RX_Mem(5) * 256)) - Temp_Offset) / 100
                    n = RX_Mem(6)
                    If -80 > TemperatDK Or 450 < TemperatDK Or n < 0 Or 6 < n Then
                        VerifyData = False
                        Exit Function
                    End If
                    Select Case n
                        Case 0
                            UVLED1 = RX_Mem(10) + (RX_Mem(11) * 256)
                            If UVLED1 < 0 Or 1000 < UVLED1 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 1
                            Zero_span = RX_Mem(7)
                            If Zero_span <= 0 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 2
                        Case 3
                        Case 4
                            Channel_No = RX_Mem(7)
                            If Channel_No < 0 Or &H20 < SaveChannelNum Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 5
                        Case 6
                        Case 7
                        Case 8
                    End Select
                Case FTCGT
                    rcv2 = FloatConversion(RX_Mem)
                    rcv2 /= 1000
                    TemperatDK = ((RX_Mem(4) + (RX_Mem(5) * 256)) - 27316) / 100
                    n = RX_Mem(6)
                    ' Besides the temperature range of -80 to 470 and pages 0 to 8, a zero float
                    ' in bytes 0 to 3 also rejects the packet.
                    If (-80 > TemperatDK) Or (470 < TemperatDK) Or (n < 0) Or (8 < n) Or (((TemperatDK >= -80) Or (TemperatDK <= 470)) And rcv2 = 0) Then
                        VerifyData = False
                        Exit Function
                    End If
                    Select Case n
                        Case 0
                            UVLED1 = RX_Mem(10) + (RX_Mem(11) * 256)
                            If UVLED1 < 0 Or 1000 < UVLED1 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 1
                            Zero_span = RX_Mem(7)
                            If Zero_span <= 0 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 2
                        Case 3
                        Case 4
                            Channel_No = RX_Mem(7)
                            If Channel_No < 0 Or &H20 < SaveChannelNum Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 5
                        Case 6
                        Case 7
                        Case 8
                    End Select
                Case FTCGTHT
                    rcv2 = FloatConversion(RX_Mem)
                    rcv2 = rcv2 / 1000
                    TemperatDK = ((RX_Mem(4) + (RX_Mem(5) * 256)) - 27316) / 100 'conversion
                    m = RX_Mem(6)
                    ' Pages outside 0 to 8 are rejected before the per-page checks.
                    If m < 0 Or 8 < m Then
                        VerifyData = False
                        Exit Function
                    End If
                    Select Case m
                        Case 0
                            ' Example: bytes 10 and 11 of E8 03 give 1000 and pass; E9 03 gives
                            ' 1001 and fails.
                            UVLEDt4 = RX_Mem(10) + (RX_Mem(11) * 256)
                            If UVLEDt4 < 0 Or 1000 < UVLEDt4 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 1
                            Zero_span = RX_Mem(7)
                            If Zero_span <= 0 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 2
                        Case 3
                        Case 4
                            Channel_No = RX_Mem(7)
                            If Channel_No < 0 Or &H20 < Channel_No Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 5
                        Case 6
                        Case 7
                        Case 8
                    End Select
                    ' The point where this function returns True, reached once the page checks
                    ' pass.
                    VerifyData = True
                Case FTCGTHTSCC0221
                    m = RX_Mem(6)
                    If m < 0 Or 8 < m Then
                        VerifyData = False
                        Exit Function
                    End If
                    Select Case m
                        Case 0
                            UVLEDt4 = RX_Mem(10) + (RX_Mem(11) * 256)
                            If UVLEDt4 < 0 Or 1000 < UVLEDt4 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 1
                            Zero_span = RX_Mem(7)
                            If Zero_span <= 0 Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 2
                        Case 3
                        Case 4
                            Channel_No = RX_Mem(7)
                            If Channel_No < 0 Or &H20 < SaveChannelNum Then
                                VerifyData = False
                                Exit Function
                            End If
                        Case 5
                        Case 6
                        Case 7
                        Case 8
                    End Select
            End Select
        Catch e As Exception
            ' The bytes are printed to the console so the rejected buffer can be inspected.
            MsgBox("VerifyData error: " & e.Message)
            VerifyData = False
            For i As Integer = LBound(RX_Mem) To UBound(RX_Mem)
                Console.Write(RX_Mem(i).ToString() + " ")
            Next
            Console.WriteLine(vbCrLf)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The four parameters are reassigned before use, so values passed in have no effect; the
    ''' result joins serial number, table version, firmware version and channel with spaces.
    ''' </summary>
    Private Function CreateStatusString(ByVal SN As String,
                                        ByVal TV As String, ByVal FW As String, ByVal CH As String) As String

        SN = "S/N " & String.Format(" {0:D}", SaveSeriNum)
        TV = "TV " & CreateTableString()
        FW = " FW " & CreateFWString()
        CH = "Channel #" & String.Format(" {0:D}", SaveChannelNum)

        CreateStatusString = SN & " " & TV & " " & FW & " " & CH

    End Function
    ''' <summary>
    ''' Pads the hex version to four digits: 5 gives SCL-0005, &amp;H1A3 gives SCL-01A3, and values
    ''' of &amp;H1000 and up print as they are, followed by TbVer1, a hyphen and TbVer2.
    ''' </summary>
    Public Function CreateTableString() As String
        Dim rStr As String
        If TbVerNum < &H100 Then
            rStr = "SCL-00" & Hex(TbVerNum).PadLeft(2, "0"c) & TbVer1 & "-" & TbVer2
        ElseIf TbVerNum < &H1000 Then
            rStr = "SCL-0" & Hex(TbVerNum) & TbVer1 & "-" & TbVer2
        Else
            rStr = "SCL-" & Hex(TbVerNum) & TbVer1 & "-" & TbVer2
        End If
        CreateTableString = rStr
    End Function
    ''' <summary>
    ''' Same four-digit padding as CreateTableString, with the SCC- prefix and the firmware values.
    ''' </summary>
    Public Function CreateFWString() As String
        Dim rStr As String

        If FWVerNum < &H100 Then
            rStr = "SCC-00" & Hex(FWVerNum).PadLeft(2, "0"c) & FWVer1 & "-" & FWVer2
        ElseIf FWVerNum < &H1000 Then
            rStr = "SCC-0" & Hex(FWVerNum) & FWVer1 & "-" & FWVer2
        Else
            rStr = "SCC-" & Hex(FWVerNum) & FWVer1 & "-" & FWVer2
        End If
        CreateFWString = rStr
    End Function

    Private Sub FactoryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FactoryToolStripMenuItem.Click
        frmLogin.Show()
    End Sub
    Private Sub SummaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        frmUVLEDHours.Show()
    End Sub

    Private Sub SummaryToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs)
        frmDevSummary.Show()
    End Sub
    ''' <summary>
    ''' Builds a multi-line report. The two version queries talk to the device, each in its own Try
    ''' so one failure does not stop the other, and Finally puts RcvMode back. Every other line
    ''' comes from the last decoded packet pages, so a value reflects nothing new until its page has
    ''' been received.
    ''' </summary>
    Public Function GetDeviceSummary() As String
        Dim st As String = ""
        st = "Date... " & Date.Now.Date.ToLongDateString & " " & Date.Now.ToLongTimeString
        st = st & vbCrLf & "Serial No... " & SaveSeriNum.ToString
        Try
            RcvMode = RcvGetFWVer
            st = st & vbCrLf & "Table Version... " & FTC.GetTableVer(SerialPort1)
        Catch
        Finally
            RcvMode = RcvNormal
        End Try
        Try
            RcvMode = RcvGetFWVer
            st = st & vbCrLf & "Firmware Version... " & FTC.GetFWVer(SerialPort1)
        Catch
        Finally
            RcvMode = RcvNormal
        End Try
        ' Number fields are four lowercase hex digits, and the version and revision bytes are
        ' printed as characters.
        st = st & vbCrLf & "Part No... ASY-" & String.Format("{0:x4}", ProdNum) & Chr(ProdVer) & "-" & Chr(ProdRev)
        st = st & vbCrLf & "Model No... FGA-" & String.Format("{0:x4}", SensorModeNum) & Chr(SensorModeVer) & "-" & Chr(SensorModeRev)
        st = st & vbCrLf & "Modbus Channel No... " & SaveChannelNum.ToString
        st = st & vbCrLf & "Averaging... " & SaveAveNmb.ToString
        st = st & vbCrLf & "Default Power ... " & SaveSetPwr.ToString & " nW"
        ' Zero adds Zero_Offset before scaling: 2250 with -2000 reports 25 ºC.
        st = st & vbCrLf & "Zero... " & ((SaveZero + Zero_Offset) / 10).ToString & " ºC"
        st = st & vbCrLf & "Span... " & (SaveSpan / 10).ToString & " ºC"
        st = st & vbCrLf & "Probe Offset No... " & SaveOfstPb.ToString
        ' Converter offset is centred on 127: 127 reports 0.00, 0 reports -1.27 and 255 reports
        ' 1.28.
        st = st & vbCrLf & "Converter Offset ... " & ((SaveOfSnsr * 0.01) - 1.27).ToString("0.00") & " ºC"
        st = st & vbCrLf & "UV LED PD Voltage ... " & SaveUMonitor.ToString("0.00") & " V"
        st = st & vbCrLf & "Signal Power ... " & PwrData.ToString & " nW"
        st = st & vbCrLf & "UV LED Efficiency ... " & SaveLedEfficiency.ToString & " %"
        st = st & vbCrLf & "Max Board Temp ... " & SaveMaxTemperature.ToString & " ºC"
        st = st & vbCrLf & "UV LED Lifetime (1-30 mA) ... " & SaveLEDhourL.ToString & " hours"
        st = st & vbCrLf & "UV LED Lifetime (31 to 50mA) ... " & SaveLEDhourH.ToString & " hours"
        GetDeviceSummary = st
    End Function
    Private Sub MNSWOptions_Click(sender As System.Object, e As System.EventArgs) Handles MNSWOptions.Click
        ' Get the Software Update Interval in milliseconds
        Dim updateint As String
        ' Timer1 paces screen refresh. A non-numeric entry or one below 1 falls back to 100 ms.
        updateint = InputBox("Enter software update interval in milliseconds (default=100 ms)", "Software Update Interval", "100")
        If Fits(updateint, 1, Integer.MaxValue) Then
            Timer1.Interval = FormatNumber(updateint)
        Else
            Timer1.Interval = 100
        End If

    End Sub
    Private Sub UVLEDHoursToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UVLEDHoursToolStripMenuItem.Click
        frmUVLEDHours.Show()
    End Sub
    ''' <summary>
    ''' Runs on the FileDialog thread started by MNLoadCalTable_Click. It reads 196 bytes of the
    ''' chosen table file into TX_Mem after a three-byte header, sends the frame, then sets RcvMode
    ''' and the threshold so Data_Received handles the acknowledgment. Each GoTo and the normal end
    ''' reach leave, whose MainMenuOn lets Timer1 enable the menu again.
    ''' </summary>
    Public Sub callFileDialog()
        openFileDialog.Filter = "dat files (*.dat)|*.dat|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TableFile = openFileDialog.FileName
            If TableFile Is Nothing Then
                MsgBox("HiTable was not found")
                GoTo leave
            End If
        Else
            GoTo leave
        End If
        If Not IO.File.Exists(TableFile) Then
            MsgBox("HiTable was not found")
            GoTo leave
        End If
        ' The Settings menu is on before a port is open; then nothing is sent.
        If Not SerialPort1.IsOpen Then GoTo leave
        Dim CalFile As IO.FileStream = IO.File.OpenRead(TableFile)

        ' Table bytes go in after the three header bytes; TX_Mem must hold at least 199 bytes,
        ' since the length sent is TX_Mem(2), &HC4 = 196, plus 3.
        CalFile.Read(TX_Mem, 3, 196)
        CalFile.Close()
        TX_Mem(0) = &HEF
        TX_Mem(1) = CommWrLookUp
        TX_Mem(2) = &HC4
        SerialPort1.Write(TX_Mem, 0, TX_Mem(2) + 3)
        ' Switches Data_Received to treat the next ResponseSize bytes as the acknowledgment rather
        ' than a normal packet.
        RcvMode = RcvGetResponse
        SerialPort1.ReceivedBytesThreshold = ResponseSize

leave:
        MainMenuOn = True

    End Sub
    ''' <summary>
    ''' The menu is disabled here and re-enabled by callFileDialog through MainMenuOn, since that
    ''' thread cannot touch the menu itself.
    ''' </summary>
    Private Sub MNLoadCalTable_Click(sender As System.Object, e As System.EventArgs) Handles MNLoadCalTable.Click

        MainMenu1.Enabled = False
        MainMenuOn = False
        Dim t As New Thread(New ThreadStart(AddressOf callFileDialog))
        ' Common file dialogs need a single-threaded apartment, so it is set before Start; the
        ' thread is not joined, so this handler returns at once and the UI keeps running while the
        ' menu stays disabled.
        t.SetApartmentState(ApartmentState.STA)
        t.Name = "FileDialog"
        t.Start()

    End Sub

    Private Sub MNDeviceSummary_Click(sender As System.Object, e As System.EventArgs) Handles MNDeviceSummary.Click
        frmDevSummary.Show()
        ' Activate brings the summary window forward when it is already open.
        frmDevSummary.Activate()
    End Sub

    Private Sub MNbrdTemp_Click(sender As System.Object, e As System.EventArgs) Handles MNbrdTemp.Click
    End Sub

    Private Sub MNPowerSetting_Click(sender As System.Object, e As System.EventArgs) Handles MNPowerSetting.Click
        FrmPowerSetting.Show()
    End Sub

    Private Sub MNavgNo_Click(sender As System.Object, e As System.EventArgs) Handles MNavgNo.Click
        frmAvgNo.Show()
    End Sub

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub LabelTemp_Click(sender As Object, e As EventArgs) Handles LabelTemp.Click

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub DataLogToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DataLogToolStripMenuItem.Click
        frmDataLog.Show()
    End Sub

    Private Sub MNDataLog_Click(sender As System.Object, e As System.EventArgs) Handles MNDataLog.Click
        frmDataLog.Show()
    End Sub
End Class
