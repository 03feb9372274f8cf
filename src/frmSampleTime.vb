Option Strict Off
Option Explicit On
''' <summary>
''' Edits the sample time in tenths of a second and applies it to Timer2 at once; 864000 tenths, one
''' day, gives an Interval of 86,400,000 ms.
''' </summary>
Friend Class frmSampleTime
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Tenths of a second, as TemperatureDisplay_Load sets Timer2.
		If Fits(TxtSample.Text, 1, 864000) Then
			SaveSampleTime = CInt(TxtSample.Text)
			TemperatureDisplay.Timer2.Interval = SaveSampleTime * 100
		End If
		Me.Close()
	End Sub

	Private Sub frmSampleTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TxtSample.Text = CStr(SaveSampleTime)
	End Sub
End Class
