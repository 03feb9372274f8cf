<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataLog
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
    Public WithEvents tboxInterval As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents tboxDuration As System.Windows.Forms.TextBox
    Public WithEvents butStartLog As System.Windows.Forms.Button
    Public WithEvents butPause As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tboxInterval = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tboxDuration = New System.Windows.Forms.TextBox()
        Me.butStartLog = New System.Windows.Forms.Button()
        Me.butPause = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sample interval [s]"
        '
        'tboxInterval
        '
        Me.tboxInterval.Location = New System.Drawing.Point(166, 21)
        Me.tboxInterval.Name = "tboxInterval"
        Me.tboxInterval.Size = New System.Drawing.Size(69, 20)
        Me.tboxInterval.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Number of samples"
        '
        'tboxDuration
        '
        Me.tboxDuration.Location = New System.Drawing.Point(166, 57)
        Me.tboxDuration.Name = "tboxDuration"
        Me.tboxDuration.Size = New System.Drawing.Size(69, 20)
        Me.tboxDuration.TabIndex = 3
        '
        'butStartLog
        '
        Me.butStartLog.Location = New System.Drawing.Point(50, 105)
        Me.butStartLog.Name = "butStartLog"
        Me.butStartLog.Size = New System.Drawing.Size(67, 25)
        Me.butStartLog.TabIndex = 4
        Me.butStartLog.Text = "Start"
        '
        'butPause
        '
        Me.butPause.Enabled = False
        Me.butPause.Location = New System.Drawing.Point(150, 105)
        Me.butPause.Name = "butPause"
        Me.butPause.Size = New System.Drawing.Size(67, 25)
        Me.butPause.TabIndex = 5
        Me.butPause.Text = "Pause"
        '
        'frmDataLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tboxInterval)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tboxDuration)
        Me.Controls.Add(Me.butStartLog)
        Me.Controls.Add(Me.butPause)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataLog"
        Me.Text = "Data Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
