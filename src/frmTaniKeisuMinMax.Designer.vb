<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaniKeisuMinMax
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaniKeisuMinMax))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tani = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaniComme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Keisu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Offset1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Offset2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Scale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpperLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowerLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowBattery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DispKetaCtrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbTani = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdLowerBkCol = New System.Windows.Forms.Button()
        Me.cmdUpperBkCol = New System.Windows.Forms.Button()
        Me.cmdMiddleBkCol = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdLowBattCol = New System.Windows.Forms.Button()
        Me.cmbDispPoint = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CH, Me.Tani, Me.TaniComme, Me.Keisu, Me.Offset1, Me.Offset2, Me.Scale, Me.UpperLimit, Me.LowerLimit, Me.LowBattery, Me.DispKetaCtrl})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(930, 336)
        Me.DataGridView1.TabIndex = 0
        '
        'CH
        '
        Me.CH.HeaderText = "ch番号"
        Me.CH.Name = "CH"
        Me.CH.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CH.Width = 60
        '
        'Tani
        '
        Me.Tani.HeaderText = "単位"
        Me.Tani.MaxInputLength = 16
        Me.Tani.Name = "Tani"
        Me.Tani.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tani.Width = 80
        '
        'TaniComme
        '
        Me.TaniComme.HeaderText = "単位コメント"
        Me.TaniComme.MaxInputLength = 32
        Me.TaniComme.Name = "TaniComme"
        Me.TaniComme.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TaniComme.Width = 80
        '
        'Keisu
        '
        Me.Keisu.HeaderText = "係数"
        Me.Keisu.MaxInputLength = 16
        Me.Keisu.Name = "Keisu"
        Me.Keisu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Keisu.Width = 80
        '
        'Offset1
        '
        Me.Offset1.HeaderText = "オフセット1"
        Me.Offset1.Name = "Offset1"
        Me.Offset1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Offset1.Width = 80
        '
        'Offset2
        '
        Me.Offset2.HeaderText = "オフセット2"
        Me.Offset2.Name = "Offset2"
        Me.Offset2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Offset2.Width = 80
        '
        'Scale
        '
        Me.Scale.HeaderText = "スケール"
        Me.Scale.Name = "Scale"
        Me.Scale.ReadOnly = True
        Me.Scale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Scale.Width = 80
        '
        'UpperLimit
        '
        Me.UpperLimit.HeaderText = "上限値"
        Me.UpperLimit.MaxInputLength = 16
        Me.UpperLimit.Name = "UpperLimit"
        Me.UpperLimit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UpperLimit.Width = 80
        '
        'LowerLimit
        '
        Me.LowerLimit.HeaderText = "下限値"
        Me.LowerLimit.MaxInputLength = 16
        Me.LowerLimit.Name = "LowerLimit"
        Me.LowerLimit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LowerLimit.Width = 80
        '
        'LowBattery
        '
        Me.LowBattery.HeaderText = "電圧低下警告"
        Me.LowBattery.Name = "LowBattery"
        Me.LowBattery.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LowBattery.Width = 90
        '
        'DispKetaCtrl
        '
        Me.DispKetaCtrl.HeaderText = "小数桁制限"
        Me.DispKetaCtrl.Name = "DispKetaCtrl"
        Me.DispKetaCtrl.ReadOnly = True
        Me.DispKetaCtrl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DispKetaCtrl.Width = 80
        '
        'cmbTani
        '
        Me.cmbTani.FormattingEnabled = True
        Me.cmbTani.Location = New System.Drawing.Point(62, 400)
        Me.cmbTani.Name = "cmbTani"
        Me.cmbTani.Size = New System.Drawing.Size(88, 20)
        Me.cmbTani.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(490, 405)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 37)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(382, 405)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 37)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdLowerBkCol
        '
        Me.cmdLowerBkCol.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLowerBkCol.Location = New System.Drawing.Point(674, 12)
        Me.cmdLowerBkCol.Name = "cmdLowerBkCol"
        Me.cmdLowerBkCol.Size = New System.Drawing.Size(80, 24)
        Me.cmdLowerBkCol.TabIndex = 104
        Me.cmdLowerBkCol.Text = "下限値色"
        Me.cmdLowerBkCol.UseVisualStyleBackColor = True
        '
        'cmdUpperBkCol
        '
        Me.cmdUpperBkCol.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUpperBkCol.Location = New System.Drawing.Point(598, 12)
        Me.cmdUpperBkCol.Name = "cmdUpperBkCol"
        Me.cmdUpperBkCol.Size = New System.Drawing.Size(76, 24)
        Me.cmdUpperBkCol.TabIndex = 102
        Me.cmdUpperBkCol.Text = "上限値色"
        Me.cmdUpperBkCol.UseVisualStyleBackColor = True
        '
        'cmdMiddleBkCol
        '
        Me.cmdMiddleBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMiddleBkCol.Location = New System.Drawing.Point(674, 407)
        Me.cmdMiddleBkCol.Name = "cmdMiddleBkCol"
        Me.cmdMiddleBkCol.Size = New System.Drawing.Size(127, 32)
        Me.cmdMiddleBkCol.TabIndex = 103
        Me.cmdMiddleBkCol.Text = "中間色設定..."
        Me.cmdMiddleBkCol.UseVisualStyleBackColor = True
        Me.cmdMiddleBkCol.Visible = False
        '
        'cmdLowBattCol
        '
        Me.cmdLowBattCol.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLowBattCol.Location = New System.Drawing.Point(754, 12)
        Me.cmdLowBattCol.Name = "cmdLowBattCol"
        Me.cmdLowBattCol.Size = New System.Drawing.Size(91, 24)
        Me.cmdLowBattCol.TabIndex = 105
        Me.cmdLowBattCol.Text = "電圧低下警告色"
        Me.cmdLowBattCol.UseVisualStyleBackColor = True
        '
        'cmbDispPoint
        '
        Me.cmbDispPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDispPoint.FormattingEnabled = True
        Me.cmbDispPoint.Location = New System.Drawing.Point(174, 400)
        Me.cmbDispPoint.Name = "cmbDispPoint"
        Me.cmbDispPoint.Size = New System.Drawing.Size(88, 20)
        Me.cmbDispPoint.TabIndex = 107
        '
        'frmTaniKeisuMinMax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 451)
        Me.Controls.Add(Me.cmbDispPoint)
        Me.Controls.Add(Me.cmdLowBattCol)
        Me.Controls.Add(Me.cmdLowerBkCol)
        Me.Controls.Add(Me.cmdMiddleBkCol)
        Me.Controls.Add(Me.cmdUpperBkCol)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmbTani)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(970, 1024)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(865, 180)
        Me.Name = "frmTaniKeisuMinMax"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "単位／係数／上下限値の入力"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents cmbTani As ComboBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents cmdMiddleBkCol As Button
    Friend WithEvents cmdLowerBkCol As Button
    Friend WithEvents cmdUpperBkCol As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents cmdLowBattCol As Button
    Friend WithEvents cmbDispPoint As ComboBox
    Friend WithEvents CH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tani As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaniComme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Keisu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Offset1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Offset2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Scale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpperLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LowerLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LowBattery As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DispKetaCtrl As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
