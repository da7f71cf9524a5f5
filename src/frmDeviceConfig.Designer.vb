<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceConfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2, Label1, Label3, lblModel
        '
        Me.Label2.Location = New System.Drawing.Point(20, 20)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Text = "COMポート"
        Me.Label1.Location = New System.Drawing.Point(110, 20)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Location = New System.Drawing.Point(20, 50)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "デバイス"
        Me.lblModel.Location = New System.Drawing.Point(110, 50)
        Me.lblModel.Size = New System.Drawing.Size(150, 20)
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(180, 84)
        Me.cmdOk.Size = New System.Drawing.Size(80, 32)
        Me.cmdOk.Text = "&OK"
        '
        'frmDeviceConfig
        '
        Me.AcceptButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(280, 130)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeviceConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "デバイス読込"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblModel As Label
    Friend WithEvents cmdOk As Button
End Class
