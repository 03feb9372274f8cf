Option Strict Off
Option Explicit On
Friend Class frmAvgNo
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The device reports the new value on page 2; a non-numeric entry sends nothing.
		If Fits(TxtAvg.Text, 0, 255) Then
			WritePage(2, CByte(TxtAvg.Text))
		End If
		Me.Close()
	End Sub

	Private Sub frmAvgNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TxtAvg.Text = CStr(SaveAveNmb)
	End Sub
End Class
