Option Strict Off
Option Explicit On
Friend Class frmCaliNo
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Page 2 byte 7 is the averaging number, sent again as it is.
		If Fits(TxtCali.Text, 0, 255) Then
			WritePage(2, CByte(SaveAveNmb), CByte(TxtCali.Text))
		End If
		Me.Close()
	End Sub

	Private Sub frmCaliNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TxtCali.Text = CStr(SaveOfstPb)
	End Sub
End Class
