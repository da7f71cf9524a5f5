<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpLowInput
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpLowInput))
        Me.cmdUpperBkCol = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdLowerBkCol = New System.Windows.Forms.Button()
        Me.cmdMiddleBkCol = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkRsOutput = New System.Windows.Forms.CheckBox()
        Me.chkLimit = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtLowerLimit = New System.Windows.Forms.TextBox()
        Me.txtHystelisis = New System.Windows.Forms.TextBox()
        Me.txtUpperLimit = New System.Windows.Forms.TextBox()
        Me.cmdAllSame = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optSendTiming2 = New System.Windows.Forms.RadioButton()
        Me.optSendTiming1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdUpperBkCol
        '
        Me.cmdUpperBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUpperBkCol.Location = New System.Drawing.Point(26, 29)
        Me.cmdUpperBkCol.Name = "cmdUpperBkCol"
        Me.cmdUpperBkCol.Size = New System.Drawing.Size(127, 32)
        Me.cmdUpperBkCol.TabIndex = 102
        Me.cmdUpperBkCol.Text = "上限色設定..."
        Me.cmdUpperBkCol.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(615, 270)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 37)
        Me.cmdCancel.TabIndex = 100
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(517, 270)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 37)
        Me.cmdOk.TabIndex = 99
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdLowerBkCol
        '
        Me.cmdLowerBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLowerBkCol.Location = New System.Drawing.Point(26, 117)
        Me.cmdLowerBkCol.Name = "cmdLowerBkCol"
        Me.cmdLowerBkCol.Size = New System.Drawing.Size(127, 32)
        Me.cmdLowerBkCol.TabIndex = 104
        Me.cmdLowerBkCol.Text = "下限色設定..."
        Me.cmdLowerBkCol.UseVisualStyleBackColor = True
        '
        'cmdMiddleBkCol
        '
        Me.cmdMiddleBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMiddleBkCol.Location = New System.Drawing.Point(26, 72)
        Me.cmdMiddleBkCol.Name = "cmdMiddleBkCol"
        Me.cmdMiddleBkCol.Size = New System.Drawing.Size(127, 32)
        Me.cmdMiddleBkCol.TabIndex = 103
        Me.cmdMiddleBkCol.Text = "中間色設定..."
        Me.cmdMiddleBkCol.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(22, 204)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(472, 112)
        Me.ListView1.TabIndex = 93
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRsOutput)
        Me.GroupBox1.Controls.Add(Me.chkLimit)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.txtLowerLimit)
        Me.GroupBox1.Controls.Add(Me.txtHystelisis)
        Me.GroupBox1.Controls.Add(Me.txtUpperLimit)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(221, 186)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CH1設定"
        '
        'chkRsOutput
        '
        Me.chkRsOutput.AutoSize = True
        Me.chkRsOutput.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkRsOutput.Location = New System.Drawing.Point(22, 158)
        Me.chkRsOutput.Name = "chkRsOutput"
        Me.chkRsOutput.Size = New System.Drawing.Size(123, 20)
        Me.chkRsOutput.TabIndex = 95
        Me.chkRsOutput.Text = "無線出力有効"
        Me.chkRsOutput.UseVisualStyleBackColor = True
        '
        'chkLimit
        '
        Me.chkLimit.AutoSize = True
        Me.chkLimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLimit.Location = New System.Drawing.Point(22, 29)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(163, 20)
        Me.chkLimit.TabIndex = 94
        Me.chkLimit.Text = "上限・下限設定有効"
        Me.chkLimit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "下限設定"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "ヒステリシス"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.Location = New System.Drawing.Point(19, 65)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(72, 16)
        Me.lblName.TabIndex = 104
        Me.lblName.Text = "上限設定"
        '
        'txtLowerLimit
        '
        Me.txtLowerLimit.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLowerLimit.Location = New System.Drawing.Point(101, 91)
        Me.txtLowerLimit.Name = "txtLowerLimit"
        Me.txtLowerLimit.Size = New System.Drawing.Size(96, 26)
        Me.txtLowerLimit.TabIndex = 97
        Me.txtLowerLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHystelisis
        '
        Me.txtHystelisis.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHystelisis.Location = New System.Drawing.Point(101, 124)
        Me.txtHystelisis.Name = "txtHystelisis"
        Me.txtHystelisis.Size = New System.Drawing.Size(96, 26)
        Me.txtHystelisis.TabIndex = 98
        Me.txtHystelisis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUpperLimit
        '
        Me.txtUpperLimit.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpperLimit.Location = New System.Drawing.Point(101, 57)
        Me.txtUpperLimit.Name = "txtUpperLimit"
        Me.txtUpperLimit.Size = New System.Drawing.Size(96, 26)
        Me.txtUpperLimit.TabIndex = 96
        Me.txtUpperLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdAllSame
        '
        Me.cmdAllSame.Location = New System.Drawing.Point(308, 35)
        Me.cmdAllSame.Name = "cmdAllSame"
        Me.cmdAllSame.Size = New System.Drawing.Size(141, 35)
        Me.cmdAllSame.TabIndex = 101
        Me.cmdAllSame.Text = "全チャンネル設定"
        Me.cmdAllSame.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdMiddleBkCol)
        Me.GroupBox2.Controls.Add(Me.cmdLowerBkCol)
        Me.GroupBox2.Controls.Add(Me.cmdUpperBkCol)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(510, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(185, 182)
        Me.GroupBox2.TabIndex = 105
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "比較表示背景色"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optSendTiming2)
        Me.GroupBox3.Controls.Add(Me.optSendTiming1)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(263, 88)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(225, 109)
        Me.GroupBox3.TabIndex = 106
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "コンパレータ出力送信タイミング"
        '
        'optSendTiming2
        '
        Me.optSendTiming2.AutoSize = True
        Me.optSendTiming2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optSendTiming2.Location = New System.Drawing.Point(21, 62)
        Me.optSendTiming2.Name = "optSendTiming2"
        Me.optSendTiming2.Size = New System.Drawing.Size(104, 19)
        Me.optSendTiming2.TabIndex = 0
        Me.optSendTiming2.TabStop = True
        Me.optSendTiming2.Text = "データ表示時"
        Me.optSendTiming2.UseVisualStyleBackColor = True
        '
        'optSendTiming1
        '
        Me.optSendTiming1.AutoSize = True
        Me.optSendTiming1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optSendTiming1.Location = New System.Drawing.Point(21, 31)
        Me.optSendTiming1.Name = "optSendTiming1"
        Me.optSendTiming1.Size = New System.Drawing.Size(104, 19)
        Me.optSendTiming1.TabIndex = 0
        Me.optSendTiming1.TabStop = True
        Me.optSendTiming1.Text = "データ受信時"
        Me.optSendTiming1.UseVisualStyleBackColor = True
        '
        'frmUpLowInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 328)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdAllSame)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(723, 366)
        Me.Name = "frmUpLowInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "上限・下限設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpperBkCol As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdLowerBkCol As System.Windows.Forms.Button
    Friend WithEvents cmdMiddleBkCol As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRsOutput As System.Windows.Forms.CheckBox
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtLowerLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtHystelisis As System.Windows.Forms.TextBox
    Friend WithEvents txtUpperLimit As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdAllSame As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optSendTiming2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSendTiming1 As System.Windows.Forms.RadioButton
End Class
