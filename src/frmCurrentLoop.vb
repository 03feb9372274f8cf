Option Strict Off
Option Explicit On
Friend Class frmCurrentLoop
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Adj20() As Byte
		Dim Adj4() As Byte
		' Page 3 byte 7 is the sensor offset, sent again as it is; each adjustment low byte first.
		If Fits(Txt20mA.Text, 0, 65535) And Fits(Txt4mA.Text, 0, 65535) Then
			Adj20 = BitConverter.GetBytes(CUShort(Txt20mA.Text))
			Adj4 = BitConverter.GetBytes(CUShort(Txt4mA.Text))
			WritePage(3, CByte(SaveOfSnsr), Adj20(0), Adj20(1), Adj4(0), Adj4(1))
		End If
		Me.Close()
	End Sub

	Private Sub frmCurrentLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Txt20mA.Text = CStr(SaveAdjLp20mA)
		Txt4mA.Text = CStr(SaveAdjLp4mA)
	End Sub
End Class
