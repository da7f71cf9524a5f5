Imports System.Windows.Forms
Imports System.Threading
Imports System.Text.Encoding

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    '''  コンパイラ条件(使用しない)
    ''' </summary>
    Private Const C_ENCODE_SJIS As Integer = 1

    ''' <summary>
    '''  コンパイラ条件
    '''  0...16進書式を訳して表示
    '''  1...スペースを入れて表示して.binFileに保存(Defaut)
    ''' </summary>
    Public Const C_DUMP_BIN As Integer = 1

    ''' <summary>
    '''  コンパイラ条件
    '''  0...毎回Fileを開閉しない
    '''  1...毎回開閉して保存する(Default)
    ''' </summary>
    Public Const C_DATA_SAVE_EVERY_TIME As Integer = 1

    ''' <summary>
    '''  コンパイラ条件
    '''  0...HeaderFFileを保存しない
    '''  1...HeaderFile保存する(Default)
    ''' </summary>
    Public Const C_HEADER_FILE_SAVE As Integer = 1

    ''' <summary>
    ''' 入力ファイル名
    ''' </summary>
    Public Const C_INI_FILE_PATH As String = "TORVOVAN-Monitor.INI"

    ''' <summary>
    ''' INIファイルパス名
    ''' </summary>
    Public g_ini_Filename As String

    ''' <summary>
    ''' デバック中
    ''' </summary>
    Public l_flgMonitor As Integer

    ''' <summary>
    ''' モニター動作中
    ''' </summary>
    Public l_flgRunning As Integer

    ''' <summary>
    ''' Declared without bounds, so this array is Nothing until a ReDim sizes it. Reading or writing
    ''' an element before then throws NullReferenceException.
    ''' </summary>
    Public l_dateTimeDatas() As Date

    ''' <summary>
    ''' メインパネル切り替え
    ''' </summary>
    Public l_Change_Disp_Panels As Integer

    ''' <summary>
    ''' 受信文字列
    ''' </summary>
    Private l_recvString As String

    ''' <summary>
    ''' 受信文字列2
    ''' </summary>
    Private l_recvString2 As String

    ''' <summary>
    ''' MONただASC形式
    ''' </summary>
    Private l_strBaudRate As String

    ''' <summary>
    ''' OUTただMON形式
    ''' </summary>
    Private l_strOutBaudRate As String

    ''' <summary>
    ''' 平均値計算用
    ''' </summary>
    Private l_chkAveCal As Integer

    ''' <summary>
    ''' サンプリング
    ''' </summary>
    Private l_sampling_update As Integer

    ''' <summary>
    ''' ログフアル名
    ''' </summary>
    Private l_strFileName As String

    ''' <summary>
    ''' HEADERファイル名
    ''' </summary>
    Private l_strHeaderFileName As String

    ''' <summary>
    ''' フォルダ名
    ''' </summary>
    Private l_strFolderName As String

    ''' <summary>
    ''' タイマー
    ''' </summary>
    Private l_timer As System.Threading.Timer

    ''' <summary>
    ''' フアイル保存時のスタート時間記録用
    ''' </summary>
    Private l_StartTime As DateTime

    'コンポーネント デザイナーに必要です
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem28 As ToolStripMenuItem
    ''' <summary>
    ''' This is a separate instance from SerialPort1, with its own port name, baud rate and open
    ''' state. Closing one leaves the other as it was. Its events also arrive on a secondary thread,
    ''' so the same Invoke rule applies to its handlers.
    ''' </summary>
    Friend WithEvents SerialPort2 As IO.Ports.SerialPort
    Friend WithEvents 上限下限設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button3 As Button
    Friend WithEvents chkRecvCH_Ext As CheckBox
    Friend WithEvents chkFileSave As CheckBox
    Friend WithEvents Button4 As Button
    Friend WithEvents 単位係数上下限値NToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単位係数上下限値設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents デバイス設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents デバイス読込ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents 再読み込みToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents デバイス調整ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents KS3200ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KSM32ToolStripMenuItem As ToolStripMenuItem

End Class
