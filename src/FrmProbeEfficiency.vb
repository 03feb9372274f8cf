' Version 1.01: South Korea, still sets & reads power as nW but sets alarm as %

Public Class frmProbeEfficiency

    Private Sub frmProbeEfficiency_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Initials at first start
        TxtOutput.Text = CStr(FTCConstants.SaveEfficiencyOutput)
        TextProbeEfficiency.Text = CStr(FTCConstants.SaveEfficiencyAlarm / 100)
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Dim BytesArray(20) As Byte
        ' The limit goes out as one byte in hundredths of a percent, as the device reports the
        ' efficiency, so only 0 to 2.55 % can be sent.
        If TemperatureDisplay.SerialPort1.IsOpen AndAlso IsNumeric(TxtOutput.Text) AndAlso Fits(TextProbeEfficiency.Text, 0, 2.55) Then
            FTCConstants.SaveEfficiencyOutput = CInt(TxtOutput.Text)
            ' The limit is kept in hundredths of a percent; the load handler divides it by 100
            ' again.
            FTCConstants.SaveEfficiencyAlarm = CInt(CDbl(TextProbeEfficiency.Text) * 100)
            FTCConstants.TX_Mem(0) = &HEF
            FTCConstants.TX_Mem(1) = &H6A   'Probe Efficiency
            FTCConstants.TX_Mem(2) = &HC
            FTCConstants.TX_Mem(3) = &H3
            FTCConstants.TX_Mem(4) = CByte(FTCConstants.SaveEfficiencyAlarm)
            ' Only the low two bytes of the output are sent, low byte first on little-endian
            ' hosts.
            BytesArray = BitConverter.GetBytes(FTCConstants.SaveEfficiencyOutput)
            FTCConstants.TX_Mem(5) = BytesArray(0)
            FTCConstants.TX_Mem(6) = BytesArray(1)

            TemperatureDisplay.SerialPort1.Write(FTCConstants.TX_Mem, 0, 7)
        End If

        Me.Close()
    End Sub
End Class
