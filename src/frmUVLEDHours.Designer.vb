<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUVLEDHours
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LabelHourL As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LabelHourH As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelHourL = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelHourH = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1-30 mA [hours]"
        '
        'LabelHourL
        '
        Me.LabelHourL.Location = New System.Drawing.Point(166, 24)
        Me.LabelHourL.Name = "LabelHourL"
        Me.LabelHourL.Size = New System.Drawing.Size(80, 20)
        Me.LabelHourL.TabIndex = 1
        Me.LabelHourL.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "31-50 mA [hours]"
        '
        'LabelHourH
        '
        Me.LabelHourH.Location = New System.Drawing.Point(166, 60)
        Me.LabelHourH.Name = "LabelHourH"
        Me.LabelHourH.Size = New System.Drawing.Size(80, 20)
        Me.LabelHourH.TabIndex = 3
        Me.LabelHourH.Text = "0"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(50, 105)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "OK"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(150, 105)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(57, 25)
        Me.Command2.TabIndex = 5
        Me.Command2.Text = "Clear"
        '
        'frmUVLEDHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelHourL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelHourH)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUVLEDHours"
        Me.Text = "UV LED Hours"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
