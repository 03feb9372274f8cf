Option Strict Off
Option Explicit On
Friend Class FrmSensorOffset
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Degrees back to the byte: -1.27 gives 0, 0.00 gives 127, 1.28 gives 255.
		If Fits(TxtOffset.Text, -1.27, 1.28) Then
			WritePage(3, CByte(Math.Round((CDbl(TxtOffset.Text) + 1.27) * 100)))
		End If
		Me.Close()
	End Sub

	Private Sub FrmSensorOffset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' As the device summary shows it: byte 127 is 0.00.
		TxtOffset.Text = ((SaveOfSnsr * 0.01) - 1.27).ToString("0.00")
	End Sub
End Class
