Option Strict Off
Option Explicit On
Friend Class frmDevSummary
	Inherits System.Windows.Forms.Form

	' MNDeviceSummary_Click calls Show, then Activate, so each opening reads the device again
	' (Load too, for a display without a window manager, where a form is never activated).
	Private Sub frmDevSummary_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, MyBase.Activated
		TxtSummary.Text = TemperatureDisplay.GetDeviceSummary()
	End Sub
End Class
