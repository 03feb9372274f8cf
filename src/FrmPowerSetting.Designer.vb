<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPowerSetting
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Option3mA As System.Windows.Forms.RadioButton
    Public WithEvents OptionMax As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents TxtPwr As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Option3mA = New System.Windows.Forms.RadioButton()
        Me.OptionMax = New System.Windows.Forms.RadioButton()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.TxtPwr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Option3mA)
        Me.Frame1.Controls.Add(Me.OptionMax)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 110)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(258, 51)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Analog output low power error setting"
        '
        'Option3mA
        '
        Me.Option3mA.BackColor = System.Drawing.SystemColors.Control
        Me.Option3mA.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3mA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3mA.Location = New System.Drawing.Point(161, 16)
        Me.Option3mA.Name = "Option3mA"
        Me.Option3mA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3mA.Size = New System.Drawing.Size(65, 25)
        Me.Option3mA.TabIndex = 7
        Me.Option3mA.TabStop = True
        Me.Option3mA.Text = "3mA"
        Me.Option3mA.UseVisualStyleBackColor = False
        '
        'OptionMax
        '
        Me.OptionMax.BackColor = System.Drawing.SystemColors.Control
        Me.OptionMax.Checked = True
        Me.OptionMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionMax.Location = New System.Drawing.Point(54, 16)
        Me.OptionMax.Name = "OptionMax"
        Me.OptionMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionMax.Size = New System.Drawing.Size(88, 25)
        Me.OptionMax.TabIndex = 6
        Me.OptionMax.TabStop = True
        Me.OptionMax.Text = "Max Cur"
        Me.OptionMax.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(125, 169)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(49, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'TxtPwr
        '
        Me.TxtPwr.AcceptsReturn = True
        Me.TxtPwr.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPwr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPwr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPwr.Location = New System.Drawing.Point(115, 65)
        Me.TxtPwr.MaxLength = 0
        Me.TxtPwr.Name = "TxtPwr"
        Me.TxtPwr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPwr.Size = New System.Drawing.Size(39, 20)
        Me.TxtPwr.TabIndex = 2
        Me.TxtPwr.Text = "350"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(160, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "nW"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(100, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "(From 50 to 500)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(63, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(189, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Power Setting: (Step:50)"
        '
        'FrmPowerSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(307, 206)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.TxtPwr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPowerSetting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Power Setting"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
