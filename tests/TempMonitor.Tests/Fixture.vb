' The test helpers: the main form as the program makes it, the device stand-in on a port, a
' second pty pair on which a test plays the device itself, and waiting with the message loop on.
Module Fixture

    Public Const DevicePort As String = "/dev/ttyUSB9"
    Public Const ProgramEnd As String = "/tmp/tempmonitor-test-program"
    Private Const PeerEnd As String = "/tmp/tempmonitor-test-peer"
    Private ReadOnly Started As New List(Of Process)
    Public Peer As SerialPort
    Private ReadOnly Retired As New List(Of TemperatureDisplay)

    ''' <summary>The program's My.Forms: its forms' default instances.</summary>
    ReadOnly Property Forms As Global.TempMonitor.My.MyProject.MyForms
        Get
            Return Global.TempMonitor.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The main form through My.Forms, shown (so loaded) once.</summary>
    Function MainForm() As TemperatureDisplay
        Dim f As TemperatureDisplay = Forms.TemperatureDisplay
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Drops the main form, so that the next call of Main makes and loads a new one.</summary>
    Function NewMainForm() As TemperatureDisplay
        ' Mono's finalizer of a disposed ToolStripComboBox crashes; a dropped form is kept alive.
        Retired.Add(Forms.TemperatureDisplay)
        Forms.TemperatureDisplay = Nothing
        Return MainForm()
    End Function

    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 3000) As Boolean
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do Until condition()
            If Date.Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    Sub Pause(ByVal ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    Private Sub Socat(ByVal args As String, ByVal link As String)
        File.Delete(link)   ' a link left by a killed run points nowhere
        Dim p As Process = Process.Start(New ProcessStartInfo("socat", args) With {.UseShellExecute = False})
        Started.Add(p)
        If Not WaitFor(Function() File.Exists(link), 5000) Then Throw New Exception("socat gave no " & link)
        Pause(500)
    End Sub

    ''' <summary>
    ''' Picks the device stand-in's port in the Ports list, as a user does, and waits for the
    ''' pages to come in.
    ''' </summary>
    Function ConnectDevice() As TemperatureDisplay
        Dim f As TemperatureDisplay = MainForm()
        If Not Started.Any(Function(p) p.StartInfo.Arguments.Contains(DevicePort)) Then
            Dim device As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FtcDevice.exe")
            Socat("pty,raw,echo=0,link=" & DevicePort & " EXEC:""mono " & device & """", DevicePort)
        End If
        If Not (f.SerialPort1.IsOpen AndAlso f.SerialPort1.PortName = DevicePort) Then
            SaveSeriNum = 0
            f.ListPorts2ToolStripMenu(f.mnPortsList)
            f.mnPortsList.SelectedItem = DevicePort
            If Not WaitFor(Function() SaveSeriNum <> 0 And SensorModeNum <> 0, 5000) Then Throw New Exception("no pages from the device")
        End If
        Return f
    End Function

    ''' <summary>
    ''' Opens the program's port on a pty pair whose other end, Peer, the test plays as the device.
    ''' </summary>
    Function ConnectPeer() As TemperatureDisplay
        Dim f As TemperatureDisplay = MainForm()
        If Peer Is Nothing Then
            Socat("pty,raw,echo=0,link=" & ProgramEnd & " pty,raw,echo=0,link=" & PeerEnd, PeerEnd)
            Peer = New SerialPort(PeerEnd, 19200)
            Peer.Open()
            Peer.ReadTimeout = 2000
        End If
        f.MNcom1.Text = ProgramEnd
        f.ComOpen(0)
        RcvMode = RcvNormal
        Peer.DiscardInBuffer()
        Return f
    End Function

    ''' <summary>
    ''' A 12-byte packet: temperature in C, the page and its bytes 7-11; then a pause, as the
    ''' device sends one about every 100 ms.
    ''' </summary>
    Sub SendPacket(ByVal temperature As Double, ByVal page As Byte, ParamArray data() As Byte)
        Dim p(11) As Byte
        BitConverter.GetBytes(350000.0!).CopyTo(p, 0)
        BitConverter.GetBytes(CUShort(temperature * 100 + 27316)).CopyTo(p, 4)
        p(6) = page
        data.CopyTo(p, 7)
        Peer.Write(p, 0, 12)
        Pause(100)
    End Sub

    Function ReadFromProgram(ByVal count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got As Integer = 0
        Do While got < count
            got += Peer.Read(buf, got, count - got)
        Loop
        Return buf
    End Function

    ''' <summary>
    ''' Runs action while a timer answers each dialog it opens (a message box, an input box or a
    ''' file dialog, not one of the program's forms): with answer typed into its text box (the
    ''' file name box) and OK (Open), or else closed. Returns how many there were.
    ''' </summary>
    Function Dialogs(ByVal action As Action, Optional ByVal answer As String = Nothing) As Integer
        Dim count As Integer = 0
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.GetType().FullName.StartsWith("TempMonitor")).ToList()
                                        count += 1
                                        If answer Is Nothing Then
                                            box.Close()
                                        Else
                                            Dim controls As List(Of Control) = box.Controls.Cast(Of Control)().ToList()
                                            controls.First(Function(x) TypeOf x Is TextBox Or (TypeOf x Is ComboBox And x.Text = "")).Text = answer
                                            controls.OfType(Of Button)().First(Function(x) x.Text = "OK" Or x.Text = "Open").PerformClick()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        Pause(300)
        closer.Stop()
        Return count
    End Function

    Sub StopAll()
        ' Mono finalizes live objects too at exit, where that finalizer may crash.
        For Each f As TemperatureDisplay In Retired.Append(Forms.TemperatureDisplay)
            GC.SuppressFinalize(f.mnPortsList)
        Next
        For Each p As Process In Started
            If Not p.HasExited Then Process.Start("kill", CStr(p.Id)).WaitForExit()
        Next
    End Sub
End Module
