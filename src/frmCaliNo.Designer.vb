<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaliNo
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
    Public WithEvents TxtCali As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCali = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Probe Offset No."
        '
        'TxtCali
        '
        Me.TxtCali.Location = New System.Drawing.Point(126, 21)
        Me.TxtCali.Name = "TxtCali"
        Me.TxtCali.Size = New System.Drawing.Size(49, 20)
        Me.TxtCali.TabIndex = 1
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(72, 70)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "OK"
        '
        'frmCaliNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(203, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCali)
        Me.Controls.Add(Me.Command1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCaliNo"
        Me.Text = "Prob.Cali.No"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
