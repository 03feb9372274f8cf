Option Strict Off
Option Explicit On
''' <summary>
''' Collects a sample interval in seconds and a number of samples, asks for a file, and starts the
''' main form's Timer2 to log into it. StartLog stores both values in the shared SaveSampleTime,
''' numOfSamples and logCount, sets LogFile, and starts the timer only after FileOperation has run
''' on a new file. Pause just stops the timer and unlocks the inputs, so a later Start resets
''' logCount to the full count.
''' </summary>
Friend Class frmDataLog
	Inherits System.Windows.Forms.Form

	Private Sub frmDataLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' SaveSampleTime is in tenths of a second; Timer2_Tick counts tboxDuration down.
		tboxInterval.Text = CStr(SaveSampleTime / 10)
		tboxDuration.Text = CStr(numOfSamples)
	End Sub

	Private Sub butStartLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStartLog.Click
		Dim saveFile As New SaveFileDialog
		If Not (Fits(tboxInterval.Text, 0.1, 86400) And Fits(tboxDuration.Text, 1, Integer.MaxValue)) Then
			MsgBox("Enter a sample interval and a number of samples above 0")
			Exit Sub
		End If
		saveFile.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
		saveFile.FilterIndex = 1
		saveFile.RestoreDirectory = True
		If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
			StartLog(saveFile.FileName)
		End If
	End Sub

	''' <summary>
	''' Writes the header to fileName and starts Timer2, which adds a row each interval until the
	''' number of samples is done.
	''' </summary>
	Friend Sub StartLog(ByVal fileName As String)
		LogFile = fileName
		numOfSamples = CInt(tboxDuration.Text)
		logCount = numOfSamples
		' For example, 2.5 s gives SaveSampleTime 25 and an Interval of 2500 ms; the 86400 s limit
		' gives 86,400,000 ms.
		SaveSampleTime = CInt(CDbl(tboxInterval.Text) * 10)
		TemperatureDisplay.Timer2.Interval = SaveSampleTime * 100
		TemperatureDisplay.newFile = True
		TemperatureDisplay.FileOperation(True)
		TemperatureDisplay.Timer2.Enabled = True
		butStartLog.Enabled = False
		tboxInterval.Enabled = False
		tboxDuration.Enabled = False
		butPause.Enabled = True
	End Sub

	Private Sub butPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPause.Click
		TemperatureDisplay.Timer2.Enabled = False
		butPause.Enabled = False
		butStartLog.Enabled = True
		tboxInterval.Enabled = True
		tboxDuration.Enabled = True
	End Sub
End Class
