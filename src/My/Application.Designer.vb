Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TempMonitor.TemperatureDisplay
        End Sub
    End Class
End Namespace
