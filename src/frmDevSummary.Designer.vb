<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevSummary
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
    Public WithEvents TxtSummary As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TxtSummary = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TxtSummary
        '
        Me.TxtSummary.Multiline = True
        Me.TxtSummary.ReadOnly = True
        Me.TxtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSummary.Location = New System.Drawing.Point(10, 10)
        Me.TxtSummary.Name = "TxtSummary"
        Me.TxtSummary.Size = New System.Drawing.Size(400, 340)
        Me.TxtSummary.TabIndex = 0
        '
        'frmDevSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 360)
        Me.Controls.Add(Me.TxtSummary)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevSummary"
        Me.Text = "Device Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
