Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SecToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents SecToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents HToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents 移動平均設定AToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 係数の入力ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 上限設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 下限値の設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents txtRFlimit As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents cmdMonitor As Button
    Friend WithEvents _Label3 As Label
    Friend WithEvents _lblTaniCom As Label
    Friend WithEvents chkDebug As CheckBox
    Friend WithEvents txtDropCnt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents 入力ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Ext1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Ext2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Ext3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Ext4ToolStripMenuItem As ToolStripMenuItem
End Class
