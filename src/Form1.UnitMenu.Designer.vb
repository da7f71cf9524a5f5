Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMinFixCh As System.Windows.Forms.Label
    Friend WithEvents pnlBattCh01 As System.Windows.Forms.Panel
    Friend WithEvents lblBattCh01 As System.Windows.Forms.Label
    Friend WithEvents lblBatFix As System.Windows.Forms.Label
    Friend WithEvents pnlRfLevelCh01 As System.Windows.Forms.Panel
    Friend WithEvents lblRfLevelCh01 As System.Windows.Forms.Label
    Friend WithEvents lblRfFix As System.Windows.Forms.Label
    Friend WithEvents pnlMaxCh01 As System.Windows.Forms.Panel
    Friend WithEvents lblMaxCh01 As System.Windows.Forms.Label
    Friend WithEvents lblMaxFixCh As System.Windows.Forms.Label
    Friend WithEvents lblMinCh01 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBatteryLower As System.Windows.Forms.TextBox
    Friend WithEvents 単位NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTaniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HPaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KPaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KPaAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MPaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TorrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PsiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MmHgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmHgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InchHgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MmH2OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmH2OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InchH2OOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Kgfcm2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents サンプリングSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動平均AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 係数HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label349 As System.Windows.Forms.Label
    Friend WithEvents chkDispType As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMinMaxClear As System.Windows.Forms.Button
    Friend WithEvents lblValidChan As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 上限設定UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下限設定LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_ave_max As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSamplingDisp As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
