' Holds the program's constants and shared settings as public module fields, so any form or module
' can read and change them without passing them around. The per-channel arrays are declared with
' upper bound 32, which gives each one 33 elements, indexes 0 through 32. Limits, scales, display
' flags, alarm flags and background colours are held here. The date-time array is sized by
' C_MAX_DATA_NUM.
Imports System.Drawing

Module modGlobal
  '*************** 定数 ***************
  Public Const C_MAX_DATA_NUM = 32000
  Public Const C_MAX_FILES_IN_FOLDER = 20000

  '*************** グローバル変数 ***************
  '外部定義変数
  Public g_strComPortName As String
  Public g_strComPortOutName As String
  Public g_idxNetworkNo As String

  Public g_strSaveDirPath As String
  Public g_ave_max As Integer                   '3.5インチ機能追加
  Public g_objStopWatch As Stopwatch            '3.5インチ機能追加
  Public g_cnt_timer As Long                    '3.5インチ機能追加
  Public g_samp_m_sec As Long                   '3.5インチ機能追加
  Public g_strMenuSamp As String
  Public g_strDebugLevel As String

  '内部生成変数
  Public g_chan_id_list(32) As Integer            'デフォルト（標準指定）
  Public g_AutoTaniChecked(32) As Boolean
  Public g_intDropCnt As Integer                '欠損中サンプル数
  Public g_strMenuTani(32) As String
  Public g_strTaniComment(32) As String
  Public g_maxChannel As Integer                '有効チャンネル最大数
  Public g_sglRFlevelLimit As Single
  Public g_chkUpperLimit(32) As Integer
  Public g_chkLowerLimit(32) As Integer
  Public g_chkValidRsOut(32) As Integer
  Public g_sglUpperLimit(32) As Single
  Public g_sglLowerLimit(32) As Single
  Public g_sglHysteresis(32) As Single
  Public g_intDispPoint(32) As Integer
  Public g_sglBattLevelLimit(32) As Single
  Public g_sglKeisuVal(32) As Single
  Public g_sglOff1Val(32) As Single
  Public g_sglOff2Val(32) As Single
  Public g_sglScaleMax(32) As Single
  Public g_sglScaleMin(32) As Single
  Public g_sglVBScaleMax(32) As Single
  Public g_sglVBScaleMin(32) As Single
  Public g_sglPBScaleMax(32) As Single
  Public g_sglPBScaleMin(32) As Single
  Public g_sglPAScaleMax(32) As Single
  Public g_sglPAScaleMin(32) As Single
  ''' <summary>
  ''' g_chkRadioBotton, g_comb1 and g_comb2 are Single arrays, so any integer stored in them is
  ''' converted to Single and must be converted back when read.
  ''' </summary>
  Public g_chkRadioBotton(32) As Single
  Public g_comb1(32) As Single
  Public g_comb2(32) As Single
  Public g_chk_ValidChanDisp As Integer           '有効項目（チャネル）表示のチェックフラグ
  Public g_chk_ZoomPanelCh4 As Integer
  Public g_chk_HoldDropVal As Integer             '欠損時値保持表示のチェックフラグ
  Public g_chk_TempDisp As Integer                '温度表示のチェックフラグ
  Public g_chk_ManuSamp As Integer                'CSV出力モード（手動時のみ）
  Public g_chk_TimeMsecSave As Integer            '時刻（ミリ秒）保存のチェックフラグ

  Public g_col_DropBkCol As Color
  Public g_col_BattBkCol As Color
  Public g_col_RFBkCol As Color
  Public g_col_UpperLimitBkCol As Color
  Public g_col_LowerLimitBkCol As Color
  Public g_col_MiddleBkCol As Color
  Public g_intFileCnt As Integer                ' ファイル数カウント（計算用）
  Public g_strInvalidValString As String
  Public g_chkTimeSave As Integer
  ''' <summary>
  ''' Each alarm flag is an Integer rather than a Boolean, so code that tests it compares against
  ''' numeric values.
  ''' </summary>
  Public g_Err_UpperLimit As Integer            ' 上限アラーム
  Public g_Err_LowLimit As Integer              ' 下限アラーム
  Public g_Err_BatteryLow As Integer            ' 電池電圧不足
  Public g_Err_RFLevelLow As Integer            ' 受信レベル不足
  Public g_Err_DataDrop As Integer              ' データ脱落中
  Public g_Err_Other As Integer                 ' その他エラー
  Public g_FileSaveCSV_Err_Info As Integer      ' ファイルに保存するエラー情報の種類
  Public g_chkMonitor As Integer
  Public g_CompactHeader As UInteger                               '3.5インチ機能追加
  Public g_FolderInFiles2man As Integer                            '3.5インチ機能追加
  Public g_RecordMax As UInteger                                   '3.5インチ機能追加
  ''' <summary>
  ''' Sized C_MAX_DATA_NUM, so it holds 32001 entries, indexes 0 through 32000.
  ''' </summary>
  Public g_DataDateTime(C_MAX_DATA_NUM) As DateTime                '3.5インチ機能追加
  Public g_chk_CompareEach As Integer                              '3.5インチ機能追加
  Public g_selMonoStickSendTiming As Integer
  Public g_cnt_total_record As ULong                               '3.5インチ機能追加

  Public s_Err As Integer

  ''' <summary>
  ''' g_frmForm1 stays Nothing until some code assigns a Form1 instance, so any access before that
  ''' assignment raises NullReferenceException.
  ''' </summary>
  Public g_frmForm1 As Form1

  ''' <summary>
  ''' Declared with upper bound 4, so it holds five strings, indexes 0 through 4.
  ''' </summary>
  Public g_strUnitExt(4) As String
End Module
