<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPort, lblMode
        '
        Me.lblPort.Location = New System.Drawing.Point(20, 20)
        Me.lblPort.Size = New System.Drawing.Size(200, 20)
        Me.lblMode.Location = New System.Drawing.Point(20, 50)
        Me.lblMode.Size = New System.Drawing.Size(200, 20)
        '
        'Form2
        '
        Me.ClientSize = New System.Drawing.Size(240, 90)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.lblMode)
        Me.Name = "Form2"
        Me.Text = "デバイス設定"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblPort As Label
    Friend WithEvents lblMode As Label
End Class
