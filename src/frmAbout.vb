Option Strict Off
Option Explicit On
''' <summary>
''' Shows the running program's title and version, taken from its assembly information, when the
''' form loads; Command1 only closes it.
''' </summary>
Friend Class frmAbout
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub

	Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString
	End Sub
End Class
