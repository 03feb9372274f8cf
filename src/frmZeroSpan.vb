' Shows the saved zero and span for editing, then sends numeric entries over the temperature
' display's serial port.
Option Strict Off
Option Explicit On

Friend Class frmZeroSpan
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim FTC As New clsFTC
		' If either box is not numeric, nothing is sent, but the form still closes.
		If IsNumeric(TxtZero.Text) And IsNumeric(TxtSpan.Text) Then
		    'The Values will be saved when the temperature comes in
		    FTC.SetZeroSpan(TemperatureDisplay.SerialPort1, FTCModel, CInt(TxtZero.Text), CInt(TxtSpan.Text))
		End If
		Me.Close()
	End Sub

	Private Sub frmZeroSpan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Divides by ten, so a SaveZero plus Zero_Offset of 255 displays as 25.5.
		TxtZero.Text = CStr((SaveZero + Zero_Offset) / 10)
		TxtSpan.Text = CStr(SaveSpan / 10)
	End Sub

	Private Sub TxtZero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtZero.TextChanged

	End Sub
End Class
