<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbValidChan = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtDropCnt = New System.Windows.Forms.TextBox()
        Me.cmdMyDocument = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRFlimit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBatteryLower = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkValidChanDisp = New System.Windows.Forms.CheckBox()
        Me.chkDropValHold = New System.Windows.Forms.CheckBox()
        Me.chkZoomPanelCh4 = New System.Windows.Forms.CheckBox()
        Me.txtInvalidValString = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdChange = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdDropBkCol = New System.Windows.Forms.Button()
        Me.cmdBattBkCol = New System.Windows.Forms.Button()
        Me.cmdRFBkCol = New System.Windows.Forms.Button()
        Me.cmdAllColDefault = New System.Windows.Forms.Button()
        Me.chkTempDisp = New System.Windows.Forms.CheckBox()
        Me.chkManuSamp = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCompactHeader = New System.Windows.Forms.CheckBox()
        Me.chkFolderInFiles2man = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRecordMax = New System.Windows.Forms.TextBox()
        Me.chkSaveErrNo = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.comboDataDrop = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.comboRfLower = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.comboBatteryLow = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboLowerLimit = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.comboUpperLimit = New System.Windows.Forms.ComboBox()
        Me.chkTimeMsecSave = New System.Windows.Forms.CheckBox()
        Me.chkTimeSave = New System.Windows.Forms.CheckBox()
        Me.chkEachCompare = New System.Windows.Forms.CheckBox()
        Me.chkMonitor = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "使用ch数"
        '
        'cmbValidChan
        '
        Me.cmbValidChan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValidChan.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbValidChan.FormattingEnabled = True
        Me.cmbValidChan.Items.AddRange(New Object() {"1 ch", "2 ch", "3 ch", "4 ch", "5 ch", "6 ch", "7 ch", "8 ch", "9 ch", "10 ch", "11 ch", "12 ch", "13 ch", "14 ch", "15 ch", "16 ch", "17 ch", "18 ch", "19 ch", "20 ch", "21 ch", "22 ch", "23 ch", "24 ch", "25 ch", "26 ch", "27 ch", "28 ch", "29 ch", "30 ch", "31 ch", "32 ch"})
        Me.cmbValidChan.Location = New System.Drawing.Point(158, 16)
        Me.cmbValidChan.Name = "cmbValidChan"
        Me.cmbValidChan.Size = New System.Drawing.Size(60, 24)
        Me.cmbValidChan.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(376, 324)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 37)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(267, 324)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 37)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'txtDropCnt
        '
        Me.txtDropCnt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDropCnt.Location = New System.Drawing.Point(156, 111)
        Me.txtDropCnt.Name = "txtDropCnt"
        Me.txtDropCnt.Size = New System.Drawing.Size(46, 23)
        Me.txtDropCnt.TabIndex = 7
        Me.txtDropCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdMyDocument
        '
        Me.cmdMyDocument.Location = New System.Drawing.Point(158, 68)
        Me.cmdMyDocument.Name = "cmdMyDocument"
        Me.cmdMyDocument.Size = New System.Drawing.Size(228, 28)
        Me.cmdMyDocument.TabIndex = 6
        Me.cmdMyDocument.Text = "マイドキュメントに設定"
        Me.cmdMyDocument.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "保存フォルダ設定"
        '
        'txtRFlimit
        '
        Me.txtRFlimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRFlimit.Location = New System.Drawing.Point(155, 148)
        Me.txtRFlimit.Name = "txtRFlimit"
        Me.txtRFlimit.Size = New System.Drawing.Size(47, 23)
        Me.txtRFlimit.TabIndex = 10
        Me.txtRFlimit.Text = "50"
        Me.txtRFlimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "無線受信感度低下警告"
        '
        'txtBatteryLower
        '
        Me.txtBatteryLower.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBatteryLower.Location = New System.Drawing.Point(155, 185)
        Me.txtBatteryLower.Name = "txtBatteryLower"
        Me.txtBatteryLower.Size = New System.Drawing.Size(47, 23)
        Me.txtBatteryLower.TabIndex = 12
        Me.txtBatteryLower.Text = "7.0"
        Me.txtBatteryLower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBatteryLower.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "電池電圧低下警告(V)"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "欠落検出回数"
        '
        'chkValidChanDisp
        '
        Me.chkValidChanDisp.AutoSize = True
        Me.chkValidChanDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkValidChanDisp.Location = New System.Drawing.Point(239, 21)
        Me.chkValidChanDisp.Name = "chkValidChanDisp"
        Me.chkValidChanDisp.Size = New System.Drawing.Size(163, 17)
        Me.chkValidChanDisp.TabIndex = 4
        Me.chkValidChanDisp.Text = "有効なチャンネルのみ表示"
        Me.chkValidChanDisp.UseVisualStyleBackColor = True
        '
        'chkDropValHold
        '
        Me.chkDropValHold.AutoSize = True
        Me.chkDropValHold.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDropValHold.Location = New System.Drawing.Point(298, 107)
        Me.chkDropValHold.Name = "chkDropValHold"
        Me.chkDropValHold.Size = New System.Drawing.Size(135, 17)
        Me.chkDropValHold.TabIndex = 9
        Me.chkDropValHold.Text = "欠落データ表示保持"
        Me.chkDropValHold.UseVisualStyleBackColor = True
        '
        'chkZoomPanelCh4
        '
        Me.chkZoomPanelCh4.AutoSize = True
        Me.chkZoomPanelCh4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZoomPanelCh4.Location = New System.Drawing.Point(239, 44)
        Me.chkZoomPanelCh4.Name = "chkZoomPanelCh4"
        Me.chkZoomPanelCh4.Size = New System.Drawing.Size(147, 17)
        Me.chkZoomPanelCh4.TabIndex = 5
        Me.chkZoomPanelCh4.Text = "8チャンネル以下は拡大"
        Me.chkZoomPanelCh4.UseVisualStyleBackColor = True
        '
        'txtInvalidValString
        '
        Me.txtInvalidValString.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInvalidValString.Location = New System.Drawing.Point(126, 301)
        Me.txtInvalidValString.Name = "txtInvalidValString"
        Me.txtInvalidValString.Size = New System.Drawing.Size(66, 23)
        Me.txtInvalidValString.TabIndex = 17
        Me.txtInvalidValString.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInvalidValString.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 311)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "無効データ文字列"
        Me.Label8.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdChange)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtID)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(19, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 67)
        Me.GroupBox2.TabIndex = 87
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MW-IDチャンネル設定"
        '
        'cmdChange
        '
        Me.cmdChange.Location = New System.Drawing.Point(187, 20)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(68, 32)
        Me.cmdChange.TabIndex = 16
        Me.cmdChange.Text = "変更"
        Me.cmdChange.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(115, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "ID"
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtID.Location = New System.Drawing.Point(135, 25)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(45, 23)
        Me.txtID.TabIndex = 15
        Me.txtID.Text = "000"
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1 ch", "2 ch", "3 ch", "4 ch", "5 ch", "6 ch", "7 ch", "8 ch", "9 ch", "10 ch", "11 ch", "12 ch", "13 ch", "14 ch", "15 ch", "16 ch", "17 ch", "18 ch", "19 ch", "20 ch", "21 ch", "22 ch", "23 ch", "24 ch", "25 ch", "26 ch", "27 ch", "28 ch", "29 ch", "30 ch", "31 ch", "32 ch"})
        Me.ComboBox1.Location = New System.Drawing.Point(41, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(63, 24)
        Me.ComboBox1.TabIndex = 14
        '
        'cmdDropBkCol
        '
        Me.cmdDropBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDropBkCol.Location = New System.Drawing.Point(208, 108)
        Me.cmdDropBkCol.Name = "cmdDropBkCol"
        Me.cmdDropBkCol.Size = New System.Drawing.Size(71, 32)
        Me.cmdDropBkCol.TabIndex = 8
        Me.cmdDropBkCol.Text = "色設定..."
        Me.cmdDropBkCol.UseVisualStyleBackColor = True
        '
        'cmdBattBkCol
        '
        Me.cmdBattBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBattBkCol.Location = New System.Drawing.Point(208, 182)
        Me.cmdBattBkCol.Name = "cmdBattBkCol"
        Me.cmdBattBkCol.Size = New System.Drawing.Size(71, 32)
        Me.cmdBattBkCol.TabIndex = 13
        Me.cmdBattBkCol.Text = "色設定..."
        Me.cmdBattBkCol.UseVisualStyleBackColor = True
        Me.cmdBattBkCol.Visible = False
        '
        'cmdRFBkCol
        '
        Me.cmdRFBkCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRFBkCol.Location = New System.Drawing.Point(208, 145)
        Me.cmdRFBkCol.Name = "cmdRFBkCol"
        Me.cmdRFBkCol.Size = New System.Drawing.Size(71, 32)
        Me.cmdRFBkCol.TabIndex = 11
        Me.cmdRFBkCol.Text = "色設定..."
        Me.cmdRFBkCol.UseVisualStyleBackColor = True
        '
        'cmdAllColDefault
        '
        Me.cmdAllColDefault.Location = New System.Drawing.Point(301, 247)
        Me.cmdAllColDefault.Name = "cmdAllColDefault"
        Me.cmdAllColDefault.Size = New System.Drawing.Size(137, 32)
        Me.cmdAllColDefault.TabIndex = 19
        Me.cmdAllColDefault.Text = "色設定を全てデフォルト"
        Me.cmdAllColDefault.UseVisualStyleBackColor = True
        '
        'chkTempDisp
        '
        Me.chkTempDisp.AutoSize = True
        Me.chkTempDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTempDisp.Location = New System.Drawing.Point(298, 134)
        Me.chkTempDisp.Name = "chkTempDisp"
        Me.chkTempDisp.Size = New System.Drawing.Size(104, 17)
        Me.chkTempDisp.TabIndex = 88
        Me.chkTempDisp.Text = "温度表示有効"
        Me.chkTempDisp.UseVisualStyleBackColor = True
        '
        'chkManuSamp
        '
        Me.chkManuSamp.AutoSize = True
        Me.chkManuSamp.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkManuSamp.Location = New System.Drawing.Point(298, 212)
        Me.chkManuSamp.Name = "chkManuSamp"
        Me.chkManuSamp.Size = New System.Drawing.Size(137, 17)
        Me.chkManuSamp.TabIndex = 89
        Me.chkManuSamp.Text = "手動サンプリング有効"
        Me.chkManuSamp.UseVisualStyleBackColor = True
        Me.chkManuSamp.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCompactHeader)
        Me.GroupBox1.Controls.Add(Me.chkFolderInFiles2man)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtRecordMax)
        Me.GroupBox1.Controls.Add(Me.chkSaveErrNo)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.comboDataDrop)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.comboRfLower)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.comboBatteryLow)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ComboLowerLimit)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.comboUpperLimit)
        Me.GroupBox1.Controls.Add(Me.chkTimeMsecSave)
        Me.GroupBox1.Controls.Add(Me.chkTimeSave)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(462, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 300)
        Me.GroupBox1.TabIndex = 90
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CSVファイル保存"
        '
        'chkCompactHeader
        '
        Me.chkCompactHeader.AutoSize = True
        Me.chkCompactHeader.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCompactHeader.Location = New System.Drawing.Point(18, 274)
        Me.chkCompactHeader.Name = "chkCompactHeader"
        Me.chkCompactHeader.Size = New System.Drawing.Size(116, 17)
        Me.chkCompactHeader.TabIndex = 107
        Me.chkCompactHeader.Text = "縮小ヘッダを有効"
        Me.chkCompactHeader.UseVisualStyleBackColor = True
        '
        'chkFolderInFiles2man
        '
        Me.chkFolderInFiles2man.AutoSize = True
        Me.chkFolderInFiles2man.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFolderInFiles2man.Location = New System.Drawing.Point(19, 251)
        Me.chkFolderInFiles2man.Name = "chkFolderInFiles2man"
        Me.chkFolderInFiles2man.Size = New System.Drawing.Size(203, 17)
        Me.chkFolderInFiles2man.TabIndex = 106
        Me.chkFolderInFiles2man.Text = "1フォルダ内ファイル数上限を2万個"
        Me.chkFolderInFiles2man.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(165, 13)
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "1ファイルデータ件数(1-32000)"
        '
        'txtRecordMax
        '
        Me.txtRecordMax.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRecordMax.Location = New System.Drawing.Point(187, 222)
        Me.txtRecordMax.Name = "txtRecordMax"
        Me.txtRecordMax.Size = New System.Drawing.Size(56, 23)
        Me.txtRecordMax.TabIndex = 104
        Me.txtRecordMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSaveErrNo
        '
        Me.chkSaveErrNo.AutoSize = True
        Me.chkSaveErrNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSaveErrNo.Location = New System.Drawing.Point(37, 201)
        Me.chkSaveErrNo.Name = "chkSaveErrNo"
        Me.chkSaveErrNo.Size = New System.Drawing.Size(165, 17)
        Me.chkSaveErrNo.TabIndex = 101
        Me.chkSaveErrNo.Text = "ファイルにエラー設定も保存"
        Me.chkSaveErrNo.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(34, 178)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "データ無し"
        '
        'comboDataDrop
        '
        Me.comboDataDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboDataDrop.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.comboDataDrop.FormattingEnabled = True
        Me.comboDataDrop.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.comboDataDrop.Location = New System.Drawing.Point(139, 172)
        Me.comboDataDrop.Name = "comboDataDrop"
        Me.comboDataDrop.Size = New System.Drawing.Size(60, 24)
        Me.comboDataDrop.TabIndex = 99
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(34, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 98
        Me.Label11.Text = "感度不足"
        '
        'comboRfLower
        '
        Me.comboRfLower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRfLower.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.comboRfLower.FormattingEnabled = True
        Me.comboRfLower.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.comboRfLower.Location = New System.Drawing.Point(139, 143)
        Me.comboRfLower.Name = "comboRfLower"
        Me.comboRfLower.Size = New System.Drawing.Size(60, 24)
        Me.comboRfLower.TabIndex = 97
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(34, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 96
        Me.Label10.Text = "電池低下"
        '
        'comboBatteryLow
        '
        Me.comboBatteryLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBatteryLow.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.comboBatteryLow.FormattingEnabled = True
        Me.comboBatteryLow.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.comboBatteryLow.Location = New System.Drawing.Point(139, 115)
        Me.comboBatteryLow.Name = "comboBatteryLow"
        Me.comboBatteryLow.Size = New System.Drawing.Size(60, 24)
        Me.comboBatteryLow.TabIndex = 95
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(34, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "下限オーバー"
        '
        'ComboLowerLimit
        '
        Me.ComboLowerLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLowerLimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboLowerLimit.FormattingEnabled = True
        Me.ComboLowerLimit.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.ComboLowerLimit.Location = New System.Drawing.Point(139, 87)
        Me.ComboLowerLimit.Name = "ComboLowerLimit"
        Me.ComboLowerLimit.Size = New System.Drawing.Size(60, 24)
        Me.ComboLowerLimit.TabIndex = 93
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(35, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "上限オーバー"
        '
        'comboUpperLimit
        '
        Me.comboUpperLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboUpperLimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.comboUpperLimit.FormattingEnabled = True
        Me.comboUpperLimit.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.comboUpperLimit.Location = New System.Drawing.Point(139, 59)
        Me.comboUpperLimit.Name = "comboUpperLimit"
        Me.comboUpperLimit.Size = New System.Drawing.Size(60, 24)
        Me.comboUpperLimit.TabIndex = 91
        '
        'chkTimeMsecSave
        '
        Me.chkTimeMsecSave.AutoSize = True
        Me.chkTimeMsecSave.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTimeMsecSave.Location = New System.Drawing.Point(18, 18)
        Me.chkTimeMsecSave.Name = "chkTimeMsecSave"
        Me.chkTimeMsecSave.Size = New System.Drawing.Size(128, 17)
        Me.chkTimeMsecSave.TabIndex = 19
        Me.chkTimeMsecSave.Text = "時間にmsecを追加"
        Me.chkTimeMsecSave.UseVisualStyleBackColor = True
        '
        'chkTimeSave
        '
        Me.chkTimeSave.AutoSize = True
        Me.chkTimeSave.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTimeSave.Location = New System.Drawing.Point(18, 39)
        Me.chkTimeSave.Name = "chkTimeSave"
        Me.chkTimeSave.Size = New System.Drawing.Size(140, 17)
        Me.chkTimeSave.TabIndex = 18
        Me.chkTimeSave.Text = "レコード毎に時間保存"
        Me.chkTimeSave.UseVisualStyleBackColor = True
        '
        'chkEachCompare
        '
        Me.chkEachCompare.AutoSize = True
        Me.chkEachCompare.Location = New System.Drawing.Point(298, 160)
        Me.chkEachCompare.Name = "chkEachCompare"
        Me.chkEachCompare.Size = New System.Drawing.Size(160, 16)
        Me.chkEachCompare.TabIndex = 92
        Me.chkEachCompare.Text = "コンパレータの無線出力対応"
        Me.chkEachCompare.UseVisualStyleBackColor = True
        '
        'chkMonitor
        '
        Me.chkMonitor.AutoSize = True
        Me.chkMonitor.Location = New System.Drawing.Point(298, 187)
        Me.chkMonitor.Name = "chkMonitor"
        Me.chkMonitor.Size = New System.Drawing.Size(135, 16)
        Me.chkMonitor.TabIndex = 93
        Me.chkMonitor.Text = "モニタ機能を有効にする"
        Me.ToolTip1.SetToolTip(Me.chkMonitor, "データ受信のタイミングで画面更新する。　※通信断の検出はできません。")
        Me.chkMonitor.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 373)
        Me.Controls.Add(Me.chkMonitor)
        Me.Controls.Add(Me.chkEachCompare)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkManuSamp)
        Me.Controls.Add(Me.chkTempDisp)
        Me.Controls.Add(Me.cmdAllColDefault)
        Me.Controls.Add(Me.txtInvalidValString)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdRFBkCol)
        Me.Controls.Add(Me.cmdBattBkCol)
        Me.Controls.Add(Me.cmdDropBkCol)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkZoomPanelCh4)
        Me.Controls.Add(Me.chkDropValHold)
        Me.Controls.Add(Me.chkValidChanDisp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRFlimit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBatteryLower)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdMyDocument)
        Me.Controls.Add(Me.txtDropCnt)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmbValidChan)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbValidChan As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtDropCnt As System.Windows.Forms.TextBox
    Friend WithEvents cmdMyDocument As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRFlimit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBatteryLower As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkValidChanDisp As System.Windows.Forms.CheckBox
    Friend WithEvents chkDropValHold As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoomPanelCh4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtInvalidValString As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdChange As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdDropBkCol As System.Windows.Forms.Button
    Friend WithEvents cmdBattBkCol As System.Windows.Forms.Button
    Friend WithEvents cmdRFBkCol As System.Windows.Forms.Button
    Friend WithEvents cmdAllColDefault As System.Windows.Forms.Button
    Friend WithEvents chkTempDisp As System.Windows.Forms.CheckBox
    Friend WithEvents chkManuSamp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveErrNo As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents comboDataDrop As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents comboRfLower As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents comboBatteryLow As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboLowerLimit As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents comboUpperLimit As System.Windows.Forms.ComboBox
    Friend WithEvents chkTimeMsecSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkEachCompare As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label14 As Label
    Friend WithEvents txtRecordMax As TextBox
    Friend WithEvents chkFolderInFiles2man As CheckBox
    Friend WithEvents chkCompactHeader As CheckBox
End Class
