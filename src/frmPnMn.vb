Option Strict Off
Option Explicit On
Friend Class frmPnMn
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Numbers in hex up to FFFF, version and revision one letter each. Byte 7 of pages 5 and 6
		' (the LED hours) stays the device's own.
		If PartFits(TxtAsyNo.Text, TxtAsyVer.Text, TxtAsyRev.Text) And PartFits(TxtFgaNo.Text, TxtFgaVer.Text, TxtFgaRev.Text) Then
			WritePart(5, TxtAsyNo.Text, TxtAsyVer.Text, TxtAsyRev.Text)
			WritePart(6, TxtFgaNo.Text, TxtFgaVer.Text, TxtFgaRev.Text)
		End If
		Me.Close()
	End Sub

	Private Function PartFits(ByVal num As String, ByVal ver As String, ByVal rev As String) As Boolean
		Return num <> "" AndAlso Fits("&H" & num, 0, &HFFFF) AndAlso Len(ver) = 1 AndAlso Len(rev) = 1
	End Function

	Private Sub WritePart(ByVal page As Byte, ByVal num As String, ByVal ver As String, ByVal rev As String)
		Dim Number() As Byte = BitConverter.GetBytes(CUShort("&H" & num))
		WritePage(page, 0, Number(0), Number(1), CByte(Asc(ver)), CByte(Asc(rev)))
	End Sub

	Private Sub frmPnMn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' As the device summary shows them: the number in hex, the letters as letters.
		TxtAsyNo.Text = String.Format("{0:x4}", ProdNum)
		TxtAsyVer.Text = Chr(ProdVer)
		TxtAsyRev.Text = Chr(ProdRev)
		TxtFgaNo.Text = String.Format("{0:x4}", SensorModeNum)
		TxtFgaVer.Text = Chr(SensorModeVer)
		TxtFgaRev.Text = Chr(SensorModeRev)
	End Sub
End Class
