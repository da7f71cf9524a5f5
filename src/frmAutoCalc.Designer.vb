<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoCalc
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMinBefore = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMaxBefore = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMinAfter = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMaxAfter = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtMinBefore)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtMaxBefore)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(200, 110)
        Me.GroupBox1.Text = "変換前(入力)"
        '
        'Label1, txtMinBefore, Label2, txtMaxBefore, ComboBox1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "最小"
        Me.txtMinBefore.Location = New System.Drawing.Point(64, 20)
        Me.txtMinBefore.Size = New System.Drawing.Size(120, 20)
        Me.txtMinBefore.TabIndex = 0
        Me.Label2.Location = New System.Drawing.Point(10, 50)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "最大"
        Me.txtMaxBefore.Location = New System.Drawing.Point(64, 48)
        Me.txtMaxBefore.Size = New System.Drawing.Size(120, 20)
        Me.txtMaxBefore.TabIndex = 1
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(64, 76)
        Me.ComboBox1.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtMinAfter)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtMaxAfter)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(224, 12)
        Me.GroupBox2.Size = New System.Drawing.Size(250, 110)
        Me.GroupBox2.Text = "変換後(表示)"
        '
        'Label3, txtMinAfter, Label19, Label4, txtMaxAfter, Label16, ComboBox2
        '
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Text = "最小"
        Me.txtMinAfter.Location = New System.Drawing.Point(64, 20)
        Me.txtMinAfter.Size = New System.Drawing.Size(120, 20)
        Me.txtMinAfter.TabIndex = 3
        Me.Label19.Location = New System.Drawing.Point(190, 22)
        Me.Label19.Size = New System.Drawing.Size(55, 20)
        Me.Label4.Location = New System.Drawing.Point(10, 50)
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Text = "最大"
        Me.txtMaxAfter.Location = New System.Drawing.Point(64, 48)
        Me.txtMaxAfter.Size = New System.Drawing.Size(120, 20)
        Me.txtMaxAfter.TabIndex = 4
        Me.Label16.Location = New System.Drawing.Point(190, 50)
        Me.Label16.Size = New System.Drawing.Size(55, 20)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(64, 76)
        Me.ComboBox2.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox2.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox3.Size = New System.Drawing.Size(462, 110)
        Me.GroupBox3.Text = "スケール"
        '
        'Label5, TextBox1, Label7, TextBox2, Label8, TextBox3, Label9, TextBox4, Label6
        '
        Me.Label5.Location = New System.Drawing.Point(10, 22)
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.Text = "VB上限"
        Me.TextBox1.Location = New System.Drawing.Point(84, 20)
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 6
        Me.Label7.Location = New System.Drawing.Point(10, 50)
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.Text = "VB下限"
        Me.TextBox2.Location = New System.Drawing.Point(84, 48)
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 7
        Me.Label8.Location = New System.Drawing.Point(200, 22)
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.Text = "表示上限"
        Me.TextBox3.Location = New System.Drawing.Point(274, 20)
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 8
        Me.Label9.Location = New System.Drawing.Point(200, 50)
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.Text = "表示下限"
        Me.TextBox4.Location = New System.Drawing.Point(274, 48)
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 9
        Me.Label6.Location = New System.Drawing.Point(380, 36)
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        '
        'RadioButton1, RadioButton3
        '
        Me.RadioButton1.Location = New System.Drawing.Point(84, 78)
        Me.RadioButton1.Size = New System.Drawing.Size(110, 22)
        Me.RadioButton1.TabIndex = 10
        Me.RadioButton1.Text = "下限処理なし"
        Me.RadioButton3.Location = New System.Drawing.Point(274, 78)
        Me.RadioButton3.Size = New System.Drawing.Size(110, 22)
        Me.RadioButton3.TabIndex = 11
        Me.RadioButton3.Text = "下限でクリップ"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(290, 252)
        Me.cmdOk.Size = New System.Drawing.Size(80, 32)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(394, 252)
        Me.cmdCancel.Size = New System.Drawing.Size(80, 32)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Cancel"
        '
        'frmAutoCalc
        '
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 296)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoCalc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スケール変換設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtMinBefore As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtMaxBefore As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtMinAfter As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtMaxAfter As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents cmdOk As Button
    Friend WithEvents cmdCancel As Button
End Class
