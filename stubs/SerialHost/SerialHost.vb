' SerialHost: a stand-in for the parts of the Windows serial driver that Mono's System.IO.Ports
' lacks (see shared/GUIDE.md). It is not part of TempMonitor. With Lib.Harmony it lets a port
' without modem lines (a pty) open, keeps ReceivedBytesThreshold per port, and raises
' DataReceived while a port is open. Its Main runs TempMonitor.exe (path in the first argument)
' through the program's own entry point; the tests call Patch themselves.
Public Module SerialHost

    Private ReadOnly Thresholds As New Dictionary(Of SerialPort, Integer)
    Private Patched As Boolean = False

    ''' <summary>
    ''' Runs the program in an application domain of its own, so that it is that domain's entry
    ''' assembly (My.Application.Info) and its own .config is in force, with the patches applied
    ''' there.
    ''' </summary>
    <STAThread()>
    Public Sub Main(ByVal args() As String)
        Dim program As String = IO.Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup With {
            .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory,
            .ConfigurationFile = program & ".config"}
        Dim domain As AppDomain = AppDomain.CreateDomain("TempMonitor", Nothing, setup)
        domain.SetData("program", program)
        domain.DoCallBack(AddressOf Prepare)
        domain.ExecuteAssembly(program, args.Skip(1).ToArray())
    End Sub

    ''' <summary>
    ''' In the program's domain: the patches, and its own libraries found beside it.
    ''' </summary>
    Private Sub Prepare()
        Dim folder As String = IO.Path.GetDirectoryName(CStr(AppDomain.CurrentDomain.GetData("program")))
        Patch()
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(sender, e) Assembly.LoadFrom(IO.Path.Combine(folder, New AssemblyName(e.Name).Name & ".dll"))
    End Sub

    Public Sub Patch()
        If Patched Then Return
        Patched = True
        Dim h As New Harmony("TempMonitor.SerialHost")
        Dim streamType As Type = GetType(SerialPort).Assembly.GetType("System.IO.Ports.SerialPortStream")
        h.Patch(AccessTools.Method(streamType, "SetSignal"), finalizer:=Hook("NoModemLines"))
        h.Patch(AccessTools.PropertyGetter(GetType(SerialPort), "ReceivedBytesThreshold"), prefix:=Hook("GetThreshold"))
        h.Patch(AccessTools.PropertySetter(GetType(SerialPort), "ReceivedBytesThreshold"), prefix:=Hook("SetThreshold"))
        h.Patch(AccessTools.Method(GetType(SerialPort), "Open"), postfix:=Hook("Opened"))
    End Sub

    Private Function Hook(ByVal name As String) As HarmonyMethod
        Return New HarmonyMethod(AccessTools.Method(GetType(SerialHost), name))
    End Function

    ' A pty has no modem lines: setting DTR or RTS fails there, and that must not stop Open.
    Private Function NoModemLines(ByVal __exception As Exception) As Exception
        If TypeOf __exception Is IO.IOException Then Return Nothing
        Return __exception
    End Function

    Private Function GetThreshold(ByVal __instance As SerialPort, ByRef __result As Integer) As Boolean
        SyncLock Thresholds
            If Not Thresholds.TryGetValue(__instance, __result) Then __result = 1
        End SyncLock
        Return False
    End Function

    Private Function SetThreshold(ByVal __instance As SerialPort, ByVal value As Integer) As Boolean
        If value <= 0 Then Throw New ArgumentOutOfRangeException("value")
        SyncLock Thresholds
            Thresholds(__instance) = value
        End SyncLock
        Return False
    End Function

    Private Sub Opened(ByVal __instance As SerialPort)
        Dim watcher As New Thread(Sub() Watch(__instance))
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    ''' <summary>
    ''' While the port is open: raises DataReceived when the bytes waiting reach the threshold and
    ''' more have come since the last event, as the Windows driver does.
    ''' </summary>
    Private Sub Watch(ByVal port As SerialPort)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", flags, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), flags, Nothing, New Object() {SerialData.Chars}, Nothing)
        Dim last As Integer = 0
        Dim waiting As Integer
        Do While port.IsOpen
            Try
                waiting = port.BytesToRead
                If waiting < last Then last = waiting
                If waiting >= port.ReceivedBytesThreshold AndAlso waiting > last Then
                    raise.Invoke(port, New Object() {args})
                    last = port.BytesToRead
                End If
            Catch ex As Exception
                ' The port closed meanwhile, or a handler failed: the driver goes on.
            End Try
            Thread.Sleep(2)
        Loop
    End Sub
End Module
