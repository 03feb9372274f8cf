' The main window opens in the anonymous layout, or with the flag file in the factory one.
Public Class StartTests

    Public Sub MainWindowOpensInAnonymousLayout()
        ' A new main form, so the layout comes from its own load and not from earlier tests'
        ' logins.
        Dim f As TemperatureDisplay = NewMainForm()
        Check.IsTrue(f.FrameTemp.Visible And f.Frame3.Visible And f.Frame4.Visible And f.FrameOutputPw.Visible, "reading frames")
        Check.IsTrue(f.FrameProbeEfficiency.Visible And f.FrameLedEfficiency.Visible, "efficiency frames")
        Check.IsFalse(f.FrameUMonitor.Visible Or f.FrameTimeDecay.Visible, "factory frames")
        Check.IsFalse(f.MNsettings.Available Or f.MNFactorySettings.Available, "settings menus")
        Check.IsTrue(f.MNDataLog.Available And f.ToolsToolStripMenuItem.Available And f.HelpToolStripMenuItem.Available, "menus")
        ' Close is the last entry of the Ports list.
        Check.AreEqual("Close", f.mnPortsList.Items(f.mnPortsList.Items.Count - 1))
        ' 500 is the anonymous height. The factory layout makes it 600.
        Check.AreEqual(500, f.Height)
    End Sub

    Public Sub FlagFileOpensFactoryLayout()
        ' If the flag file is present when the form loads, the factory layout is chosen.
        File.WriteAllText("C:\\PhotonEngineer.txt", "")
        Try
            Dim f As TemperatureDisplay = NewMainForm()
            Check.IsTrue(f.MNsettings.Available And f.MNFactorySettings.Available, "settings menus")
            Check.IsTrue(f.FrameUMonitor.Visible And f.FrameTimeDecay.Visible, "factory frames")
            Check.AreEqual(600, f.Height)
        Finally
            File.Delete("C:\\PhotonEngineer.txt")
            ' Deleting the flag and loading a fresh form leaves later tests in the anonymous
            ' layout.
            NewMainForm()
        End Try
    End Sub
End Class
