Option Strict Off
Option Explicit On
Friend Class SerialNo
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Serial() As Byte
		' Page 4 byte 7 is the channel, sent again as it is; the number low byte first.
		If Fits(TxtSerial.Text, 0, UInt32.MaxValue) Then
			Serial = BitConverter.GetBytes(CUInt(TxtSerial.Text))
			WritePage(4, CByte(SaveChannelNum), Serial(0), Serial(1), Serial(2), Serial(3))
		End If
		Me.Close()
	End Sub

	Private Sub SerialNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TxtSerial.Text = CStr(SaveSeriNum)
	End Sub
End Class
