<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrentLoop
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
    Public WithEvents Txt20mA As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Txt4mA As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt20mA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt4mA = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Loop 20 mA Adj."
        '
        'Txt20mA
        '
        Me.Txt20mA.Location = New System.Drawing.Point(146, 21)
        Me.Txt20mA.Name = "Txt20mA"
        Me.Txt20mA.Size = New System.Drawing.Size(59, 20)
        Me.Txt20mA.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Loop 4 mA Adj."
        '
        'Txt4mA
        '
        Me.Txt4mA.Location = New System.Drawing.Point(146, 57)
        Me.Txt4mA.Name = "Txt4mA"
        Me.Txt4mA.Size = New System.Drawing.Size(59, 20)
        Me.Txt4mA.TabIndex = 3
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(82, 105)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "OK"
        '
        'frmCurrentLoop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(223, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txt20mA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt4mA)
        Me.Controls.Add(Me.Command1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrentLoop"
        Me.Text = "Current Loop Adj."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
