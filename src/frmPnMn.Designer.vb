<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPnMn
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
    Public WithEvents TxtAsyNo As System.Windows.Forms.TextBox
    Public WithEvents TxtAsyVer As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtAsyRev As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TxtFgaNo As System.Windows.Forms.TextBox
    Public WithEvents TxtFgaVer As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TxtFgaRev As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAsyNo = New System.Windows.Forms.TextBox()
        Me.TxtAsyVer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtAsyRev = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFgaNo = New System.Windows.Forms.TextBox()
        Me.TxtFgaVer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFgaRev = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ASY-"
        '
        'TxtAsyNo
        '
        Me.TxtAsyNo.Location = New System.Drawing.Point(86, 21)
        Me.TxtAsyNo.Name = "TxtAsyNo"
        Me.TxtAsyNo.Size = New System.Drawing.Size(59, 20)
        Me.TxtAsyNo.TabIndex = 1
        '
        'TxtAsyVer
        '
        Me.TxtAsyVer.Location = New System.Drawing.Point(155, 21)
        Me.TxtAsyVer.Name = "TxtAsyVer"
        Me.TxtAsyVer.Size = New System.Drawing.Size(29, 20)
        Me.TxtAsyVer.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(190, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-"
        '
        'TxtAsyRev
        '
        Me.TxtAsyRev.Location = New System.Drawing.Point(208, 21)
        Me.TxtAsyRev.Name = "TxtAsyRev"
        Me.TxtAsyRev.Size = New System.Drawing.Size(29, 20)
        Me.TxtAsyRev.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "FGA-"
        '
        'TxtFgaNo
        '
        Me.TxtFgaNo.Location = New System.Drawing.Point(86, 57)
        Me.TxtFgaNo.Name = "TxtFgaNo"
        Me.TxtFgaNo.Size = New System.Drawing.Size(59, 20)
        Me.TxtFgaNo.TabIndex = 6
        '
        'TxtFgaVer
        '
        Me.TxtFgaVer.Location = New System.Drawing.Point(155, 57)
        Me.TxtFgaVer.Name = "TxtFgaVer"
        Me.TxtFgaVer.Size = New System.Drawing.Size(29, 20)
        Me.TxtFgaVer.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(190, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "-"
        '
        'TxtFgaRev
        '
        Me.TxtFgaRev.Location = New System.Drawing.Point(208, 57)
        Me.TxtFgaRev.Name = "TxtFgaRev"
        Me.TxtFgaRev.Size = New System.Drawing.Size(29, 20)
        Me.TxtFgaRev.TabIndex = 9
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(112, 105)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 10
        Me.Command1.Text = "OK"
        '
        'frmPnMn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtAsyNo)
        Me.Controls.Add(Me.TxtAsyVer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtAsyRev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtFgaNo)
        Me.Controls.Add(Me.TxtFgaVer)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtFgaRev)
        Me.Controls.Add(Me.Command1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPnMn"
        Me.Text = "ASY No. and FGA No."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
