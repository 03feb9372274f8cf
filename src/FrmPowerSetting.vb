Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class FrmPowerSetting
	Inherits System.Windows.Forms.Form
	
	' This function matches the LPG power setting inside default value and real power
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Frame header in bytes 0-3; byte 4 carries both the power code and the error mode.
		FTCConstants.TX_Mem(0) = &HEF
		FTCConstants.TX_Mem(1) = FTCConstants.CommWrMultiEE
		FTCConstants.TX_Mem(2) = &H5
		FTCConstants.TX_Mem(3) = &H1

        If TemperatureDisplay.SerialPort1.IsOpen AndAlso IsNumeric(TxtPwr.Text) Then
            ' Entries outside 50-500 are clamped to the 50 and 500 codes; non-numeric text sends
            ' nothing.
            If CDbl(TxtPwr.Text) < 50 Then
                FTCConstants.TX_Mem(4) = &H4
                If OptionMax.Checked Then
                    FTCConstants.TX_Mem(4) = &H5
                End If

            ElseIf CDbl(TxtPwr.Text) > 500 Then
                FTCConstants.TX_Mem(4) = &H28
                If OptionMax.Checked Then
                    FTCConstants.TX_Mem(4) = &H29
                End If

            Else
                ' The code is power*2/25, the power rounded to steps of 25 so that the code is even
                ' and leaves bit 0 free for Max Cur, e.g. 350 gives 28, or 29 with Max Cur.
                FTCConstants.TX_Mem(4) = CByte(Math.Round(CDbl(TxtPwr.Text) / 25) * 2)

                If OptionMax.Checked Then
                    FTCConstants.TX_Mem(4) = FTCConstants.TX_Mem(4) Or CByte(1)
                End If

            End If

            TemperatureDisplay.SerialPort1.Write(FTCConstants.TX_Mem, 0, 5)

        End If

        Me.Close()
		
	End Sub
	
	Private Sub FrmPowerSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This load LPG power setting with default value

        If (FTCConstants.SaveSetPwr And 0) <> 0 Then
            Option3mA.Checked = True
        Else
            OptionMax.Checked = True
        End If
        TxtPwr.Text = CStr(FTCConstants.SaveSetPwr)
        'This option must be modified after LPG uC's firmware modifications
		
	End Sub

End Class
