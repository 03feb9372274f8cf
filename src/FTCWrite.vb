Option Strict Off
Option Explicit On
''' <summary>
''' What the settings forms share: the check of an entry and the page write frame.
''' </summary>
Module FTCWrite

    ''' <summary>
    ''' True for a number from min to max; an empty or non-numeric entry is False.
    ''' </summary>
    Public Function Fits(ByVal text As String, ByVal min As Double, ByVal max As Double) As Boolean
        Return IsNumeric(text) AndAlso CDbl(text) >= min AndAlso CDbl(text) <= max
    End Function

    ''' <summary>
    ''' Sends EF 45 n p d...: the data go to bytes 7 on of page p, n is the frame's length. Only
    ''' while the port is open.
    ''' </summary>
    Public Sub WritePage(ByVal page As Byte, ByVal ParamArray data() As Byte)
        If TemperatureDisplay.SerialPort1.IsOpen Then
            TX_Mem(0) = &HEF
            TX_Mem(1) = CommWrMultiEE
            TX_Mem(2) = data.Length + 4
            TX_Mem(3) = page
            Array.Copy(data, 0, TX_Mem, 4, data.Length)
            TemperatureDisplay.SerialPort1.Write(TX_Mem, 0, data.Length + 4)
        End If
    End Sub
End Module
