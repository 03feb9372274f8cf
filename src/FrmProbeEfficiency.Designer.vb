<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProbeEfficiency
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtOutput = New System.Windows.Forms.TextBox()
        Me.TextProbeEfficiency = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtOutput
        '
        Me.TxtOutput.AcceptsReturn = True
        Me.TxtOutput.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOutput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOutput.Location = New System.Drawing.Point(123, 56)
        Me.TxtOutput.MaxLength = 0
        Me.TxtOutput.Name = "TxtOutput"
        Me.TxtOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutput.Size = New System.Drawing.Size(39, 20)
        Me.TxtOutput.TabIndex = 3
        Me.TxtOutput.Text = "0"
        '
        'TextProbeEfficiency
        '
        Me.TextProbeEfficiency.AcceptsReturn = True
        Me.TextProbeEfficiency.BackColor = System.Drawing.SystemColors.Window
        Me.TextProbeEfficiency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextProbeEfficiency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextProbeEfficiency.Location = New System.Drawing.Point(123, 149)
        Me.TextProbeEfficiency.MaxLength = 0
        Me.TextProbeEfficiency.Name = "TextProbeEfficiency"
        Me.TextProbeEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextProbeEfficiency.Size = New System.Drawing.Size(39, 20)
        Me.TextProbeEfficiency.TabIndex = 4
        Me.TextProbeEfficiency.Text = "0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(66, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(168, 40)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Low Probe Efficiency Warning Limit [%]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(55, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(179, 27)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "LED Output@20mA [uW]"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(123, 187)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(49, 25)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'frmProbeEfficiency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextProbeEfficiency)
        Me.Controls.Add(Me.TxtOutput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProbeEfficiency"
        Me.Text = "Probe Efficiency"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TxtOutput As System.Windows.Forms.TextBox
    Public WithEvents TextProbeEfficiency As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
End Class
