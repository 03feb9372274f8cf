<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemperatureDisplay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemperatureDisplay))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.LabelLED = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.LabelSignal = New System.Windows.Forms.Label()
        Me.FrameTimeDecay = New System.Windows.Forms.GroupBox()
        Me.LabelDK = New System.Windows.Forms.Label()
        Me.FrameTemp = New System.Windows.Forms.GroupBox()
        Me.LabelTemp = New System.Windows.Forms.Label()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MNports = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcom8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNDisconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPortsList = New System.Windows.Forms.ToolStripComboBox()
        Me.MNsettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNzero = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNcali = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNchannel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNavgNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNPowerSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNLoadCalTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNSWOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNFactorySettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNoffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNloop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNserial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNpn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNbrdTemp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNtempoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNtempon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProbeEfficiencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UVLEDHoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNDataLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNDeviceSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNsave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNstart = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNstop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNsample = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.FrameProbeEfficiency = New System.Windows.Forms.GroupBox()
        Me.LabelProbeEfficiency = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FrameLedEfficiency = New System.Windows.Forms.GroupBox()
        Me.LabelLedEfficiency = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusChanNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBoardT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMaxBoardT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FrameOutputPw = New System.Windows.Forms.GroupBox()
        Me.LabelOutputPw = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FrameUMonitor = New System.Windows.Forms.GroupBox()
        Me.LabelUMonitor = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FrameTimeDecay.SuspendLayout()
        Me.FrameTemp.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.FrameProbeEfficiency.SuspendLayout()
        Me.FrameLedEfficiency.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.FrameOutputPw.SuspendLayout()
        Me.FrameUMonitor.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Frame4.Controls.Add(Me.LabelLED)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(204, 255)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(153, 76)
        Me.Frame4.TabIndex = 9
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "LED Current [mA]"
        '
        'LabelLED
        '
        Me.LabelLED.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelLED.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLED.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLED.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLED.Location = New System.Drawing.Point(15, 22)
        Me.LabelLED.Name = "LabelLED"
        Me.LabelLED.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLED.Size = New System.Drawing.Size(125, 39)
        Me.LabelLED.TabIndex = 10
        Me.LabelLED.Text = "00"
        Me.LabelLED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Frame3.Controls.Add(Me.LabelSignal)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(36, 255)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(150, 76)
        Me.Frame3.TabIndex = 6
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Signal Power [nW]"
        '
        'LabelSignal
        '
        Me.LabelSignal.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSignal.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSignal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSignal.Location = New System.Drawing.Point(32, 22)
        Me.LabelSignal.Name = "LabelSignal"
        Me.LabelSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSignal.Size = New System.Drawing.Size(82, 39)
        Me.LabelSignal.TabIndex = 7
        Me.LabelSignal.Text = "000"
        Me.LabelSignal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameTimeDecay
        '
        Me.FrameTimeDecay.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FrameTimeDecay.Controls.Add(Me.LabelDK)
        Me.FrameTimeDecay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTimeDecay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTimeDecay.Location = New System.Drawing.Point(36, 449)
        Me.FrameTimeDecay.Name = "FrameTimeDecay"
        Me.FrameTimeDecay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTimeDecay.Size = New System.Drawing.Size(488, 66)
        Me.FrameTimeDecay.TabIndex = 3
        Me.FrameTimeDecay.TabStop = False
        Me.FrameTimeDecay.Text = "Time Decay [us]"
        '
        'LabelDK
        '
        Me.LabelDK.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelDK.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDK.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDK.Location = New System.Drawing.Point(175, 13)
        Me.LabelDK.Name = "LabelDK"
        Me.LabelDK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDK.Size = New System.Drawing.Size(138, 47)
        Me.LabelDK.TabIndex = 4
        Me.LabelDK.Text = "0000.00"
        Me.LabelDK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameTemp
        '
        Me.FrameTemp.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FrameTemp.Controls.Add(Me.LabelTemp)
        Me.FrameTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTemp.Location = New System.Drawing.Point(36, 72)
        Me.FrameTemp.Name = "FrameTemp"
        Me.FrameTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTemp.Size = New System.Drawing.Size(488, 157)
        Me.FrameTemp.TabIndex = 0
        Me.FrameTemp.TabStop = False
        Me.FrameTemp.Text = "Temperature [C]"
        '
        'LabelTemp
        '
        Me.LabelTemp.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTemp.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTemp.Location = New System.Drawing.Point(52, 33)
        Me.LabelTemp.Name = "LabelTemp"
        Me.LabelTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTemp.Size = New System.Drawing.Size(395, 105)
        Me.LabelTemp.TabIndex = 2
        Me.LabelTemp.Text = "000.00"
        Me.LabelTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(696, 1)
        Me.Line1.TabIndex = 12
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Menu
        Me.MainMenu1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNports, Me.mnPortsList, Me.MNsettings, Me.MNFactorySettings, Me.MNDataLog, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.MNsave})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(546, 28)
        Me.MainMenu1.TabIndex = 13
        '
        'MNports
        '
        Me.MNports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNcom1, Me.MNcom2, Me.MNcom3, Me.MNcom4, Me.MNcom5, Me.MNcom6, Me.MNcom7, Me.MNcom8, Me.MNDisconnect})
        Me.MNports.Name = "MNports"
        Me.MNports.Size = New System.Drawing.Size(49, 24)
        Me.MNports.Text = "Ports"
        Me.MNports.Visible = False
        '
        'MNcom1
        '
        Me.MNcom1.Name = "MNcom1"
        Me.MNcom1.Size = New System.Drawing.Size(110, 22)
        Me.MNcom1.Text = "COM1"
        '
        'MNcom2
        '
        Me.MNcom2.Name = "MNcom2"
        Me.MNcom2.Size = New System.Drawing.Size(110, 22)
        Me.MNcom2.Text = "COM2"
        '
        'MNcom3
        '
        Me.MNcom3.Name = "MNcom3"
        Me.MNcom3.Size = New System.Drawing.Size(110, 22)
        Me.MNcom3.Text = "COM3"
        '
        'MNcom4
        '
        Me.MNcom4.Name = "MNcom4"
        Me.MNcom4.Size = New System.Drawing.Size(110, 22)
        Me.MNcom4.Text = "COM4"
        '
        'MNcom5
        '
        Me.MNcom5.Name = "MNcom5"
        Me.MNcom5.Size = New System.Drawing.Size(110, 22)
        Me.MNcom5.Text = "COM5"
        '
        'MNcom6
        '
        Me.MNcom6.Name = "MNcom6"
        Me.MNcom6.Size = New System.Drawing.Size(110, 22)
        Me.MNcom6.Text = "COM6"
        '
        'MNcom7
        '
        Me.MNcom7.Name = "MNcom7"
        Me.MNcom7.Size = New System.Drawing.Size(110, 22)
        Me.MNcom7.Text = "COM7"
        '
        'MNcom8
        '
        Me.MNcom8.Name = "MNcom8"
        Me.MNcom8.Size = New System.Drawing.Size(110, 22)
        Me.MNcom8.Text = "COM8"
        '
        'MNDisconnect
        '
        Me.MNDisconnect.Name = "MNDisconnect"
        Me.MNDisconnect.Size = New System.Drawing.Size(110, 22)
        Me.MNDisconnect.Text = "Close"
        '
        'mnPortsList
        '
        Me.mnPortsList.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.mnPortsList.Name = "mnPortsList"
        Me.mnPortsList.Size = New System.Drawing.Size(75, 24)
        Me.mnPortsList.Sorted = True
        Me.mnPortsList.Text = "Ports"
        '
        'MNsettings
        '
        Me.MNsettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNzero, Me.MNcali, Me.MNchannel, Me.MNavgNo, Me.MNPowerSetting, Me.MNLoadCalTable, Me.ToolStripSeparator1, Me.MNSWOptions})
        Me.MNsettings.Name = "MNsettings"
        Me.MNsettings.Size = New System.Drawing.Size(66, 24)
        Me.MNsettings.Text = "Settings"
        '
        'MNzero
        '
        Me.MNzero.Name = "MNzero"
        Me.MNzero.Size = New System.Drawing.Size(175, 22)
        Me.MNzero.Text = "Zero and Span"
        '
        'MNcali
        '
        Me.MNcali.Name = "MNcali"
        Me.MNcali.Size = New System.Drawing.Size(175, 22)
        Me.MNcali.Text = "Prob.Cali.No"
        '
        'MNchannel
        '
        Me.MNchannel.Name = "MNchannel"
        Me.MNchannel.Size = New System.Drawing.Size(175, 22)
        Me.MNchannel.Text = "Channel No."
        '
        'MNavgNo
        '
        Me.MNavgNo.Name = "MNavgNo"
        Me.MNavgNo.Size = New System.Drawing.Size(175, 22)
        Me.MNavgNo.Text = "Averaging No."
        '
        'MNPowerSetting
        '
        Me.MNPowerSetting.Name = "MNPowerSetting"
        Me.MNPowerSetting.Size = New System.Drawing.Size(175, 22)
        Me.MNPowerSetting.Text = "Power Setting"
        '
        'MNLoadCalTable
        '
        Me.MNLoadCalTable.Name = "MNLoadCalTable"
        Me.MNLoadCalTable.Size = New System.Drawing.Size(175, 22)
        Me.MNLoadCalTable.Text = "Load Cal. Table"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'MNSWOptions
        '
        Me.MNSWOptions.Name = "MNSWOptions"
        Me.MNSWOptions.Size = New System.Drawing.Size(175, 22)
        Me.MNSWOptions.Text = "Software Options"
        '
        'MNFactorySettings
        '
        Me.MNFactorySettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNoffset, Me.MNloop, Me.MNserial, Me.MNpn, Me.MNbrdTemp, Me.ProbeEfficiencyToolStripMenuItem, Me.UVLEDHoursToolStripMenuItem})
        Me.MNFactorySettings.Name = "MNFactorySettings"
        Me.MNFactorySettings.Size = New System.Drawing.Size(112, 24)
        Me.MNFactorySettings.Text = "Factory Settings"
        '
        'MNoffset
        '
        Me.MNoffset.Name = "MNoffset"
        Me.MNoffset.Size = New System.Drawing.Size(197, 22)
        Me.MNoffset.Text = "Sensor Offset"
        '
        'MNloop
        '
        Me.MNloop.Name = "MNloop"
        Me.MNloop.Size = New System.Drawing.Size(197, 22)
        Me.MNloop.Text = "Current Loop Adj."
        '
        'MNserial
        '
        Me.MNserial.Name = "MNserial"
        Me.MNserial.Size = New System.Drawing.Size(197, 22)
        Me.MNserial.Text = "Serial No."
        '
        'MNpn
        '
        Me.MNpn.Name = "MNpn"
        Me.MNpn.Size = New System.Drawing.Size(197, 22)
        Me.MNpn.Text = "ASY No. and FGA No."
        '
        'MNbrdTemp
        '
        Me.MNbrdTemp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNtempoff, Me.MNtempon})
        Me.MNbrdTemp.Name = "MNbrdTemp"
        Me.MNbrdTemp.Size = New System.Drawing.Size(197, 22)
        Me.MNbrdTemp.Text = "Board Temp. Comp."
        '
        'MNtempoff
        '
        Me.MNtempoff.Name = "MNtempoff"
        Me.MNtempoff.Size = New System.Drawing.Size(93, 22)
        Me.MNtempoff.Text = "Off"
        '
        'MNtempon
        '
        Me.MNtempon.Name = "MNtempon"
        Me.MNtempon.Size = New System.Drawing.Size(93, 22)
        Me.MNtempon.Text = "On"
        '
        'ProbeEfficiencyToolStripMenuItem
        '
        Me.ProbeEfficiencyToolStripMenuItem.Name = "ProbeEfficiencyToolStripMenuItem"
        Me.ProbeEfficiencyToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ProbeEfficiencyToolStripMenuItem.Text = "Probe Efficiency"
        '
        'UVLEDHoursToolStripMenuItem
        '
        Me.UVLEDHoursToolStripMenuItem.Name = "UVLEDHoursToolStripMenuItem"
        Me.UVLEDHoursToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.UVLEDHoursToolStripMenuItem.Text = "UV LED Hours"
        '
        'MNDataLog
        '
        Me.MNDataLog.Name = "MNDataLog"
        Me.MNDataLog.Size = New System.Drawing.Size(70, 24)
        Me.MNDataLog.Text = "Data Log"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNDeviceSummary})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(51, 24)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'MNDeviceSummary
        '
        Me.MNDeviceSummary.Name = "MNDeviceSummary"
        Me.MNDeviceSummary.Size = New System.Drawing.Size(183, 22)
        Me.MNDeviceSummary.Text = "Device Information"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.FactoryToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(45, 24)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'FactoryToolStripMenuItem
        '
        Me.FactoryToolStripMenuItem.Name = "FactoryToolStripMenuItem"
        Me.FactoryToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.FactoryToolStripMenuItem.Text = "Login"
        '
        'MNsave
        '
        Me.MNsave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNstart, Me.MNstop, Me.MNsample, Me.SetLogFileToolStripMenuItem, Me.DataLogToolStripMenuItem})
        Me.MNsave.Name = "MNsave"
        Me.MNsave.Size = New System.Drawing.Size(87, 24)
        Me.MNsave.Text = "Save to File"
        Me.MNsave.Visible = False
        '
        'MNstart
        '
        Me.MNstart.Name = "MNstart"
        Me.MNstart.Size = New System.Drawing.Size(171, 22)
        Me.MNstart.Text = "Start"
        '
        'MNstop
        '
        Me.MNstop.Checked = True
        Me.MNstop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MNstop.Name = "MNstop"
        Me.MNstop.Size = New System.Drawing.Size(171, 22)
        Me.MNstop.Text = "Stop"
        '
        'MNsample
        '
        Me.MNsample.Name = "MNsample"
        Me.MNsample.Size = New System.Drawing.Size(171, 22)
        Me.MNsample.Text = "Set Sample time"
        '
        'SetLogFileToolStripMenuItem
        '
        Me.SetLogFileToolStripMenuItem.Name = "SetLogFileToolStripMenuItem"
        Me.SetLogFileToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SetLogFileToolStripMenuItem.Text = "Set Log File"
        '
        'DataLogToolStripMenuItem
        '
        Me.DataLogToolStripMenuItem.Name = "DataLogToolStripMenuItem"
        Me.DataLogToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DataLogToolStripMenuItem.Text = "Data Log"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'FrameProbeEfficiency
        '
        Me.FrameProbeEfficiency.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FrameProbeEfficiency.Controls.Add(Me.LabelProbeEfficiency)
        Me.FrameProbeEfficiency.Controls.Add(Me.Label3)
        Me.FrameProbeEfficiency.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProbeEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProbeEfficiency.Location = New System.Drawing.Point(36, 341)
        Me.FrameProbeEfficiency.Name = "FrameProbeEfficiency"
        Me.FrameProbeEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProbeEfficiency.Size = New System.Drawing.Size(150, 85)
        Me.FrameProbeEfficiency.TabIndex = 8
        Me.FrameProbeEfficiency.TabStop = False
        Me.FrameProbeEfficiency.Text = "Probe Eff [%]"
        '
        'LabelProbeEfficiency
        '
        Me.LabelProbeEfficiency.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelProbeEfficiency.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelProbeEfficiency.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProbeEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelProbeEfficiency.Location = New System.Drawing.Point(26, 36)
        Me.LabelProbeEfficiency.Name = "LabelProbeEfficiency"
        Me.LabelProbeEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelProbeEfficiency.Size = New System.Drawing.Size(102, 37)
        Me.LabelProbeEfficiency.TabIndex = 12
        Me.LabelProbeEfficiency.Text = "00.0"
        Me.LabelProbeEfficiency.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 56.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(104, 39)
        Me.Label3.TabIndex = 7
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameLedEfficiency
        '
        Me.FrameLedEfficiency.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FrameLedEfficiency.Controls.Add(Me.LabelLedEfficiency)
        Me.FrameLedEfficiency.Controls.Add(Me.Label5)
        Me.FrameLedEfficiency.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameLedEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLedEfficiency.Location = New System.Drawing.Point(204, 341)
        Me.FrameLedEfficiency.Name = "FrameLedEfficiency"
        Me.FrameLedEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLedEfficiency.Size = New System.Drawing.Size(153, 85)
        Me.FrameLedEfficiency.TabIndex = 9
        Me.FrameLedEfficiency.TabStop = False
        Me.FrameLedEfficiency.Text = "LED Eff [%]"
        '
        'LabelLedEfficiency
        '
        Me.LabelLedEfficiency.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelLedEfficiency.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLedEfficiency.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLedEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLedEfficiency.Location = New System.Drawing.Point(39, 36)
        Me.LabelLedEfficiency.Name = "LabelLedEfficiency"
        Me.LabelLedEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLedEfficiency.Size = New System.Drawing.Size(82, 37)
        Me.LabelLedEfficiency.TabIndex = 11
        Me.LabelLedEfficiency.Text = "00.0"
        Me.LabelLedEfficiency.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 56.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(125, 52)
        Me.Label5.TabIndex = 7
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusChanNum, Me.ToolStripStatusBoardT, Me.ToolStripStatusMaxBoardT})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 606)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(546, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusChanNum
        '
        Me.ToolStripStatusChanNum.Name = "ToolStripStatusChanNum"
        Me.ToolStripStatusChanNum.Size = New System.Drawing.Size(82, 17)
        Me.ToolStripStatusChanNum.Text = "Channel #       "
        '
        'ToolStripStatusBoardT
        '
        Me.ToolStripStatusBoardT.AutoSize = False
        Me.ToolStripStatusBoardT.Name = "ToolStripStatusBoardT"
        Me.ToolStripStatusBoardT.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusBoardT.Tag = ""
        Me.ToolStripStatusBoardT.Text = "Board T°"
        Me.ToolStripStatusBoardT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusMaxBoardT
        '
        Me.ToolStripStatusMaxBoardT.AutoSize = False
        Me.ToolStripStatusMaxBoardT.Name = "ToolStripStatusMaxBoardT"
        Me.ToolStripStatusMaxBoardT.Size = New System.Drawing.Size(110, 17)
        Me.ToolStripStatusMaxBoardT.Text = "Max Board T°"
        Me.ToolStripStatusMaxBoardT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrameOutputPw
        '
        Me.FrameOutputPw.Controls.Add(Me.LabelOutputPw)
        Me.FrameOutputPw.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FrameOutputPw.Location = New System.Drawing.Point(375, 255)
        Me.FrameOutputPw.Name = "FrameOutputPw"
        Me.FrameOutputPw.Size = New System.Drawing.Size(149, 76)
        Me.FrameOutputPw.TabIndex = 19
        Me.FrameOutputPw.TabStop = False
        Me.FrameOutputPw.Text = "LED Output [uW]"
        '
        'LabelOutputPw
        '
        Me.LabelOutputPw.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LabelOutputPw.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOutputPw.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputPw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelOutputPw.Location = New System.Drawing.Point(37, 24)
        Me.LabelOutputPw.Name = "LabelOutputPw"
        Me.LabelOutputPw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOutputPw.Size = New System.Drawing.Size(85, 35)
        Me.LabelOutputPw.TabIndex = 20
        Me.LabelOutputPw.Text = "000"
        Me.LabelOutputPw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameUMonitor
        '
        Me.FrameUMonitor.Controls.Add(Me.LabelUMonitor)
        Me.FrameUMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameUMonitor.Location = New System.Drawing.Point(375, 341)
        Me.FrameUMonitor.Name = "FrameUMonitor"
        Me.FrameUMonitor.Size = New System.Drawing.Size(149, 85)
        Me.FrameUMonitor.TabIndex = 20
        Me.FrameUMonitor.TabStop = False
        Me.FrameUMonitor.Text = "U Monitor"
        '
        'LabelUMonitor
        '
        Me.LabelUMonitor.AutoSize = True
        Me.LabelUMonitor.Font = New System.Drawing.Font("Arial Unicode MS", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUMonitor.Location = New System.Drawing.Point(39, 34)
        Me.LabelUMonitor.Name = "LabelUMonitor"
        Me.LabelUMonitor.Size = New System.Drawing.Size(60, 36)
        Me.LabelUMonitor.TabIndex = 0
        Me.LabelUMonitor.Text = "000"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.logo_photon
        Me.PictureBox1.Location = New System.Drawing.Point(241, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(281, 26)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'TemperatureDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(546, 628)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FrameUMonitor)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.FrameOutputPw)
        Me.Controls.Add(Me.FrameLedEfficiency)
        Me.Controls.Add(Me.FrameProbeEfficiency)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.FrameTimeDecay)
        Me.Controls.Add(Me.FrameTemp)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Location = New System.Drawing.Point(11, 57)
        Me.MaximizeBox = False
        Me.Name = "TemperatureDisplay"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "SCC-0203A FTC-DIN-GT-HT Software"
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.FrameTimeDecay.ResumeLayout(False)
        Me.FrameTemp.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FrameProbeEfficiency.ResumeLayout(False)
        Me.FrameLedEfficiency.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FrameOutputPw.ResumeLayout(False)
        Me.FrameUMonitor.ResumeLayout(False)
        Me.FrameUMonitor.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents LabelLED As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents LabelSignal As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents LabelDK As System.Windows.Forms.Label
    Public WithEvents FrameTimeDecay As System.Windows.Forms.GroupBox
    Public WithEvents LabelTemp As System.Windows.Forms.Label
    Public WithEvents FrameTemp As System.Windows.Forms.GroupBox
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents MNports As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNzero As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcali As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNchannel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNsettings As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNstart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNstop As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNsample As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNsave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public MainMenuOn As Boolean = True
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents FrameProbeEfficiency As System.Windows.Forms.GroupBox
    Public WithEvents LabelProbeEfficiency As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents FrameLedEfficiency As System.Windows.Forms.GroupBox
    Public WithEvents LabelLedEfficiency As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusBoardT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMaxBoardT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FrameOutputPw As System.Windows.Forms.GroupBox
    Public WithEvents LabelOutputPw As System.Windows.Forms.Label
    Friend WithEvents SetLogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNFactorySettings As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNoffset As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNloop As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNserial As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNpn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNbrdTemp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNtempoff As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNtempon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProbeEfficiencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusChanNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FrameUMonitor As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUMonitor As System.Windows.Forms.Label
    Public WithEvents MNcom1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNcom8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNDisconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPortsList As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNSWOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UVLEDHoursToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNLoadCalTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNDeviceSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNPowerSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNavgNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DataLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNDataLog As System.Windows.Forms.ToolStripMenuItem
End Class
