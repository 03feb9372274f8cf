' FtcDevice: a stand-in for the FTC temperature transmitter on the serial line. It is not the
' device's firmware, only enough of it for TempMonitor to run: it reads frames from standard
' input and writes to standard output, so that
'   socat pty,raw,echo=0,link=/dev/ttyUSB0 EXEC:"mono FtcDevice.exe [temperature C] [signal nW]"
' puts it on a serial port. Every packet is built from the state below.
'
' The FTC serial protocol, as the program's code uses it (19200 baud, 8N1)
' Device to program, one 12-byte packet about every 100 ms, pages 0 to 8 in turn:
' - bytes 0-3: Single (little-endian), decay time in us times 1000
' - bytes 4-5: temperature raw, low byte first: degrees C times 100 plus 27316 (table type 0 = Celsius)
' - byte 6: page number; bytes 7-11 as `NormalDataUpdate` reads them:
'   0 LED current, working status (table type), board temp, signal power (16 bit) /
'   1 power code, zero (16), span (16) / 2 averaging no., probe offset no., LED hour bytes /
'   3 sensor offset, loop 20 mA adj. (16), loop 4 mA adj. (16) / 4 channel no., serial no. (32) /
'   5 LED hours L high byte, ASY no. (16), version, revision / 6 LED hours H high byte, FGA no. (16), version, revision /
'   7 (unused), probe efficiency, LED efficiency, LED output (16) / 8 max board temp, (unused), U monitor (16, high byte first)
'
' Program to device (the device answers a request before its next packet):
' | frame | meaning | reply |
' |---|---|---|
' | `EF 41 63` | read firmware version (CommSetMode, ModeRdFWVer) | `EB F0 lo hi c1 c2`: number, two letters |
' | `EF 41 65` | read table version (ModeRdTableVer) | `EB F0 lo hi c1 c2` |
' | `EF 41 5B` | clear both UV LED hour counters (ModeClrUVTimer) | none |
' | `EF 44 C4` + 196 bytes | load calibration table (CommWrLookUp) | `EB F0 00 00` |
' | `EF 45 n p d...` | write page p (1-8): the n-4 bytes d go to bytes 7.. of that page; on pages 5 and 6 byte 7 (LED hours) stays the device's own | none |
' | `20 45 05 01 v` | board temperature compensation on when bit 1 of v is set (MNtempon/MNtempoff) | none |
' | `EF E1 05 lo hi` | zero, raw (HEAD_ZERO) | none |
' | `EF D1 05 lo hi` | span, raw (HEAD_SPAN) | none |
' | `EF 6A 0C 03 a lo hi` | probe efficiency warning limit and LED output, 7 bytes as frmProbeEfficiency sends | none |
Module FtcDevice

    ' Bytes 7 to 11 of each page. Page 2 bytes 9-11 and byte 7 of pages 5 and 6 come from the
    ' LED hour counters instead.
    Private ReadOnly Pages(,) As Byte = {
        {20, 0, 31, 250, 0},            ' LED 20 mA, table type 0, board 31 C, signal 250 nW
        {28, &HAC, &HA, &HB8, &HB},     ' power code 28 = 350 nW, zero 0.0 C (2732), span 300.0 C (3000)
        {4, 1, 0, 0, 0},                ' averaging 4, probe offset no. 1
        {127, &H20, &HCB, &HA0, &H28},  ' sensor offset 0.00 C, loop adj. 52000 and 10400
        {1, &H29, &HBA, &H21, 0},       ' channel 1, serial no. 2210345
        {0, &H12, &H1, 67, 65},         ' ASY-0112C-A
        {0, &H50, &H3, 66, 65},         ' FGA-0350B-A
        {0, 85, 92, 120, 0},            ' probe efficiency 85, LED efficiency 92 %, output 120 uW
        {38, 0, 0, 2, 0}}               ' max board 38 C, U monitor 512 (2.50 V)
    ' LED hours in 1/8 h (1-30 mA) and 1/32 h (31-50 mA): 1280 h and 64 h.
    Private HoursL As Integer = 1280 * 8
    Private HoursH As Integer = 64 * 32
    Private SetTemp As Integer = 2500 + 27316
    Private TempRaw As Integer = SetTemp
    Private BoardComp As Boolean = False
    Private EfficiencyLimit As Byte = 0
    Private ReadOnly CalTable(195) As Byte
    Private ReadOnly FirmwareVer() As Byte = {&H3, &H2, 65, 66}   ' SCC-0203A-B
    Private ReadOnly TableVer() As Byte = {&H45, 0, 66, 65}       ' SCL-0045B-A
    Private ReadOnly Gate As New Object
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private ReadOnly Input As Stream = Console.OpenStandardInput()

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then SetTemp = CInt(CDbl(args(0)) * 100) + 27316
        If args.Length > 1 Then
            Pages(0, 3) = CInt(args(1)) And &HFF
            Pages(0, 4) = (CInt(args(1)) >> 8) And &HFF
        End If
        TempRaw = SetTemp
        Dim reader As New Thread(AddressOf ReadFrames)
        reader.IsBackground = True
        reader.Start()
        Dim rnd As New Random()
        Dim page As Integer = 0
        Do
            SyncLock Gate
                If page = 0 Then TempRaw = Math.Max(SetTemp - 5, Math.Min(SetTemp + 5, TempRaw + rnd.Next(-1, 2)))
                Send(Packet(page))
            End SyncLock
            page = (page + 1) Mod 9
            Thread.Sleep(100)
        Loop
    End Sub

    Private Function Packet(ByVal page As Integer) As Byte()
        Dim p(11) As Byte
        Dim decay As Single = (400 - (TempRaw - 27316) / 50.0!) * 1000   ' us times 1000
        BitConverter.GetBytes(decay).CopyTo(p, 0)
        p(4) = TempRaw And &HFF
        p(5) = TempRaw >> 8
        p(6) = page
        For i As Integer = 0 To 4
            p(7 + i) = Pages(page, i)
        Next
        Select Case page
            Case 2
                p(9) = HoursH And &HFF
                p(10) = (HoursL >> 8) And &HFF
                p(11) = (HoursH >> 8) And &HFF
            Case 5
                p(7) = (HoursL >> 16) And &HFF
            Case 6
                p(7) = (HoursH >> 16) And &HFF
        End Select
        Return p
    End Function

    Private Sub Send(ByVal data() As Byte)
        Output.Write(data, 0, data.Length)
        Output.Flush()
    End Sub

    Private Function Take(ByVal count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got As Integer = 0
        Dim n As Integer
        Do While got < count
            n = Input.Read(buf, got, count - got)
            If n = 0 Then Environment.Exit(0)   ' the port's other end is gone
            got += n
        Loop
        Return buf
    End Function

    ''' <summary>
    ''' Reads frames one after another and answers each at once; a byte that starts no frame is
    ''' dropped.
    ''' </summary>
    Private Sub ReadFrames()
        Dim head() As Byte
        Dim d() As Byte
        Dim kind As Byte
        Dim at As Integer
        Do
            head = Take(1)
            If head(0) = &H20 Then
                d = Take(4)     ' 45 05 01 v
                SyncLock Gate
                    BoardComp = (d(3) And 2) <> 0
                End SyncLock
            ElseIf head(0) = &HEF Then
                kind = Take(1)(0)
                SyncLock Gate
                    Select Case kind
                        Case &H41
                            Mode(Take(1)(0))
                        Case &H44
                            Array.Copy(Take(Take(1)(0)), CalTable, 196)
                            Send(New Byte() {&HEB, &HF0, 0, 0})
                        Case &H45
                            WritePage(Take(Take(1)(0) - 3))
                        Case &HE1, &HD1
                            d = Take(3)     ' 05 lo hi
                            at = If(kind = &HE1, 1, 3)
                            Pages(1, at) = d(1)
                            Pages(1, at + 1) = d(2)
                        Case &H6A
                            d = Take(5)     ' 0C 03 a lo hi
                            EfficiencyLimit = d(2)
                            Pages(7, 3) = d(3)
                            Pages(7, 4) = d(4)
                    End Select
                End SyncLock
            End If
        Loop
    End Sub

    Private Sub Mode(ByVal m As Byte)
        Select Case m
            Case &H63
                Send(New Byte() {&HEB, &HF0, FirmwareVer(0), FirmwareVer(1), FirmwareVer(2), FirmwareVer(3)})
            Case &H65
                Send(New Byte() {&HEB, &HF0, TableVer(0), TableVer(1), TableVer(2), TableVer(3)})
            Case &H5B
                HoursL = 0
                HoursH = 0
        End Select
    End Sub

    ''' <summary>
    ''' pd: the page, then the bytes for 7 on. The LED hour bytes stay the device's own.
    ''' </summary>
    Private Sub WritePage(ByVal pd() As Byte)
        Dim page As Integer = pd(0)
        If page < 1 Or page > 8 Then Exit Sub
        For i As Integer = 0 To Math.Min(pd.Length - 2, 4)
            If Not ((page = 5 Or page = 6) And i = 0) And Not (page = 2 And i >= 2) Then
                Pages(page, i) = pd(i + 1)
            End If
        Next
    End Sub
End Module
