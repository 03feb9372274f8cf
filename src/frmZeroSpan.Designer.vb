<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZeroSpan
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
	Public WithEvents TxtZero As System.Windows.Forms.TextBox
	Public WithEvents TxtSpan As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TxtZero = New System.Windows.Forms.TextBox
		Me.TxtSpan = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TxtZero
        '
        Me.TxtZero.AcceptsReturn = True
        Me.TxtZero.BackColor = System.Drawing.SystemColors.Window
        Me.TxtZero.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtZero.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtZero.Location = New System.Drawing.Point(96, 31)
        Me.TxtZero.MaxLength = 0
        Me.TxtZero.Name = "TxtZero"
        Me.TxtZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtZero.Size = New System.Drawing.Size(49, 20)
        Me.TxtZero.TabIndex = 2
        '
        'TxtSpan
        '
        Me.TxtSpan.AcceptsReturn = True
        Me.TxtSpan.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSpan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSpan.Location = New System.Drawing.Point(96, 72)
        Me.TxtSpan.MaxLength = 0
        Me.TxtSpan.Name = "TxtSpan"
        Me.TxtSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSpan.Size = New System.Drawing.Size(49, 20)
        Me.TxtSpan.TabIndex = 1
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(72, 136)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 0
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(26, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Zero [C]"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(26, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(77, 25)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Span [C]"
        '
        'frmZeroSpan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(203, 206)
        Me.Controls.Add(Me.TxtZero)
        Me.Controls.Add(Me.TxtSpan)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZeroSpan"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Zero and Span"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
