<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeisuInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeisuInput))
        Me.txtTaniInput = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdBkCol = New System.Windows.Forms.Button()
        Me.chkLimit = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtTaniInput
        '
        Me.txtTaniInput.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaniInput.Location = New System.Drawing.Point(135, 42)
        Me.txtTaniInput.Name = "txtTaniInput"
        Me.txtTaniInput.Size = New System.Drawing.Size(119, 26)
        Me.txtTaniInput.TabIndex = 7
        Me.txtTaniInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(205, 111)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 37)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(94, 111)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 37)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.Location = New System.Drawing.Point(38, 47)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(85, 16)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "係数の入力"
        '
        'cmdBkCol
        '
        Me.cmdBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBkCol.Location = New System.Drawing.Point(271, 38)
        Me.cmdBkCol.Name = "cmdBkCol"
        Me.cmdBkCol.Size = New System.Drawing.Size(71, 32)
        Me.cmdBkCol.TabIndex = 89
        Me.cmdBkCol.Text = "色設定..."
        Me.cmdBkCol.UseVisualStyleBackColor = True
        Me.cmdBkCol.Visible = False
        '
        'chkLimit
        '
        Me.chkLimit.AutoSize = True
        Me.chkLimit.Location = New System.Drawing.Point(142, 83)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(96, 16)
        Me.chkLimit.TabIndex = 90
        Me.chkLimit.Text = "上限設定有効"
        Me.chkLimit.UseVisualStyleBackColor = True
        Me.chkLimit.Visible = False
        '
        'frmKeisuInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 171)
        Me.Controls.Add(Me.chkLimit)
        Me.Controls.Add(Me.cmdBkCol)
        Me.Controls.Add(Me.txtTaniInput)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeisuInput"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmKeisuInput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTaniInput As TextBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents lblName As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents cmdBkCol As Button
    Friend WithEvents chkLimit As CheckBox
End Class
