Option Strict Off
Option Explicit On
''' <summary>
''' Shows the two LED hour counters as last read from the device, and can ask the device to clear
''' both with a three-byte mode frame that gets no reply.
''' </summary>
Friend Class frmUVLEDHours
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Clears both counters on the device; the form shows 0 once pages 2, 5 and 6 come back.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		' With the port closed nothing is sent, yet the form still closes.
		If TemperatureDisplay.SerialPort1.IsOpen Then
			TX_Mem(0) = &HEF
			TX_Mem(1) = CommSetMode
			TX_Mem(2) = ModeClrUVTimer
			TemperatureDisplay.SerialPort1.Write(TX_Mem, 0, 3)
		End If
		Me.Close()
	End Sub

	Private Sub frmUVLEDHours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LabelHourL.Text = CStr(SaveLEDhourL)
		LabelHourH.Text = CStr(SaveLEDhourH)
	End Sub
End Class
