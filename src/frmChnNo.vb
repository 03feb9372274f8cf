Option Strict Off
Option Explicit On
''' <summary>
''' Sends a new channel number on page 4 as EF, CommWrMultiEE, 5, 4, channel; that frame carries
''' byte 7 alone, so the serial number bytes are not sent.
''' </summary>
Friend Class frmChnNo
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' VerifyData takes channels 0 to FactoryChn (32).
		If Fits(TxtChn.Text, 0, FactoryChn) Then
			WritePage(4, CByte(TxtChn.Text))
		End If
		Me.Close()
	End Sub

	Private Sub frmChnNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TxtChn.Text = CStr(SaveChannelNum)
	End Sub
End Class
