Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ALTF4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BpsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BpsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.再読み込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM1_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM2_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM3_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM4_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM5_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM6_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM7_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM8_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM9_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM10_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM11_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM12_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM13_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM14_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM15_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM16_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM17_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM18_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM19_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM20_OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BpsOut1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BpsOut2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単位NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoTaniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HPaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KPaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KPaAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MPaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TorrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PsiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MmHgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmHgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InchHgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MmH2OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmH2OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InchH2OOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Kgfcm2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.入力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.サンプリングSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.移動平均AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移動平均設定AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.係数HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.係数の入力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.上限下限設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上限設定UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上限設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下限設定LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下限値の設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自動サンプリングToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.手動サンプリングToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単位係数上下限値NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単位係数上下限値設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバイス設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバイス読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバイス調整ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KS3200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KSM32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtMonitor = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LogSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDump = New System.Windows.Forms.CheckBox()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.TimerExec = New System.Windows.Forms.Timer(Me.components)
        Me.chkTimeDisp = New System.Windows.Forms.CheckBox()
        Me.pnlChan01 = New System.Windows.Forms.Panel()
        Me.pnlBattCh01 = New System.Windows.Forms.Panel()
        Me.lblBattCh01 = New System.Windows.Forms.Label()
        Me.lblBatFix = New System.Windows.Forms.Label()
        Me.pnlRfLevelCh01 = New System.Windows.Forms.Panel()
        Me.lblRfLevelCh01 = New System.Windows.Forms.Label()
        Me.lblRfFix = New System.Windows.Forms.Label()
        Me.pnlMaxCh01 = New System.Windows.Forms.Panel()
        Me.lblMaxCh01 = New System.Windows.Forms.Label()
        Me.lblMaxFixCh = New System.Windows.Forms.Label()
        Me.lblTaniCh01 = New System.Windows.Forms.Label()
        Me.lblChanName01 = New System.Windows.Forms.Label()
        Me.lblValCh01 = New System.Windows.Forms.Label()
        Me.pnlMinCh01 = New System.Windows.Forms.Panel()
        Me.lblMinCh01 = New System.Windows.Forms.Label()
        Me.lblMinFixCh = New System.Windows.Forms.Label()
        Me.txtUpperLimit = New System.Windows.Forms.TextBox()
        Me.txtLowerLimit = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBatteryLower = New System.Windows.Forms.TextBox()
        Me.Label349 = New System.Windows.Forms.Label()
        Me.chkDispType = New System.Windows.Forms.CheckBox()
        Me.cmdMinMaxClear = New System.Windows.Forms.Button()
        Me.lblValidChan = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_ave_max = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblSamplingDisp = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRFlimit = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdMonitor = New System.Windows.Forms.Button()
        Me._Label3 = New System.Windows.Forms.Label()
        Me._lblTaniCom = New System.Windows.Forms.Label()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.txtDropCnt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEtcText = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDataCount = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblTani1 = New System.Windows.Forms.Label()
        Me.lblTani2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblGoHiLow = New System.Windows.Forms.Label()
        Me.lblGoHiLo = New System.Windows.Forms.Label()
        Me.btnManuSmp = New System.Windows.Forms.Button()
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.chkRecvCH_Ext = New System.Windows.Forms.CheckBox()
        Me.chkFileSave = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlChan01.SuspendLayout()
        Me.pnlBattCh01.SuspendLayout()
        Me.pnlRfLevelCh01.SuspendLayout()
        Me.pnlMaxCh01.SuspendLayout()
        Me.pnlMinCh01.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(16, 729)
        Me.cmdOpen.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(149, 46)
        Me.cmdOpen.TabIndex = 0
        Me.cmdOpen.Text = "測定開始(&R)"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.設定ToolStripMenuItem, Me.ToolStripMenuItem5, Me.単位NToolStripMenuItem, Me.サンプリングSToolStripMenuItem, Me.移動平均AToolStripMenuItem, Me.係数HToolStripMenuItem, Me.ToolStripMenuItem28, Me.上限設定UToolStripMenuItem, Me.下限設定LToolStripMenuItem, Me.ModeOToolStripMenuItem, Me.単位係数上下限値NToolStripMenuItem, Me.デバイス設定ToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1268, 28)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "Label7"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator1, Me.終了ALTF4ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(86, 24)
        Me.ファイルToolStripMenuItem.Text = "メニュー(&M)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(226, 26)
        Me.ToolStripMenuItem4.Text = "設定(&C)..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        '終了ALTF4ToolStripMenuItem
        '
        Me.終了ALTF4ToolStripMenuItem.Name = "終了ALTF4ToolStripMenuItem"
        Me.終了ALTF4ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.終了ALTF4ToolStripMenuItem.Size = New System.Drawing.Size(226, 26)
        Me.終了ALTF4ToolStripMenuItem.Text = "終了(ALT+F4)"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COM1ToolStripMenuItem, Me.COM2ToolStripMenuItem, Me.COM3ToolStripMenuItem, Me.COM4ToolStripMenuItem, Me.COM5ToolStripMenuItem, Me.COM6ToolStripMenuItem, Me.COM7ToolStripMenuItem, Me.COM8ToolStripMenuItem, Me.COM9ToolStripMenuItem, Me.COM10ToolStripMenuItem, Me.COM11ToolStripMenuItem, Me.COM12ToolStripMenuItem, Me.COM13ToolStripMenuItem, Me.COM14ToolStripMenuItem, Me.COM15ToolStripMenuItem, Me.COM16ToolStripMenuItem, Me.COM17ToolStripMenuItem, Me.COM18ToolStripMenuItem, Me.COM19ToolStripMenuItem, Me.COM20ToolStripMenuItem, Me.ToolStripMenuItem2, Me.BpsToolStripMenuItem, Me.BpsToolStripMenuItem1, Me.再読み込みToolStripMenuItem})
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(73, 24)
        Me.設定ToolStripMenuItem.Text = "COM(&C)"
        '
        'COM1ToolStripMenuItem
        '
        Me.COM1ToolStripMenuItem.Name = "COM1ToolStripMenuItem"
        Me.COM1ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM1ToolStripMenuItem.Text = "COM1"
        '
        'COM2ToolStripMenuItem
        '
        Me.COM2ToolStripMenuItem.Name = "COM2ToolStripMenuItem"
        Me.COM2ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM2ToolStripMenuItem.Text = "COM2"
        '
        'COM3ToolStripMenuItem
        '
        Me.COM3ToolStripMenuItem.Name = "COM3ToolStripMenuItem"
        Me.COM3ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM3ToolStripMenuItem.Text = "COM3"
        '
        'COM4ToolStripMenuItem
        '
        Me.COM4ToolStripMenuItem.Name = "COM4ToolStripMenuItem"
        Me.COM4ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM4ToolStripMenuItem.Text = "COM4"
        '
        'COM5ToolStripMenuItem
        '
        Me.COM5ToolStripMenuItem.Name = "COM5ToolStripMenuItem"
        Me.COM5ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM5ToolStripMenuItem.Text = "COM5"
        '
        'COM6ToolStripMenuItem
        '
        Me.COM6ToolStripMenuItem.Name = "COM6ToolStripMenuItem"
        Me.COM6ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM6ToolStripMenuItem.Text = "COM6"
        '
        'COM7ToolStripMenuItem
        '
        Me.COM7ToolStripMenuItem.Name = "COM7ToolStripMenuItem"
        Me.COM7ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM7ToolStripMenuItem.Text = "COM7"
        '
        'COM8ToolStripMenuItem
        '
        Me.COM8ToolStripMenuItem.Name = "COM8ToolStripMenuItem"
        Me.COM8ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM8ToolStripMenuItem.Text = "COM8"
        '
        'COM9ToolStripMenuItem
        '
        Me.COM9ToolStripMenuItem.Name = "COM9ToolStripMenuItem"
        Me.COM9ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM9ToolStripMenuItem.Text = "COM9"
        '
        'COM10ToolStripMenuItem
        '
        Me.COM10ToolStripMenuItem.Name = "COM10ToolStripMenuItem"
        Me.COM10ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM10ToolStripMenuItem.Text = "COM10"
        '
        'COM11ToolStripMenuItem
        '
        Me.COM11ToolStripMenuItem.Name = "COM11ToolStripMenuItem"
        Me.COM11ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM11ToolStripMenuItem.Text = "COM11"
        '
        'COM12ToolStripMenuItem
        '
        Me.COM12ToolStripMenuItem.Name = "COM12ToolStripMenuItem"
        Me.COM12ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM12ToolStripMenuItem.Text = "COM12"
        '
        'COM13ToolStripMenuItem
        '
        Me.COM13ToolStripMenuItem.Name = "COM13ToolStripMenuItem"
        Me.COM13ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM13ToolStripMenuItem.Text = "COM13"
        '
        'COM14ToolStripMenuItem
        '
        Me.COM14ToolStripMenuItem.Name = "COM14ToolStripMenuItem"
        Me.COM14ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM14ToolStripMenuItem.Text = "COM14"
        '
        'COM15ToolStripMenuItem
        '
        Me.COM15ToolStripMenuItem.Name = "COM15ToolStripMenuItem"
        Me.COM15ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM15ToolStripMenuItem.Text = "COM15"
        '
        'COM16ToolStripMenuItem
        '
        Me.COM16ToolStripMenuItem.Name = "COM16ToolStripMenuItem"
        Me.COM16ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM16ToolStripMenuItem.Text = "COM16"
        '
        'COM17ToolStripMenuItem
        '
        Me.COM17ToolStripMenuItem.Name = "COM17ToolStripMenuItem"
        Me.COM17ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM17ToolStripMenuItem.Text = "COM17"
        '
        'COM18ToolStripMenuItem
        '
        Me.COM18ToolStripMenuItem.Name = "COM18ToolStripMenuItem"
        Me.COM18ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM18ToolStripMenuItem.Text = "COM18"
        '
        'COM19ToolStripMenuItem
        '
        Me.COM19ToolStripMenuItem.Name = "COM19ToolStripMenuItem"
        Me.COM19ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM19ToolStripMenuItem.Text = "COM19"
        '
        'COM20ToolStripMenuItem
        '
        Me.COM20ToolStripMenuItem.Name = "COM20ToolStripMenuItem"
        Me.COM20ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM20ToolStripMenuItem.Text = "COM20"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(153, 6)
        '
        'BpsToolStripMenuItem
        '
        Me.BpsToolStripMenuItem.Name = "BpsToolStripMenuItem"
        Me.BpsToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.BpsToolStripMenuItem.Text = "38400bps"
        '
        'BpsToolStripMenuItem1
        '
        Me.BpsToolStripMenuItem1.Checked = True
        Me.BpsToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BpsToolStripMenuItem1.Name = "BpsToolStripMenuItem1"
        Me.BpsToolStripMenuItem1.Size = New System.Drawing.Size(156, 26)
        Me.BpsToolStripMenuItem1.Text = "115200bps"
        '
        '再読み込みToolStripMenuItem
        '
        Me.再読み込みToolStripMenuItem.Name = "再読み込みToolStripMenuItem"
        Me.再読み込みToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.再読み込みToolStripMenuItem.Text = "再読み込み"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COM1_OutToolStripMenuItem, Me.COM2_OutToolStripMenuItem, Me.COM3_OutToolStripMenuItem, Me.COM4_OutToolStripMenuItem, Me.COM5_OutToolStripMenuItem, Me.COM6_OutToolStripMenuItem, Me.COM7_OutToolStripMenuItem, Me.COM8_OutToolStripMenuItem, Me.COM9_OutToolStripMenuItem, Me.COM10_OutToolStripMenuItem, Me.COM11_OutToolStripMenuItem, Me.COM12_OutToolStripMenuItem, Me.COM13_OutToolStripMenuItem, Me.COM14_OutToolStripMenuItem, Me.COM15_OutToolStripMenuItem, Me.COM16_OutToolStripMenuItem, Me.COM17_OutToolStripMenuItem, Me.COM18_OutToolStripMenuItem, Me.COM19_OutToolStripMenuItem, Me.COM20_OutToolStripMenuItem, Me.ToolStripSeparator2, Me.BpsOut1ToolStripMenuItem, Me.BpsOut2ToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(111, 24)
        Me.ToolStripMenuItem5.Text = "COM-出力(&O)"
        '
        'COM1_OutToolStripMenuItem
        '
        Me.COM1_OutToolStripMenuItem.Name = "COM1_OutToolStripMenuItem"
        Me.COM1_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM1_OutToolStripMenuItem.Text = "COM1"
        '
        'COM2_OutToolStripMenuItem
        '
        Me.COM2_OutToolStripMenuItem.Name = "COM2_OutToolStripMenuItem"
        Me.COM2_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM2_OutToolStripMenuItem.Text = "COM2"
        '
        'COM3_OutToolStripMenuItem
        '
        Me.COM3_OutToolStripMenuItem.Name = "COM3_OutToolStripMenuItem"
        Me.COM3_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM3_OutToolStripMenuItem.Text = "COM3"
        '
        'COM4_OutToolStripMenuItem
        '
        Me.COM4_OutToolStripMenuItem.Name = "COM4_OutToolStripMenuItem"
        Me.COM4_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM4_OutToolStripMenuItem.Text = "COM4"
        '
        'COM5_OutToolStripMenuItem
        '
        Me.COM5_OutToolStripMenuItem.Name = "COM5_OutToolStripMenuItem"
        Me.COM5_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM5_OutToolStripMenuItem.Text = "COM5"
        '
        'COM6_OutToolStripMenuItem
        '
        Me.COM6_OutToolStripMenuItem.Name = "COM6_OutToolStripMenuItem"
        Me.COM6_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM6_OutToolStripMenuItem.Text = "COM6"
        '
        'COM7_OutToolStripMenuItem
        '
        Me.COM7_OutToolStripMenuItem.Name = "COM7_OutToolStripMenuItem"
        Me.COM7_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM7_OutToolStripMenuItem.Text = "COM7"
        '
        'COM8_OutToolStripMenuItem
        '
        Me.COM8_OutToolStripMenuItem.Name = "COM8_OutToolStripMenuItem"
        Me.COM8_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM8_OutToolStripMenuItem.Text = "COM8"
        '
        'COM9_OutToolStripMenuItem
        '
        Me.COM9_OutToolStripMenuItem.Name = "COM9_OutToolStripMenuItem"
        Me.COM9_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM9_OutToolStripMenuItem.Text = "COM9"
        '
        'COM10_OutToolStripMenuItem
        '
        Me.COM10_OutToolStripMenuItem.Name = "COM10_OutToolStripMenuItem"
        Me.COM10_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM10_OutToolStripMenuItem.Text = "COM10"
        '
        'COM11_OutToolStripMenuItem
        '
        Me.COM11_OutToolStripMenuItem.Name = "COM11_OutToolStripMenuItem"
        Me.COM11_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM11_OutToolStripMenuItem.Text = "COM11"
        '
        'COM12_OutToolStripMenuItem
        '
        Me.COM12_OutToolStripMenuItem.Name = "COM12_OutToolStripMenuItem"
        Me.COM12_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM12_OutToolStripMenuItem.Text = "COM12"
        '
        'COM13_OutToolStripMenuItem
        '
        Me.COM13_OutToolStripMenuItem.Name = "COM13_OutToolStripMenuItem"
        Me.COM13_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM13_OutToolStripMenuItem.Text = "COM13"
        '
        'COM14_OutToolStripMenuItem
        '
        Me.COM14_OutToolStripMenuItem.Name = "COM14_OutToolStripMenuItem"
        Me.COM14_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM14_OutToolStripMenuItem.Text = "COM14"
        '
        'COM15_OutToolStripMenuItem
        '
        Me.COM15_OutToolStripMenuItem.Name = "COM15_OutToolStripMenuItem"
        Me.COM15_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM15_OutToolStripMenuItem.Text = "COM15"
        '
        'COM16_OutToolStripMenuItem
        '
        Me.COM16_OutToolStripMenuItem.Name = "COM16_OutToolStripMenuItem"
        Me.COM16_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM16_OutToolStripMenuItem.Text = "COM16"
        '
        'COM17_OutToolStripMenuItem
        '
        Me.COM17_OutToolStripMenuItem.Name = "COM17_OutToolStripMenuItem"
        Me.COM17_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM17_OutToolStripMenuItem.Text = "COM17"
        '
        'COM18_OutToolStripMenuItem
        '
        Me.COM18_OutToolStripMenuItem.Name = "COM18_OutToolStripMenuItem"
        Me.COM18_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM18_OutToolStripMenuItem.Text = "COM18"
        '
        'COM19_OutToolStripMenuItem
        '
        Me.COM19_OutToolStripMenuItem.Name = "COM19_OutToolStripMenuItem"
        Me.COM19_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM19_OutToolStripMenuItem.Text = "COM19"
        '
        'COM20_OutToolStripMenuItem
        '
        Me.COM20_OutToolStripMenuItem.Name = "COM20_OutToolStripMenuItem"
        Me.COM20_OutToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.COM20_OutToolStripMenuItem.Text = "COM20"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(153, 6)
        '
        'BpsOut1ToolStripMenuItem
        '
        Me.BpsOut1ToolStripMenuItem.Name = "BpsOut1ToolStripMenuItem"
        Me.BpsOut1ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.BpsOut1ToolStripMenuItem.Text = "38400bps"
        '
        'BpsOut2ToolStripMenuItem
        '
        Me.BpsOut2ToolStripMenuItem.Checked = True
        Me.BpsOut2ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BpsOut2ToolStripMenuItem.Name = "BpsOut2ToolStripMenuItem"
        Me.BpsOut2ToolStripMenuItem.Size = New System.Drawing.Size(156, 26)
        Me.BpsOut2ToolStripMenuItem.Text = "115200bps"
        '
        '単位NToolStripMenuItem
        '
        Me.単位NToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoTaniToolStripMenuItem, Me.ToolStripMenuItem3, Me.PaToolStripMenuItem, Me.HPaToolStripMenuItem, Me.KPaToolStripMenuItem, Me.KPaAToolStripMenuItem, Me.MPaToolStripMenuItem, Me.AtmToolStripMenuItem, Me.TorrToolStripMenuItem, Me.PsiToolStripMenuItem, Me.MbarToolStripMenuItem, Me.BarToolStripMenuItem, Me.MmHgToolStripMenuItem, Me.CmHgToolStripMenuItem, Me.InchHgToolStripMenuItem, Me.MmH2OToolStripMenuItem, Me.CmH2OToolStripMenuItem, Me.InchH2OOToolStripMenuItem, Me.Kgfcm2ToolStripMenuItem, Me.ToolStripMenuItem1, Me.入力ToolStripMenuItem, Me.Ext1ToolStripMenuItem, Me.Ext2ToolStripMenuItem, Me.Ext3ToolStripMenuItem, Me.Ext4ToolStripMenuItem, Me.Ext5ToolStripMenuItem})
        Me.単位NToolStripMenuItem.Name = "単位NToolStripMenuItem"
        Me.単位NToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.単位NToolStripMenuItem.Text = "単位(&N)"
        Me.単位NToolStripMenuItem.Visible = False
        '
        'AutoTaniToolStripMenuItem
        '
        Me.AutoTaniToolStripMenuItem.Name = "AutoTaniToolStripMenuItem"
        Me.AutoTaniToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.AutoTaniToolStripMenuItem.Text = "自動(&A)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'PaToolStripMenuItem
        '
        Me.PaToolStripMenuItem.Name = "PaToolStripMenuItem"
        Me.PaToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.PaToolStripMenuItem.Text = "Pa"
        '
        'HPaToolStripMenuItem
        '
        Me.HPaToolStripMenuItem.Name = "HPaToolStripMenuItem"
        Me.HPaToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.HPaToolStripMenuItem.Text = "hPa"
        '
        'KPaToolStripMenuItem
        '
        Me.KPaToolStripMenuItem.Name = "KPaToolStripMenuItem"
        Me.KPaToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.KPaToolStripMenuItem.Text = "kPa"
        '
        'KPaAToolStripMenuItem
        '
        Me.KPaAToolStripMenuItem.Name = "KPaAToolStripMenuItem"
        Me.KPaAToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.KPaAToolStripMenuItem.Text = "kPaA"
        '
        'MPaToolStripMenuItem
        '
        Me.MPaToolStripMenuItem.Name = "MPaToolStripMenuItem"
        Me.MPaToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.MPaToolStripMenuItem.Text = "MPa"
        '
        'AtmToolStripMenuItem
        '
        Me.AtmToolStripMenuItem.Name = "AtmToolStripMenuItem"
        Me.AtmToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.AtmToolStripMenuItem.Text = "atm"
        '
        'TorrToolStripMenuItem
        '
        Me.TorrToolStripMenuItem.Name = "TorrToolStripMenuItem"
        Me.TorrToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.TorrToolStripMenuItem.Text = "torr"
        '
        'PsiToolStripMenuItem
        '
        Me.PsiToolStripMenuItem.Name = "PsiToolStripMenuItem"
        Me.PsiToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.PsiToolStripMenuItem.Text = "psi"
        '
        'MbarToolStripMenuItem
        '
        Me.MbarToolStripMenuItem.Name = "MbarToolStripMenuItem"
        Me.MbarToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.MbarToolStripMenuItem.Text = "mbar"
        '
        'BarToolStripMenuItem
        '
        Me.BarToolStripMenuItem.Name = "BarToolStripMenuItem"
        Me.BarToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.BarToolStripMenuItem.Text = "bar"
        '
        'MmHgToolStripMenuItem
        '
        Me.MmHgToolStripMenuItem.Name = "MmHgToolStripMenuItem"
        Me.MmHgToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.MmHgToolStripMenuItem.Text = "mmHg"
        '
        'CmHgToolStripMenuItem
        '
        Me.CmHgToolStripMenuItem.Name = "CmHgToolStripMenuItem"
        Me.CmHgToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.CmHgToolStripMenuItem.Text = "cmHg"
        '
        'InchHgToolStripMenuItem
        '
        Me.InchHgToolStripMenuItem.Name = "InchHgToolStripMenuItem"
        Me.InchHgToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.InchHgToolStripMenuItem.Text = "inchHg"
        '
        'MmH2OToolStripMenuItem
        '
        Me.MmH2OToolStripMenuItem.Name = "MmH2OToolStripMenuItem"
        Me.MmH2OToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.MmH2OToolStripMenuItem.Text = "mmH2O"
        '
        'CmH2OToolStripMenuItem
        '
        Me.CmH2OToolStripMenuItem.Name = "CmH2OToolStripMenuItem"
        Me.CmH2OToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.CmH2OToolStripMenuItem.Text = "cmH2O"
        '
        'InchH2OOToolStripMenuItem
        '
        Me.InchH2OOToolStripMenuItem.Name = "InchH2OOToolStripMenuItem"
        Me.InchH2OOToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.InchH2OOToolStripMenuItem.Text = "inchH2OO"
        '
        'Kgfcm2ToolStripMenuItem
        '
        Me.Kgfcm2ToolStripMenuItem.Name = "Kgfcm2ToolStripMenuItem"
        Me.Kgfcm2ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Kgfcm2ToolStripMenuItem.Text = "kgf/cm2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        '入力ToolStripMenuItem
        '
        Me.入力ToolStripMenuItem.Name = "入力ToolStripMenuItem"
        Me.入力ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.入力ToolStripMenuItem.Text = "入力..."
        '
        'Ext1ToolStripMenuItem
        '
        Me.Ext1ToolStripMenuItem.Name = "Ext1ToolStripMenuItem"
        Me.Ext1ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Ext1ToolStripMenuItem.Text = "ext1"
        Me.Ext1ToolStripMenuItem.Visible = False
        '
        'Ext2ToolStripMenuItem
        '
        Me.Ext2ToolStripMenuItem.Name = "Ext2ToolStripMenuItem"
        Me.Ext2ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Ext2ToolStripMenuItem.Text = "ext2"
        Me.Ext2ToolStripMenuItem.Visible = False
        '
        'Ext3ToolStripMenuItem
        '
        Me.Ext3ToolStripMenuItem.Name = "Ext3ToolStripMenuItem"
        Me.Ext3ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Ext3ToolStripMenuItem.Text = "ext3"
        Me.Ext3ToolStripMenuItem.Visible = False
        '
        'Ext4ToolStripMenuItem
        '
        Me.Ext4ToolStripMenuItem.Name = "Ext4ToolStripMenuItem"
        Me.Ext4ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Ext4ToolStripMenuItem.Text = "ext4"
        Me.Ext4ToolStripMenuItem.Visible = False
        '
        'Ext5ToolStripMenuItem
        '
        Me.Ext5ToolStripMenuItem.Name = "Ext5ToolStripMenuItem"
        Me.Ext5ToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.Ext5ToolStripMenuItem.Text = "ext5"
        Me.Ext5ToolStripMenuItem.Visible = False
        '
        'サンプリングSToolStripMenuItem
        '
        Me.サンプリングSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.SecToolStripMenuItem, Me.SecToolStripMenuItem1, Me.SecToolStripMenuItem2, Me.SecToolStripMenuItem3, Me.SecToolStripMenuItem4, Me.SecToolStripMenuItem5, Me.SecToolStripMenuItem6, Me.SecToolStripMenuItem7, Me.SecToolStripMenuItem8, Me.MinToolStripMenuItem, Me.MinToolStripMenuItem1, Me.MinToolStripMenuItem2, Me.MinToolStripMenuItem3, Me.MinToolStripMenuItem4, Me.MinToolStripMenuItem5, Me.MinToolStripMenuItem6, Me.HToolStripMenuItem, Me.HToolStripMenuItem1, Me.HToolStripMenuItem2, Me.HToolStripMenuItem3, Me.HToolStripMenuItem4, Me.HToolStripMenuItem5})
        Me.サンプリングSToolStripMenuItem.Name = "サンプリングSToolStripMenuItem"
        Me.サンプリングSToolStripMenuItem.Size = New System.Drawing.Size(107, 24)
        Me.サンプリングSToolStripMenuItem.Text = "サンプリング(&S)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(181, 26)
        Me.ToolStripMenuItem6.Text = "連続"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(181, 26)
        Me.ToolStripMenuItem7.Text = "0.1 sec"
        '
        'SecToolStripMenuItem
        '
        Me.SecToolStripMenuItem.Name = "SecToolStripMenuItem"
        Me.SecToolStripMenuItem.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem.Text = "0.2 sec"
        '
        'SecToolStripMenuItem1
        '
        Me.SecToolStripMenuItem1.Name = "SecToolStripMenuItem1"
        Me.SecToolStripMenuItem1.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem1.Text = "0.5 sec"
        '
        'SecToolStripMenuItem2
        '
        Me.SecToolStripMenuItem2.Name = "SecToolStripMenuItem2"
        Me.SecToolStripMenuItem2.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem2.Text = "1 sec"
        '
        'SecToolStripMenuItem3
        '
        Me.SecToolStripMenuItem3.Name = "SecToolStripMenuItem3"
        Me.SecToolStripMenuItem3.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem3.Text = "2 sec"
        '
        'SecToolStripMenuItem4
        '
        Me.SecToolStripMenuItem4.Name = "SecToolStripMenuItem4"
        Me.SecToolStripMenuItem4.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem4.Text = "3 sec"
        '
        'SecToolStripMenuItem5
        '
        Me.SecToolStripMenuItem5.Name = "SecToolStripMenuItem5"
        Me.SecToolStripMenuItem5.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem5.Text = "5 sec"
        '
        'SecToolStripMenuItem6
        '
        Me.SecToolStripMenuItem6.Name = "SecToolStripMenuItem6"
        Me.SecToolStripMenuItem6.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem6.Text = "10 sec"
        '
        'SecToolStripMenuItem7
        '
        Me.SecToolStripMenuItem7.Name = "SecToolStripMenuItem7"
        Me.SecToolStripMenuItem7.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem7.Text = "20 sec"
        '
        'SecToolStripMenuItem8
        '
        Me.SecToolStripMenuItem8.Name = "SecToolStripMenuItem8"
        Me.SecToolStripMenuItem8.Size = New System.Drawing.Size(181, 26)
        Me.SecToolStripMenuItem8.Text = "30 sec"
        '
        'MinToolStripMenuItem
        '
        Me.MinToolStripMenuItem.Name = "MinToolStripMenuItem"
        Me.MinToolStripMenuItem.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem.Text = "1 min"
        '
        'MinToolStripMenuItem1
        '
        Me.MinToolStripMenuItem1.Name = "MinToolStripMenuItem1"
        Me.MinToolStripMenuItem1.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem1.Text = "2 min"
        '
        'MinToolStripMenuItem2
        '
        Me.MinToolStripMenuItem2.Name = "MinToolStripMenuItem2"
        Me.MinToolStripMenuItem2.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem2.Text = "3 min"
        '
        'MinToolStripMenuItem3
        '
        Me.MinToolStripMenuItem3.Name = "MinToolStripMenuItem3"
        Me.MinToolStripMenuItem3.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem3.Text = "5 min"
        '
        'MinToolStripMenuItem4
        '
        Me.MinToolStripMenuItem4.Name = "MinToolStripMenuItem4"
        Me.MinToolStripMenuItem4.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem4.Text = "10 min"
        '
        'MinToolStripMenuItem5
        '
        Me.MinToolStripMenuItem5.Name = "MinToolStripMenuItem5"
        Me.MinToolStripMenuItem5.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem5.Text = "20 min"
        '
        'MinToolStripMenuItem6
        '
        Me.MinToolStripMenuItem6.Name = "MinToolStripMenuItem6"
        Me.MinToolStripMenuItem6.Size = New System.Drawing.Size(181, 26)
        Me.MinToolStripMenuItem6.Text = "30 min"
        '
        'HToolStripMenuItem
        '
        Me.HToolStripMenuItem.Name = "HToolStripMenuItem"
        Me.HToolStripMenuItem.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem.Text = "1 H"
        '
        'HToolStripMenuItem1
        '
        Me.HToolStripMenuItem1.Name = "HToolStripMenuItem1"
        Me.HToolStripMenuItem1.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem1.Text = "2 H"
        '
        'HToolStripMenuItem2
        '
        Me.HToolStripMenuItem2.Name = "HToolStripMenuItem2"
        Me.HToolStripMenuItem2.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem2.Text = "4 H"
        '
        'HToolStripMenuItem3
        '
        Me.HToolStripMenuItem3.Name = "HToolStripMenuItem3"
        Me.HToolStripMenuItem3.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem3.Text = "8 H"
        '
        'HToolStripMenuItem4
        '
        Me.HToolStripMenuItem4.Name = "HToolStripMenuItem4"
        Me.HToolStripMenuItem4.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem4.Text = "12 H"
        '
        'HToolStripMenuItem5
        '
        Me.HToolStripMenuItem5.Name = "HToolStripMenuItem5"
        Me.HToolStripMenuItem5.Size = New System.Drawing.Size(181, 26)
        Me.HToolStripMenuItem5.Text = "24 H"
        '
        '移動平均AToolStripMenuItem
        '
        Me.移動平均AToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動平均設定AToolStripMenuItem})
        Me.移動平均AToolStripMenuItem.Name = "移動平均AToolStripMenuItem"
        Me.移動平均AToolStripMenuItem.Size = New System.Drawing.Size(101, 24)
        Me.移動平均AToolStripMenuItem.Text = "移動平均(&A)"
        '
        '移動平均設定AToolStripMenuItem
        '
        Me.移動平均設定AToolStripMenuItem.Name = "移動平均設定AToolStripMenuItem"
        Me.移動平均設定AToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.移動平均設定AToolStripMenuItem.Text = "移動平均設定(&A)..."
        '
        '係数HToolStripMenuItem
        '
        Me.係数HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.係数の入力ToolStripMenuItem})
        Me.係数HToolStripMenuItem.Name = "係数HToolStripMenuItem"
        Me.係数HToolStripMenuItem.Size = New System.Drawing.Size(70, 24)
        Me.係数HToolStripMenuItem.Text = "係数(&K)"
        Me.係数HToolStripMenuItem.Visible = False
        '
        '係数の入力ToolStripMenuItem
        '
        Me.係数の入力ToolStripMenuItem.Name = "係数の入力ToolStripMenuItem"
        Me.係数の入力ToolStripMenuItem.Size = New System.Drawing.Size(165, 26)
        Me.係数の入力ToolStripMenuItem.Text = "係数の入力..."
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上限下限設定ToolStripMenuItem})
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(136, 24)
        Me.ToolStripMenuItem28.Text = "上限・下限設定(&L)"
        '
        '上限下限設定ToolStripMenuItem
        '
        Me.上限下限設定ToolStripMenuItem.Name = "上限下限設定ToolStripMenuItem"
        Me.上限下限設定ToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.上限下限設定ToolStripMenuItem.Text = "上限・下限設定"
        '
        '上限設定UToolStripMenuItem
        '
        Me.上限設定UToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上限設定ToolStripMenuItem})
        Me.上限設定UToolStripMenuItem.Name = "上限設定UToolStripMenuItem"
        Me.上限設定UToolStripMenuItem.Size = New System.Drawing.Size(101, 24)
        Me.上限設定UToolStripMenuItem.Text = "上限設定(&U)"
        Me.上限設定UToolStripMenuItem.Visible = False
        '
        '上限設定ToolStripMenuItem
        '
        Me.上限設定ToolStripMenuItem.Name = "上限設定ToolStripMenuItem"
        Me.上限設定ToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.上限設定ToolStripMenuItem.Text = "上限値の設定..."
        '
        '下限設定LToolStripMenuItem
        '
        Me.下限設定LToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.下限値の設定ToolStripMenuItem})
        Me.下限設定LToolStripMenuItem.Name = "下限設定LToolStripMenuItem"
        Me.下限設定LToolStripMenuItem.Size = New System.Drawing.Size(98, 24)
        Me.下限設定LToolStripMenuItem.Text = "下限設定(&L)"
        Me.下限設定LToolStripMenuItem.Visible = False
        '
        '下限値の設定ToolStripMenuItem
        '
        Me.下限値の設定ToolStripMenuItem.Name = "下限値の設定ToolStripMenuItem"
        Me.下限値の設定ToolStripMenuItem.Size = New System.Drawing.Size(180, 26)
        Me.下限値の設定ToolStripMenuItem.Text = "下限値の設定..."
        '
        'ModeOToolStripMenuItem
        '
        Me.ModeOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自動サンプリングToolStripMenuItem, Me.手動サンプリングToolStripMenuItem})
        Me.ModeOToolStripMenuItem.Name = "ModeOToolStripMenuItem"
        Me.ModeOToolStripMenuItem.Size = New System.Drawing.Size(81, 24)
        Me.ModeOToolStripMenuItem.Text = "Mode(&O)"
        Me.ModeOToolStripMenuItem.Visible = False
        '
        '自動サンプリングToolStripMenuItem
        '
        Me.自動サンプリングToolStripMenuItem.Name = "自動サンプリングToolStripMenuItem"
        Me.自動サンプリングToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.自動サンプリングToolStripMenuItem.Text = "自動サンプリング"
        '
        '手動サンプリングToolStripMenuItem
        '
        Me.手動サンプリングToolStripMenuItem.Name = "手動サンプリングToolStripMenuItem"
        Me.手動サンプリングToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.手動サンプリングToolStripMenuItem.Text = "手動サンプリング"
        '
        '単位係数上下限値NToolStripMenuItem
        '
        Me.単位係数上下限値NToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.単位係数上下限値設定ToolStripMenuItem})
        Me.単位係数上下限値NToolStripMenuItem.Name = "単位係数上下限値NToolStripMenuItem"
        Me.単位係数上下限値NToolStripMenuItem.Size = New System.Drawing.Size(178, 24)
        Me.単位係数上下限値NToolStripMenuItem.Text = "単位・係数・上下限値(&N)"
        '
        '単位係数上下限値設定ToolStripMenuItem
        '
        Me.単位係数上下限値設定ToolStripMenuItem.Name = "単位係数上下限値設定ToolStripMenuItem"
        Me.単位係数上下限値設定ToolStripMenuItem.Size = New System.Drawing.Size(259, 26)
        Me.単位係数上下限値設定ToolStripMenuItem.Text = "単位・係数・上下限値設定..."
        '
        'デバイス設定ToolStripMenuItem
        '
        Me.デバイス設定ToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.デバイス設定ToolStripMenuItem.BackColor = System.Drawing.Color.Silver
        Me.デバイス設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デバイス読込ToolStripMenuItem, Me.デバイス調整ToolStripMenuItem, Me.ToolStripMenuItem9, Me.KS3200ToolStripMenuItem, Me.KSM32ToolStripMenuItem})
        Me.デバイス設定ToolStripMenuItem.Name = "デバイス設定ToolStripMenuItem"
        Me.デバイス設定ToolStripMenuItem.Size = New System.Drawing.Size(118, 24)
        Me.デバイス設定ToolStripMenuItem.Text = "デバイス設定(&D)"
        '
        'デバイス読込ToolStripMenuItem
        '
        Me.デバイス読込ToolStripMenuItem.Name = "デバイス読込ToolStripMenuItem"
        Me.デバイス読込ToolStripMenuItem.Size = New System.Drawing.Size(211, 26)
        Me.デバイス読込ToolStripMenuItem.Text = "デバイス読込"
        '
        'デバイス調整ToolStripMenuItem
        '
        Me.デバイス調整ToolStripMenuItem.Name = "デバイス調整ToolStripMenuItem"
        Me.デバイス調整ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.デバイス調整ToolStripMenuItem.Size = New System.Drawing.Size(211, 26)
        Me.デバイス調整ToolStripMenuItem.Text = "デバイス調整"
        Me.デバイス調整ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(211, 26)
        Me.ToolStripMenuItem9.Text = "KDM30α"
        Me.ToolStripMenuItem9.Visible = False
        '
        'KS3200ToolStripMenuItem
        '
        Me.KS3200ToolStripMenuItem.Name = "KS3200ToolStripMenuItem"
        Me.KS3200ToolStripMenuItem.Size = New System.Drawing.Size(211, 26)
        Me.KS3200ToolStripMenuItem.Text = "KS3200"
        Me.KS3200ToolStripMenuItem.Visible = False
        '
        'KSM32ToolStripMenuItem
        '
        Me.KSM32ToolStripMenuItem.Name = "KSM32ToolStripMenuItem"
        Me.KSM32ToolStripMenuItem.Size = New System.Drawing.Size(211, 26)
        Me.KSM32ToolStripMenuItem.Text = "KSM32"
        Me.KSM32ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(12, 24)
        '
        'cmdClose
        '
        Me.cmdClose.Enabled = False
        Me.cmdClose.Location = New System.Drawing.Point(177, 729)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(147, 46)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "測定停止(&P)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        Me.SerialPort1.ReadBufferSize = 100000
        Me.SerialPort1.WriteBufferSize = 100000
        '
        'txtMonitor
        '
        Me.txtMonitor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMonitor.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonitor.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMonitor.Location = New System.Drawing.Point(1377, 185)
        Me.txtMonitor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMonitor.Multiline = True
        Me.txtMonitor.Name = "txtMonitor"
        Me.txtMonitor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMonitor.Size = New System.Drawing.Size(1160, 558)
        Me.txtMonitor.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1376, 751)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(125, 42)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "表示クリア"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LogSave
        '
        Me.LogSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LogSave.Location = New System.Drawing.Point(1509, 751)
        Me.LogSave.Margin = New System.Windows.Forms.Padding(4)
        Me.LogSave.Name = "LogSave"
        Me.LogSave.Size = New System.Drawing.Size(115, 42)
        Me.LogSave.TabIndex = 12
        Me.LogSave.Text = "LOG保存"
        Me.LogSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(1595, 81)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = " "
        '
        'chkDump
        '
        Me.chkDump.AutoSize = True
        Me.chkDump.Location = New System.Drawing.Point(1377, 98)
        Me.chkDump.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDump.Name = "chkDump"
        Me.chkDump.Size = New System.Drawing.Size(153, 19)
        Me.chkDump.TabIndex = 15
        Me.chkDump.Text = "受信データHEXダンプ"
        Me.chkDump.UseVisualStyleBackColor = True
        '
        'txtSend
        '
        Me.txtSend.Location = New System.Drawing.Point(1377, 151)
        Me.txtSend.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(1025, 22)
        Me.txtSend.TabIndex = 16
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(2437, 149)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(101, 29)
        Me.btnSend.TabIndex = 17
        Me.btnSend.Text = "送信"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'TimerExec
        '
        '
        'chkTimeDisp
        '
        Me.chkTimeDisp.AutoSize = True
        Me.chkTimeDisp.Checked = True
        Me.chkTimeDisp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTimeDisp.Location = New System.Drawing.Point(1377, 71)
        Me.chkTimeDisp.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTimeDisp.Name = "chkTimeDisp"
        Me.chkTimeDisp.Size = New System.Drawing.Size(89, 19)
        Me.chkTimeDisp.TabIndex = 19
        Me.chkTimeDisp.Text = "時間表示"
        Me.chkTimeDisp.UseVisualStyleBackColor = True
        '
        'pnlChan01
        '
        Me.pnlChan01.BackColor = System.Drawing.Color.White
        Me.pnlChan01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlChan01.Controls.Add(Me.pnlBattCh01)
        Me.pnlChan01.Controls.Add(Me.pnlRfLevelCh01)
        Me.pnlChan01.Controls.Add(Me.pnlMaxCh01)
        Me.pnlChan01.Controls.Add(Me.lblTaniCh01)
        Me.pnlChan01.Controls.Add(Me.lblChanName01)
        Me.pnlChan01.Controls.Add(Me.lblValCh01)
        Me.pnlChan01.Controls.Add(Me.pnlMinCh01)
        Me.pnlChan01.Location = New System.Drawing.Point(23, 178)
        Me.pnlChan01.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlChan01.Name = "pnlChan01"
        Me.pnlChan01.Size = New System.Drawing.Size(147, 123)
        Me.pnlChan01.TabIndex = 25
        Me.pnlChan01.Visible = False
        '
        'pnlBattCh01
        '
        Me.pnlBattCh01.BackColor = System.Drawing.Color.White
        Me.pnlBattCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBattCh01.Controls.Add(Me.lblBattCh01)
        Me.pnlBattCh01.Controls.Add(Me.lblBatFix)
        Me.pnlBattCh01.Location = New System.Drawing.Point(72, 89)
        Me.pnlBattCh01.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBattCh01.Name = "pnlBattCh01"
        Me.pnlBattCh01.Size = New System.Drawing.Size(74, 33)
        Me.pnlBattCh01.TabIndex = 15
        '
        'lblBattCh01
        '
        Me.lblBattCh01.BackColor = System.Drawing.Color.Transparent
        Me.lblBattCh01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBattCh01.Location = New System.Drawing.Point(9, 16)
        Me.lblBattCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBattCh01.Name = "lblBattCh01"
        Me.lblBattCh01.Size = New System.Drawing.Size(53, 15)
        Me.lblBattCh01.TabIndex = 8
        Me.lblBattCh01.Text = "-"
        Me.lblBattCh01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBatFix
        '
        Me.lblBatFix.AutoSize = True
        Me.lblBatFix.BackColor = System.Drawing.Color.Transparent
        Me.lblBatFix.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBatFix.Location = New System.Drawing.Point(8, 1)
        Me.lblBatFix.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatFix.Name = "lblBatFix"
        Me.lblBatFix.Size = New System.Drawing.Size(54, 15)
        Me.lblBatFix.TabIndex = 7
        Me.lblBatFix.Text = "Battery"
        '
        'pnlRfLevelCh01
        '
        Me.pnlRfLevelCh01.BackColor = System.Drawing.Color.White
        Me.pnlRfLevelCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRfLevelCh01.Controls.Add(Me.lblRfLevelCh01)
        Me.pnlRfLevelCh01.Controls.Add(Me.lblRfFix)
        Me.pnlRfLevelCh01.Location = New System.Drawing.Point(-4, 89)
        Me.pnlRfLevelCh01.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlRfLevelCh01.Name = "pnlRfLevelCh01"
        Me.pnlRfLevelCh01.Size = New System.Drawing.Size(77, 33)
        Me.pnlRfLevelCh01.TabIndex = 14
        '
        'lblRfLevelCh01
        '
        Me.lblRfLevelCh01.BackColor = System.Drawing.Color.Transparent
        Me.lblRfLevelCh01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRfLevelCh01.Location = New System.Drawing.Point(7, 16)
        Me.lblRfLevelCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRfLevelCh01.Name = "lblRfLevelCh01"
        Me.lblRfLevelCh01.Size = New System.Drawing.Size(65, 15)
        Me.lblRfLevelCh01.TabIndex = 8
        Me.lblRfLevelCh01.Text = "-"
        Me.lblRfLevelCh01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblRfFix
        '
        Me.lblRfFix.AutoSize = True
        Me.lblRfFix.BackColor = System.Drawing.Color.Transparent
        Me.lblRfFix.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRfFix.Location = New System.Drawing.Point(4, 1)
        Me.lblRfFix.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRfFix.Name = "lblRfFix"
        Me.lblRfFix.Size = New System.Drawing.Size(63, 15)
        Me.lblRfFix.TabIndex = 7
        Me.lblRfFix.Text = "RF Level"
        Me.lblRfFix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMaxCh01
        '
        Me.pnlMaxCh01.BackColor = System.Drawing.Color.White
        Me.pnlMaxCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMaxCh01.Controls.Add(Me.lblMaxCh01)
        Me.pnlMaxCh01.Controls.Add(Me.lblMaxFixCh)
        Me.pnlMaxCh01.Location = New System.Drawing.Point(72, 60)
        Me.pnlMaxCh01.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMaxCh01.Name = "pnlMaxCh01"
        Me.pnlMaxCh01.Size = New System.Drawing.Size(74, 31)
        Me.pnlMaxCh01.TabIndex = 13
        '
        'lblMaxCh01
        '
        Me.lblMaxCh01.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxCh01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMaxCh01.Location = New System.Drawing.Point(3, 14)
        Me.lblMaxCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMaxCh01.Name = "lblMaxCh01"
        Me.lblMaxCh01.Size = New System.Drawing.Size(65, 15)
        Me.lblMaxCh01.TabIndex = 8
        Me.lblMaxCh01.Text = "-"
        Me.lblMaxCh01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblMaxFixCh
        '
        Me.lblMaxFixCh.AutoSize = True
        Me.lblMaxFixCh.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxFixCh.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMaxFixCh.Location = New System.Drawing.Point(19, 0)
        Me.lblMaxFixCh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMaxFixCh.Name = "lblMaxFixCh"
        Me.lblMaxFixCh.Size = New System.Drawing.Size(32, 15)
        Me.lblMaxFixCh.TabIndex = 7
        Me.lblMaxFixCh.Text = "Max"
        '
        'lblTaniCh01
        '
        Me.lblTaniCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaniCh01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaniCh01.Location = New System.Drawing.Point(71, -1)
        Me.lblTaniCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaniCh01.Name = "lblTaniCh01"
        Me.lblTaniCh01.Size = New System.Drawing.Size(75, 31)
        Me.lblTaniCh01.TabIndex = 2
        Me.lblTaniCh01.Text = "-"
        Me.lblTaniCh01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChanName01
        '
        Me.lblChanName01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChanName01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblChanName01.Location = New System.Drawing.Point(-1, -1)
        Me.lblChanName01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChanName01.Name = "lblChanName01"
        Me.lblChanName01.Size = New System.Drawing.Size(73, 31)
        Me.lblChanName01.TabIndex = 1
        Me.lblChanName01.Text = "ch  1"
        Me.lblChanName01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValCh01
        '
        Me.lblValCh01.BackColor = System.Drawing.Color.White
        Me.lblValCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblValCh01.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblValCh01.Location = New System.Drawing.Point(-1, 29)
        Me.lblValCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblValCh01.Name = "lblValCh01"
        Me.lblValCh01.Size = New System.Drawing.Size(147, 32)
        Me.lblValCh01.TabIndex = 0
        Me.lblValCh01.Text = "----"
        Me.lblValCh01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMinCh01
        '
        Me.pnlMinCh01.BackColor = System.Drawing.Color.White
        Me.pnlMinCh01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMinCh01.Controls.Add(Me.lblMinCh01)
        Me.pnlMinCh01.Controls.Add(Me.lblMinFixCh)
        Me.pnlMinCh01.Location = New System.Drawing.Point(-1, 58)
        Me.pnlMinCh01.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMinCh01.Name = "pnlMinCh01"
        Me.pnlMinCh01.Size = New System.Drawing.Size(74, 33)
        Me.pnlMinCh01.TabIndex = 11
        '
        'lblMinCh01
        '
        Me.lblMinCh01.BackColor = System.Drawing.Color.Transparent
        Me.lblMinCh01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMinCh01.Location = New System.Drawing.Point(3, 16)
        Me.lblMinCh01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinCh01.Name = "lblMinCh01"
        Me.lblMinCh01.Size = New System.Drawing.Size(67, 15)
        Me.lblMinCh01.TabIndex = 8
        Me.lblMinCh01.Text = "-"
        Me.lblMinCh01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblMinFixCh
        '
        Me.lblMinFixCh.AutoSize = True
        Me.lblMinFixCh.BackColor = System.Drawing.Color.Transparent
        Me.lblMinFixCh.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMinFixCh.Location = New System.Drawing.Point(19, 2)
        Me.lblMinFixCh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinFixCh.Name = "lblMinFixCh"
        Me.lblMinFixCh.Size = New System.Drawing.Size(29, 15)
        Me.lblMinFixCh.TabIndex = 7
        Me.lblMinFixCh.Text = "Min"
        '
        'txtUpperLimit
        '
        Me.txtUpperLimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpperLimit.Location = New System.Drawing.Point(845, 718)
        Me.txtUpperLimit.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUpperLimit.Name = "txtUpperLimit"
        Me.txtUpperLimit.ReadOnly = True
        Me.txtUpperLimit.Size = New System.Drawing.Size(73, 27)
        Me.txtUpperLimit.TabIndex = 28
        Me.txtUpperLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUpperLimit.Visible = False
        '
        'txtLowerLimit
        '
        Me.txtLowerLimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLowerLimit.Location = New System.Drawing.Point(847, 754)
        Me.txtLowerLimit.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLowerLimit.Name = "txtLowerLimit"
        Me.txtLowerLimit.ReadOnly = True
        Me.txtLowerLimit.Size = New System.Drawing.Size(72, 27)
        Me.txtLowerLimit.TabIndex = 29
        Me.txtLowerLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLowerLimit.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(996, 724)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "電池警告電圧"
        Me.Label4.Visible = False
        '
        'txtBatteryLower
        '
        Me.txtBatteryLower.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBatteryLower.Location = New System.Drawing.Point(1109, 715)
        Me.txtBatteryLower.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBatteryLower.Name = "txtBatteryLower"
        Me.txtBatteryLower.ReadOnly = True
        Me.txtBatteryLower.Size = New System.Drawing.Size(72, 27)
        Me.txtBatteryLower.TabIndex = 31
        Me.txtBatteryLower.Text = "7.0"
        Me.txtBatteryLower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBatteryLower.Visible = False
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.Location = New System.Drawing.Point(1191, 728)
        Me.Label349.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(16, 15)
        Me.Label349.TabIndex = 63
        Me.Label349.Text = "V"
        Me.Label349.Visible = False
        '
        'chkDispType
        '
        Me.chkDispType.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDispType.Location = New System.Drawing.Point(23, 62)
        Me.chkDispType.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDispType.Name = "chkDispType"
        Me.chkDispType.Size = New System.Drawing.Size(129, 34)
        Me.chkDispType.TabIndex = 64
        Me.chkDispType.Text = "リアルタイム値"
        Me.chkDispType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDispType.UseVisualStyleBackColor = True
        '
        'cmdMinMaxClear
        '
        Me.cmdMinMaxClear.Location = New System.Drawing.Point(164, 45)
        Me.cmdMinMaxClear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMinMaxClear.Name = "cmdMinMaxClear"
        Me.cmdMinMaxClear.Size = New System.Drawing.Size(135, 51)
        Me.cmdMinMaxClear.TabIndex = 65
        Me.cmdMinMaxClear.Text = "Min/Max クリア"
        Me.cmdMinMaxClear.UseVisualStyleBackColor = True
        '
        'lblValidChan
        '
        Me.lblValidChan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValidChan.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblValidChan.Location = New System.Drawing.Point(564, 52)
        Me.lblValidChan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblValidChan.Name = "lblValidChan"
        Me.lblValidChan.Size = New System.Drawing.Size(48, 29)
        Me.lblValidChan.TabIndex = 66
        Me.lblValidChan.Text = "32"
        Me.lblValidChan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(513, 59)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 17)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "ch数"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lbl_ave_max)
        Me.GroupBox1.Location = New System.Drawing.Point(1001, 81)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(251, 55)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 17)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "移動平均"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(217, 25)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 15)
        Me.Label12.TabIndex = 73
        Me.Label12.Text = "回"
        '
        'lbl_ave_max
        '
        Me.lbl_ave_max.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ave_max.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ave_max.Location = New System.Drawing.Point(121, 18)
        Me.lbl_ave_max.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ave_max.Name = "lbl_ave_max"
        Me.lbl_ave_max.Size = New System.Drawing.Size(84, 29)
        Me.lbl_ave_max.TabIndex = 72
        Me.lbl_ave_max.Text = "1000"
        Me.lbl_ave_max.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(25, 108)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 20)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "ファイル名"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(25, 144)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(135, 20)
        Me.Label16.TabIndex = 70
        Me.Label16.Text = "測定開始時間"
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(177, 104)
        Me.txtFileName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(704, 27)
        Me.txtFileName.TabIndex = 71
        '
        'lblStartTime
        '
        Me.lblStartTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartTime.Location = New System.Drawing.Point(177, 140)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(705, 28)
        Me.lblStartTime.TabIndex = 72
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblSamplingDisp)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Location = New System.Drawing.Point(1001, 31)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(251, 54)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        '
        'lblSamplingDisp
        '
        Me.lblSamplingDisp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSamplingDisp.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSamplingDisp.Location = New System.Drawing.Point(120, 18)
        Me.lblSamplingDisp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSamplingDisp.Name = "lblSamplingDisp"
        Me.lblSamplingDisp.Size = New System.Drawing.Size(87, 29)
        Me.lblSamplingDisp.TabIndex = 73
        Me.lblSamplingDisp.Text = "1sec"
        Me.lblSamplingDisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 25)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 17)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "サンプリング"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(996, 758)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "電波警告"
        '
        'txtRFlimit
        '
        Me.txtRFlimit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRFlimit.Location = New System.Drawing.Point(1109, 752)
        Me.txtRFlimit.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRFlimit.Name = "txtRFlimit"
        Me.txtRFlimit.ReadOnly = True
        Me.txtRFlimit.Size = New System.Drawing.Size(72, 27)
        Me.txtRFlimit.TabIndex = 75
        Me.txtRFlimit.Text = "50"
        Me.txtRFlimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(2108, 51)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 36)
        Me.Button1.TabIndex = 76
        Me.Button1.Text = "StopWatchTest"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(2108, 98)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(149, 36)
        Me.Button2.TabIndex = 77
        Me.Button2.Text = "TimerThreadTest"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'cmdMonitor
        '
        Me.cmdMonitor.Location = New System.Drawing.Point(377, 729)
        Me.cmdMonitor.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMonitor.Name = "cmdMonitor"
        Me.cmdMonitor.Size = New System.Drawing.Size(149, 46)
        Me.cmdMonitor.TabIndex = 78
        Me.cmdMonitor.Text = "モニタ(&M)"
        Me.cmdMonitor.UseVisualStyleBackColor = True
        '
        '_Label3
        '
        Me._Label3.AutoSize = True
        Me._Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label3.Location = New System.Drawing.Point(313, 60)
        Me._Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label3.Name = "_Label3"
        Me._Label3.Size = New System.Drawing.Size(42, 17)
        Me._Label3.TabIndex = 80
        Me._Label3.Text = "単位"
        Me._Label3.Visible = False
        '
        '_lblTaniCom
        '
        Me._lblTaniCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaniCom.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblTaniCom.Location = New System.Drawing.Point(364, 50)
        Me._lblTaniCom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTaniCom.Name = "_lblTaniCom"
        Me._lblTaniCom.Size = New System.Drawing.Size(129, 34)
        Me._lblTaniCom.TabIndex = 79
        Me._lblTaniCom.Text = "-"
        Me._lblTaniCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTaniCom.Visible = False
        '
        'chkDebug
        '
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(1377, 124)
        Me.chkDebug.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(135, 19)
        Me.chkDebug.TabIndex = 81
        Me.chkDebug.Text = "シリアル受信モニタ"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'txtDropCnt
        '
        Me.txtDropCnt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDropCnt.Location = New System.Drawing.Point(744, 52)
        Me.txtDropCnt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDropCnt.Name = "txtDropCnt"
        Me.txtDropCnt.ReadOnly = True
        Me.txtDropCnt.Size = New System.Drawing.Size(72, 27)
        Me.txtDropCnt.TabIndex = 83
        Me.txtDropCnt.Text = "3"
        Me.txtDropCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(636, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "欠落検出回数"
        '
        'lblEtcText
        '
        Me.lblEtcText.AutoSize = True
        Me.lblEtcText.Location = New System.Drawing.Point(1592, 112)
        Me.lblEtcText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEtcText.Name = "lblEtcText"
        Me.lblEtcText.Size = New System.Drawing.Size(48, 15)
        Me.lblEtcText.TabIndex = 84
        Me.lblEtcText.Text = "Label7"
        Me.lblEtcText.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(881, 46)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 15)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "データ数"
        '
        'txtDataCount
        '
        Me.txtDataCount.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataCount.Location = New System.Drawing.Point(836, 65)
        Me.txtDataCount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDataCount.Name = "txtDataCount"
        Me.txtDataCount.ReadOnly = True
        Me.txtDataCount.Size = New System.Drawing.Size(147, 27)
        Me.txtDataCount.TabIndex = 86
        Me.txtDataCount.Text = "0"
        Me.txtDataCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(51, 42)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 17)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "表示切替"
        '
        'lblTani1
        '
        Me.lblTani1.AutoSize = True
        Me.lblTani1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTani1.Location = New System.Drawing.Point(927, 725)
        Me.lblTani1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTani1.Name = "lblTani1"
        Me.lblTani1.Size = New System.Drawing.Size(17, 17)
        Me.lblTani1.TabIndex = 88
        Me.lblTani1.Text = "-"
        Me.lblTani1.Visible = False
        '
        'lblTani2
        '
        Me.lblTani2.AutoSize = True
        Me.lblTani2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTani2.Location = New System.Drawing.Point(928, 756)
        Me.lblTani2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTani2.Name = "lblTani2"
        Me.lblTani2.Size = New System.Drawing.Size(17, 17)
        Me.lblTani2.TabIndex = 89
        Me.lblTani2.Text = "-"
        Me.lblTani2.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(753, 760)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 90
        Me.Label10.Text = "下限設定"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(753, 728)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 15)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "上限設定"
        Me.Label11.Visible = False
        '
        'lblGoHiLow
        '
        Me.lblGoHiLow.AutoSize = True
        Me.lblGoHiLow.Location = New System.Drawing.Point(1592, 44)
        Me.lblGoHiLow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGoHiLow.Name = "lblGoHiLow"
        Me.lblGoHiLow.Size = New System.Drawing.Size(80, 15)
        Me.lblGoHiLow.TabIndex = 92
        Me.lblGoHiLow.Text = "Hi/Low/Go"
        '
        'lblGoHiLo
        '
        Me.lblGoHiLo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGoHiLo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoHiLo.Location = New System.Drawing.Point(1703, 42)
        Me.lblGoHiLo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGoHiLo.Name = "lblGoHiLo"
        Me.lblGoHiLo.Size = New System.Drawing.Size(83, 28)
        Me.lblGoHiLo.TabIndex = 93
        Me.lblGoHiLo.Text = "0 0 0"
        Me.lblGoHiLo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnManuSmp
        '
        Me.btnManuSmp.Location = New System.Drawing.Point(552, 729)
        Me.btnManuSmp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnManuSmp.Name = "btnManuSmp"
        Me.btnManuSmp.Size = New System.Drawing.Size(149, 46)
        Me.btnManuSmp.TabIndex = 94
        Me.btnManuSmp.Text = "データ取り込み"
        Me.btnManuSmp.UseVisualStyleBackColor = True
        '
        'SerialPort2
        '
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1221, 748)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 31)
        Me.Button3.TabIndex = 95
        Me.Button3.Text = "test"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'chkRecvCH_Ext
        '
        Me.chkRecvCH_Ext.AutoSize = True
        Me.chkRecvCH_Ext.Location = New System.Drawing.Point(1377, 44)
        Me.chkRecvCH_Ext.Margin = New System.Windows.Forms.Padding(4)
        Me.chkRecvCH_Ext.Name = "chkRecvCH_Ext"
        Me.chkRecvCH_Ext.Size = New System.Drawing.Size(153, 19)
        Me.chkRecvCH_Ext.TabIndex = 96
        Me.chkRecvCH_Ext.Text = "CH識別拡張ID有効"
        Me.chkRecvCH_Ext.UseVisualStyleBackColor = True
        '
        'chkFileSave
        '
        Me.chkFileSave.AutoSize = True
        Me.chkFileSave.Checked = True
        Me.chkFileSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFileSave.Location = New System.Drawing.Point(80, 698)
        Me.chkFileSave.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFileSave.Name = "chkFileSave"
        Me.chkFileSave.Size = New System.Drawing.Size(158, 19)
        Me.chkFileSave.TabIndex = 97
        Me.chkFileSave.Text = "測定データを保存する"
        Me.chkFileSave.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(892, 124)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 40)
        Me.Button4.TabIndex = 98
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1268, 809)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.chkFileSave)
        Me.Controls.Add(Me.chkRecvCH_Ext)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnManuSmp)
        Me.Controls.Add(Me.lblGoHiLo)
        Me.Controls.Add(Me.lblGoHiLow)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTani2)
        Me.Controls.Add(Me.lblTani1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDataCount)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblEtcText)
        Me.Controls.Add(Me.txtDropCnt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkDebug)
        Me.Controls.Add(Me._Label3)
        Me.Controls.Add(Me._lblTaniCom)
        Me.Controls.Add(Me.cmdMonitor)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtRFlimit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblStartTime)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblValidChan)
        Me.Controls.Add(Me.cmdMinMaxClear)
        Me.Controls.Add(Me.chkDispType)
        Me.Controls.Add(Me.Label349)
        Me.Controls.Add(Me.txtBatteryLower)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLowerLimit)
        Me.Controls.Add(Me.txtUpperLimit)
        Me.Controls.Add(Me.chkTimeDisp)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtSend)
        Me.Controls.Add(Me.chkDump)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LogSave)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtMonitor)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pnlChan01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1274, 832)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlChan01.ResumeLayout(False)
        Me.pnlBattCh01.ResumeLayout(False)
        Me.pnlBattCh01.PerformLayout()
        Me.pnlRfLevelCh01.ResumeLayout(False)
        Me.pnlRfLevelCh01.PerformLayout()
        Me.pnlMaxCh01.ResumeLayout(False)
        Me.pnlMaxCh01.PerformLayout()
        Me.pnlMinCh01.ResumeLayout(False)
        Me.pnlMinCh01.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
