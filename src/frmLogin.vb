Option Strict Off
Option Explicit On
Friend Class frmLogin
	Inherits System.Windows.Forms.Form

	Private Const UserPassword As String = "user"
	Private Const FactoryPassword As String = "factory"

	''' <summary>
	''' The user password shows Settings (password 1); the factory password the factory layout
	''' (password 6, which the data log reads). Anything else changes nothing.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Select Case TxtPassword.Text
			Case UserPassword
				TemperatureDisplay.SetGUIType(1)
				password = 1
			Case FactoryPassword
				TemperatureDisplay.SetGUIType(2)
				password = 6
			Case Else
				MsgBox("The password is wrong")
				TxtPassword.Text = ""
				Exit Sub
		End Select
		Me.Close()
	End Sub
End Class
