Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Threading
''' <summary>
''' Reads and writes the FTC's frames on an open serial port. The callers set RcvMode and the
''' receive threshold themselves.
''' </summary>
Friend Class clsFTC

    ''' <summary>
    ''' Reads count bytes. A read timeout ends the read; the bytes that did not come stay zero.
    ''' </summary>
    Public Function GetFTCPacket(ByVal port As SerialPort, ByVal count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got As Integer = 0
        Try
            Do While got < count
                got += port.Read(buf, got, count - got)
            Loop
        Catch ex As TimeoutException
        End Try
        Return buf
    End Function

    Public Function GetSerPortBytes(ByVal port As SerialPort, ByVal count As Integer) As Byte()
        Return GetFTCPacket(port, count)
    End Function

    ''' <summary>
    ''' Sends the read mode frame and polls up to 100 ms for the 6-byte reply EB F0 lo hi c1 c2.
    ''' Throws when no reply comes or the port is closed.
    ''' </summary>
    Private Function ReadVersion(ByVal port As SerialPort, ByVal mode As Integer) As Byte()
        Dim ErrDly As Long
        Dim RX() As Byte
        TX_Mem(0) = &HEF
        TX_Mem(1) = CommSetMode
        TX_Mem(2) = mode
        port.DiscardInBuffer()
        port.Write(TX_Mem, 0, 3)
        ErrDly = Date.Now.Ticks
        Do While port.BytesToRead < VERSION_LENGTH
            If (Date.Now.Ticks - ErrDly) / 10000 < 100 Then
                Thread.Sleep(1)
            Else
                Throw New TimeoutException("No version reply from the FTC")
            End If
        Loop
        RX = GetSerPortBytes(port, VERSION_LENGTH)
        If RX(0) <> &HEB Or RX(1) <> &HF0 Then
            Throw New InvalidOperationException("Bad version reply from the FTC")
        End If
        Return RX
    End Function

    Public Function GetFWVer(ByVal port As SerialPort) As String
        Dim RX() As Byte = ReadVersion(port, ModeRdFWVer)
        FWVerNum = RX(2) + (RX(3) * &H100&)
        FWVer1 = Chr(RX(4))
        FWVer2 = Chr(RX(5))
        Return TemperatureDisplay.CreateFWString()
    End Function

    Public Function GetTableVer(ByVal port As SerialPort) As String
        Dim RX() As Byte = ReadVersion(port, ModeRdTableVer)
        TbVerNum = RX(2) + (RX(3) * &H100&)
        TbVer1 = Chr(RX(4))
        TbVer2 = Chr(RX(5))
        Return TemperatureDisplay.CreateTableString()
    End Function

    ''' <summary>
    ''' Zero and span in degrees; the device keeps them in tenths, the zero shifted by Zero_Offset
    ''' (the inverse of what frmZeroSpan_Load shows).
    ''' </summary>
    Public Sub SetZeroSpan(ByVal port As SerialPort, ByVal model As Integer, ByVal zero As Integer, ByVal span As Integer)
        If port.IsOpen Then
            SendHead(port, HEAD_ZERO, zero * 10 - Zero_Offset)
            SendHead(port, HEAD_SPAN, span * 10)
        End If
    End Sub

    Private Sub SendHead(ByVal port As SerialPort, ByVal head As Byte, ByVal value As Integer)
        TX_Mem(0) = &HEF
        TX_Mem(1) = head
        TX_Mem(2) = 5
        TX_Mem(3) = value And &HFF
        TX_Mem(4) = (value >> 8) And &HFF
        port.Write(TX_Mem, 0, 5)
    End Sub
End Class
