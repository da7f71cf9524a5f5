' Writes measurement batches to Shift-JIS CSV files, handles the sampling-mode, COM output and
' baud-rate menus, sends a fixed byte frame over SerialPort2, and collects text lines arriving on
' SerialPort2. SaveMeasureDatas either starts a new file or appends to the one named on an earlier
' call. A new file is named from the first timestamp and the running counter g_intFileCnt, and it
' may open a new folder. The fields l_strFolderName, l_strFileName and l_strHeaderFileName carry
' over between calls, so an append call needs a new-file call before it. SerialRecv2 builds
' l_recvString2 across DataReceived events until a line ends.
Imports System.IO.Ports
Imports System.Management
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns vbFalse on success and vbTrue when an exception is caught. p_indexOrAppend &lt;= 0
    ''' starts a new file; a positive value appends rows from that index to the file named by the
    ''' last new-file call. p_data_counts is the last row index written, inclusive. A nonzero
    ''' p_headerOnce sends the settings block to a separate ".h" file once, instead of into every
    ''' CSV.
    ''' </summary>
    Private Function SaveMeasureDatas(p_data_counts As Integer, p_indexOrAppend As Integer, p_headerOnce As Integer) As Integer
        ' When saving is switched off, the result is the same vbFalse that a successful save
        ' returns, so the caller cannot tell the two apart.
        If chkFileSave.Checked = False Then Return vbFalse

        ' Stays -1 until the writer is opened. The Catch block writes to the stream only after
        ' this has been set to 1.
        Dim l_streamState As Integer = -1
        Dim l_strFolder As String
        Dim l_oStream
        Dim l_strBuffer As String
        Dim l_ret As Integer

        Try
            Dim l_bHeader As Boolean
            Dim l_bFirstCall As Boolean
            Dim l_strValue As String
            Dim l_strFolderPath As String
            Dim l_FolderInFiles As Integer
            Dim l_CreateFolder As Integer = 0

            If p_indexOrAppend <= 0 Then        '<= Not collect Mode
                ' Files per folder: 0 keeps every file in the folder made for the first file, 1
                ' selects C_MAX_FILES_IN_FOLDER, and any other value is used as the count.
                If g_FolderInFiles2man = 0 Then     '保存するファイル数ごとにフォルダーを作る
                    l_FolderInFiles = 0
                Else
                    l_FolderInFiles = IIf(g_FolderInFiles2man = 1, C_MAX_FILES_IN_FOLDER, g_FolderInFiles2man)      '1:2万,それ以外:直接数値
                End If

                ' Element 0 of l_dateTimeDatas supplies the name and is never written as a data
                ' row. Example: 2024-03-09 14:05:07 with g_intFileCnt 0 gives "20240309-140507-1".
                ' For a four-digit year, Right("20"&year,4) returns the year unchanged.
                Dim dat_t As Date = l_dateTimeDatas(0)
                l_strFolder = VB6Strings.Right("20" & CStr(DateAndTime.Year(dat_t)), 4) &
                              VB6Strings.Right("0" & CStr(DateAndTime.Month(dat_t)), 2) &
                              VB6Strings.Right("0" & CStr(DateAndTime.Day(dat_t)), 2)

                l_strBuffer = l_strFolder

                l_strFolder = l_strFolder & "-" & VB6Strings.Right("0" & CStr(DateAndTime.Hour(dat_t)), 2) &
                                                  VB6Strings.Right("0" & CStr(DateAndTime.Minute(dat_t)), 2) &
                                                  VB6Strings.Right("0" & CStr(DateAndTime.Second(dat_t)), 2)

                dat_t = Now()
                l_strFolder = l_strFolder & "-" & Format$(g_intFileCnt + 1)

                Dim l_folder_fname As String
                ' The base name is the last path segment of g_strSaveDirPath. For example,
                ' "C:\data\Run" gives "Run", and a path with no backslash gives "TestFolder".
                Dim l_tmpPos As Integer = g_strSaveDirPath.LastIndexOf("\")
                If l_tmpPos >= 0 Then
                    l_folder_fname = g_strSaveDirPath.Substring(l_tmpPos + 1)
                Else
                    l_folder_fname = "TestFolder"
                End If

                If l_FolderInFiles > 0 Then
                    ' With 3 files per folder, counts 0, 3 and 6 open a new folder. Count 0 also
                    ' opens one through the g_intFileCnt <= 0 test below.
                    l_CreateFolder = IIf(g_intFileCnt Mod l_FolderInFiles = 0, 1, 0)
                End If

                If g_intFileCnt <= 0 Or l_CreateFolder Then
                    ' The folder sits next to g_strSaveDirPath rather than inside it, for example
                    ' "C:\data\Run-20240309-140507-1". l_strFolderName keeps this folder for later
                    ' files until the next roll-over. Dir$ returns an empty string when the folder
                    ' is absent, and only then is it created.
                    l_strFolderPath = g_strSaveDirPath & "-" & l_strFolder
                    l_strFolderName = l_strFolderPath
                    l_strValue = Dir$(l_strFolderPath, FileAttribute.Directory)
                    If l_strValue.Length = 0 Then MkDir(l_strFolderPath)
                End If

                ' Example: "C:\data\Run-20240309-140507-1\Run-20240309-140507-1.CSV". Later files
                ' in the same folder get their own time and count suffix.
                l_strFileName = l_strFolderName & "\" & l_folder_fname & "-" & l_strFolder
                If p_headerOnce Then
                    l_strHeaderFileName = l_strFileName & ".h"
                Else
                    l_strHeaderFileName = ""
                End If
                l_strFileName &= ".CSV"
                l_strFolder = l_strFileName

                l_bFirstCall = True
                ' The counter is checked before it is incremented. With p_headerOnce set, only the
                ' first file gets the settings header.
                If p_indexOrAppend <= 0 And p_headerOnce And g_intFileCnt >= 1 Then     '<= Not collect Mode
                    l_bHeader = False
                Else
                    l_bHeader = True
                End If
                ' The counter is incremented after the name is built, so the first file carries
                ' "-1". If a later step throws, the counter has already advanced.
                g_intFileCnt = g_intFileCnt + 1
            Else
                ' The append path reuses the name from the last new-file call, and no header or
                ' column rows are written.
                l_strFolder = l_strFileName
                l_bHeader = False           '初回呼出しではない為、ヘッダは不要
                l_bFirstCall = False
            End If

            ' The file is opened in append mode. Writing to an existing name adds to its end, and
            ' the Catch block's error text lands in this same file.
            l_oStream = New System.IO.StreamWriter(l_strFolder, True, System.Text.Encoding.GetEncoding("shift_jis"))
            l_streamState = 1

            Dim l_y As Integer
            Dim l_x As Integer
            If l_bHeader Then
                ' l_cnt is the last channel index. l_cnt2 is the number of column blocks per
                ' channel: value, battery, RF and info, plus temperature when g_chk_TempDisp is
                ' set. This matches the blocks written in each data row.
                Dim l_cnt As Integer = g_maxChannel - 1

                Dim l_cnt2 As Integer
                If g_chk_TempDisp Then
                    l_cnt2 = 5
                Else
                    l_cnt2 = 4
                End If

                Dim l_dateTimeValue As Date = l_dateTimeDatas(0)
                l_strBuffer = "計測開始時間," & Format$(l_dateTimeValue, "yyy/MM/dd HH:mm:ss")
                If g_chk_TimeMsecSave Then   '.MSECチェックボックスがTrueの時
                    l_strBuffer = l_strBuffer & "." & Format$(l_dateTimeValue.Millisecond, "000")
                End If
                l_strBuffer = l_strBuffer & vbNewLine

                l_strBuffer = l_strBuffer & "ch数," & Format$(g_maxChannel) & vbNewLine
                l_strBuffer = l_strBuffer & "サンプリング," & lblSamplingDisp.Text & vbNewLine

                ' Start time, channel count and sampling are always written to the CSV itself.
                ' Only the block built after this point can go to the ".h" file.
                l_oStream.Write(l_strBuffer)

                l_strBuffer = ""

                ' The label and an empty cell line up with the index and time cells of the data
                ' rows. Limits fill only the first block, and the other blocks get empty cells.
                ' For example, 2 channels without temperature give 8 cells after the lead.
                l_strBuffer = "上限値" & ","

                For l_y = 0 To l_cnt2 - 1
                    For l_x = 0 To l_cnt
                        If l_y = 0 Then
                            ' The limit arrays are indexed from 1 per channel.
                            If g_chkUpperLimit(l_x + 1) Then
                                l_strValue = Format$(g_sglUpperLimit(l_x + 1))
                            Else
                                l_strValue = "無効"
                            End If
                            l_strBuffer = l_strBuffer & "," & l_strValue
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                Next l_y
                l_oStream.Write(l_strBuffer & vbNewLine)

                l_strBuffer = "下限値" & ","
                For l_y = 0 To l_cnt2 - 1
                    For l_x = 0 To l_cnt
                        If l_y = 0 Then
                            If g_chkLowerLimit(l_x + 1) Then
                                l_strValue = Format$(g_sglLowerLimit(l_x + 1))
                            Else
                                l_strValue = "無効"
                            End If
                            l_strBuffer = l_strBuffer & "," & l_strValue
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                Next l_y
                l_oStream.Write(l_strBuffer & vbNewLine)

                l_strBuffer = ""

                l_strValue = ""
                For l_x = 0 To l_cnt
                    ' Built as "電池警告,, v1, v2", so it keeps the same two-cell lead as the other
                    ' rows.
                    l_strValue = l_strValue & ", " & Format$(g_sglBattLevelLimit(l_x + 1))
                Next l_x
                l_strBuffer = l_strBuffer & "電池警告," & l_strValue & vbNewLine

                l_strBuffer = l_strBuffer & "電波警告," & Format$(g_sglRFlevelLimit) & vbNewLine
                l_strBuffer = l_strBuffer & "データ連続欠落検出," & Format$(g_intDropCnt) & vbNewLine

                If g_FileSaveCSV_Err_Info Then
                    l_strBuffer = l_strBuffer & "エラーステータス" & vbNewLine
                    l_strBuffer = l_strBuffer & "上限オーバー," & Format$(g_Err_UpperLimit) & vbNewLine
                    l_strBuffer = l_strBuffer & "下限オーバー," & Format$(g_Err_LowLimit) & vbNewLine
                    l_strBuffer = l_strBuffer & "低電圧," & Format$(g_Err_BatteryLow) & vbNewLine
                    l_strBuffer = l_strBuffer & "感度不足," & Format$(g_Err_RFLevelLow) & vbNewLine
                    l_strBuffer = l_strBuffer & "データ落ち," & Format$(g_Err_DataDrop) & vbNewLine
                End If

                ' On the first file with p_headerOnce set, the settings block goes to the ".h"
                ' file. In every other case that reaches here, it goes into the CSV.
                If p_indexOrAppend <= 0 And p_headerOnce And g_intFileCnt = 1 Then     '<= 初回呼び出しの時 かつ HEADER指示/行ONCEの時 かつ 初回動作のとき
                    If l_strHeaderFileName.Length > 0 Then
                        ' The ".h" file is opened in append mode and closed at once.
                        Dim l_oStream2 As Object = New System.IO.StreamWriter(l_strHeaderFileName, True, System.Text.Encoding.GetEncoding("shift_jis"))
                        l_oStream2.Write(l_strBuffer)
                        l_oStream2.Close()
                    End If
                Else
                    l_oStream.Write(l_strBuffer)
                End If

            End If

            ' True for every new file, including p_headerOnce files that skip the settings block,
            ' so each CSV has its own column header rows.
            If l_bFirstCall Then

                l_strBuffer = "装置番号" & ","
                Dim l_cnt As Integer = g_maxChannel - 1

                Dim l_cnt2 As Integer
                If g_chk_TempDisp Then
                    l_cnt2 = 5
                Else
                    l_cnt2 = 4
                End If

                For l_y = 0 To l_cnt2 - 1
                    For l_x = 0 To l_cnt
                        ' Channel labels are written only for indexes below 32, and higher
                        ' channels get blank cells. Labels repeat in each block, for example
                        ' ",ch1,ch2,ch1,ch2,..." for 2 channels.
                        If l_x < 32 Then
                            l_strBuffer = l_strBuffer & ",ch" & Format$(l_x + 1)
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                Next l_y
                l_oStream.Write(l_strBuffer & vbNewLine)

                ' Coefficients fill only the first block, and the other blocks get empty cells.
                l_strBuffer = "係数" & ","
                For l_y = 0 To l_cnt2 - 1
                    For l_x = 0 To l_cnt
                        If l_y = 0 Then
                            l_strBuffer = l_strBuffer & "," & Format$(g_sglKeisuVal(l_x + 1))
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                Next l_y
                l_oStream.Write(l_strBuffer & vbNewLine)

                l_strBuffer = "単位,日時"

                ' l_lastBlock equals l_cnt2 - 1. The heading blocks V, LQI, err and C match the
                ' battery, RF, info and temperature blocks of each data row.
                Dim l_lastBlock As Integer
                If g_chk_TempDisp Then
                    l_lastBlock = 4
                Else
                    l_lastBlock = 3
                End If

                ' This row starts with two cells, unit and date-time. A data row has the same lead,
                ' with the time cell left empty when g_chkTimeSave is off.
                For l_y = 0 To l_lastBlock
                    For l_x = 0 To l_cnt
                        If l_y = 0 Then
                            l_strValue = objDispPanel(l_x).GetTaniAndCommentForFile()
                            l_strBuffer = l_strBuffer & "," & l_strValue
                        ElseIf l_y = 1 Then
                            l_strBuffer = l_strBuffer & ",V"
                        ElseIf l_y = 2 Then
                            l_strBuffer = l_strBuffer & ",LQI"
                        ElseIf l_y = 3 Then
                            l_strBuffer = l_strBuffer & ",err"
                        Else
                            l_strBuffer = l_strBuffer & ",C"
                        End If
                    Next l_x
                Next l_y
                l_oStream.Write(l_strBuffer & vbNewLine)
            End If

            ' A sample whose m_DataInfo equals this marker is written as empty cells in the value,
            ' battery, RF and temperature blocks. The marker is -1 when g_chk_HoldDropVal is set,
            ' otherwise g_Err_DataDrop.
            Dim l_dropInfoData As Integer
            If g_chk_HoldDropVal Then
                l_dropInfoData = -1
            Else
                l_dropInfoData = g_Err_DataDrop
            End If

            If p_data_counts > 0 Then

                Dim l_dateTimeValue As Date

                Dim l_cnt As Integer = g_maxChannel - 1
                ' The start is clamped to 1, so index 0 is never written. For example, a new file
                ' with counts 10 writes rows 1 to 10, and a later call with index 11 and counts 15
                ' appends rows 11 to 15.
                Dim l_chk_outputStart As Integer = p_indexOrAppend

                If l_chk_outputStart < 1 Then
                    l_chk_outputStart = 1
                End If
                For l_y = l_chk_outputStart To p_data_counts Step 1

                    ' The first cell is the row index, and the second is the time or an empty
                    ' cell.
                    l_strBuffer = Format$(l_y)
                    If g_chkTimeSave Then
                        l_dateTimeValue = l_dateTimeDatas(l_y)
                        l_strBuffer = l_strBuffer & "," & Format$(l_dateTimeValue, "yyyy/MM/dd HH:mm:ss")   '.MSEC追加
                        If g_chk_TimeMsecSave Then   '.MSECチェックボックスがTrueの時
                            l_strBuffer = l_strBuffer & "." & Format$(l_dateTimeValue.Millisecond, "000")
                        End If
                    Else
                        l_strBuffer = l_strBuffer & ","
                    End If

                    Dim dat_t As Date = l_dateTimeDatas(l_y)
                    ' Logs each saved row with its time and the channel 0 value.
                    com_txtDebug("[保存] (" & CStr(l_y) & ") 時間:" & Format$(dat_t, "hh:mm:ss") & "." & Format$(dat_t.Millisecond, "000") & ", データ:" & CStr(objDispPanel(0).m_sglChanDatas(l_y)))

                    For l_x = 0 To l_cnt
                        If l_x < g_maxChannel Then
                            If objDispPanel(l_x).m_DataInfo(l_y) = l_dropInfoData Then
                                l_strBuffer = l_strBuffer & "," & vbNullString
                            Else
                                ' The value uses default string conversion with no format, so the
                                ' number of decimals follows the stored value.
                                l_strBuffer = l_strBuffer & "," & objDispPanel(l_x).m_sglChanDatas(l_y)
                            End If
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                    For l_x = 0 To l_cnt
                        If l_x < g_maxChannel Then
                            If objDispPanel(l_x).m_DataInfo(l_y) = l_dropInfoData Then
                                l_strBuffer = l_strBuffer & "," & vbNullString
                            Else
                                ' The stored battery byte is in tenths, for example 33 is written
                                ' as "3.3".
                                l_strBuffer = l_strBuffer & "," & Format$(objDispPanel(l_x).m_byteBattery(l_y) / 10, "0.0")
                            End If
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                    For l_x = 0 To l_cnt
                        If l_x < g_maxChannel Then
                            If objDispPanel(l_x).m_DataInfo(l_y) = l_dropInfoData Then
                                l_strBuffer = l_strBuffer & "," & vbNullString
                            Else
                                l_strBuffer = l_strBuffer & "," & Format$(objDispPanel(l_x).m_byteRF(l_y))
                            End If
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x
                    For l_x = 0 To l_cnt
                        If l_x < g_maxChannel Then
                            ' The info value is written even for dropped samples, rounded to 3
                            ' decimals, so the drop marker stays visible in the file.
                            l_strBuffer = l_strBuffer & "," & Math.Round(objDispPanel(l_x).m_DataInfo(l_y), 3)
                        Else
                            l_strBuffer = l_strBuffer & ","
                        End If
                    Next l_x

                    If g_chk_TempDisp Then
                        For l_x = 0 To l_cnt
                            If l_x < g_maxChannel Then
                                If objDispPanel(l_x).m_DataInfo(l_y) = l_dropInfoData Then
                                    l_strBuffer = l_strBuffer & "," & vbNullString
                                Else
                                    ' Temperature is rounded to 2 decimals.
                                    l_strBuffer = l_strBuffer & "," & Math.Round(objDispPanel(l_x).m_TempSns(l_y), 2)
                                End If
                            Else
                                l_strBuffer = l_strBuffer & ","
                            End If
                        Next l_x
                    End If
                    l_oStream.Write(l_strBuffer & vbNewLine)
                Next

            End If

            ' Resetting the state after Close keeps the Catch block from writing to a closed
            ' stream.
            l_oStream.Close()
            l_streamState = -1
            l_ret = vbFalse

        Catch ex As Exception
            ' Any exception gives vbTrue. If the writer was already open, the exception text is
            ' appended to the CSV before it is closed. A failure earlier, such as in MkDir or
            ' opening the file, writes nothing.
            l_ret = vbTrue
            If l_streamState >= 0 Then
                If Not IsNothing(l_oStream) Then
                    l_oStream.Write(ex.ToString & vbNewLine)
                    l_oStream.Close()
                End If
            End If
        End Try

        Return l_ret
    End Function


    Private Sub lblTaniCom_Click(sender As Object, e As EventArgs) Handles _lblTaniCom.Click

    End Sub

    Private Sub txtFileName_TextChanged(sender As Object, e As EventArgs) Handles txtFileName.TextChanged

    End Sub

    Private Sub txtFileName_ClientSizeChanged(sender As Object, e As EventArgs) Handles txtFileName.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Automatic sampling clears bit1 (&amp;H2) of g_chk_ManuSamp. When an ini file name is set, it
    ''' reloads the sampling choice from that file. With more than one channel, a "連続" choice is
    ''' replaced by "1 sec" before the menu and the msec setting are applied.
    ''' </summary>
    Private Sub 自動サンプリングToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自動サンプリングToolStripMenuItem.Click
        自動サンプリングToolStripMenuItem.Checked = True
        手動サンプリングToolStripMenuItem.Checked = False

        g_chk_ManuSamp = g_chk_ManuSamp And &HFFFD
        If g_chk_ManuSamp = &H3 Then Exit Sub

        If IsNothing(g_ini_Filename) = False Then
            LoadSamplingOnly(g_ini_Filename)        'サンプリングのデフォルトを選択
            If g_maxChannel <> 1 Then
                If g_strMenuSamp.IndexOf("連続") >= 0 Then
                    g_strMenuSamp = "1 sec"
                End If
            End If
            SetSamplingMenu(g_strMenuSamp)
            SetSamplingMSEC(g_strMenuSamp)
            LoadChkDropDisp(g_ini_Filename)
        End If
        SamplingMenu_Enabled(True)
    End Sub

    ''' <summary>
    ''' Manual sampling sets bit1, forces "0.1 sec" and sets g_chk_HoldDropVal. That flag makes
    ''' SaveMeasureDatas use -1 as the drop marker.
    ''' </summary>
    Private Sub 手動サンプリングToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手動サンプリングToolStripMenuItem.Click
        自動サンプリングToolStripMenuItem.Checked = False
        手動サンプリングToolStripMenuItem.Checked = True

        ' For example, 1 becomes 3 and 3 stays 3. The other bits are kept.
        g_chk_ManuSamp = (g_chk_ManuSamp And &HFFFD) Or &H2         'bit1(2)反転 or bit1セット -> bit1クリア

        If (g_chk_ManuSamp And &H2) Then
            g_strMenuSamp = "0.1 sec"
            SetSamplingMenu(g_strMenuSamp)                      'サンプリングメニューの選択(サンプリングメニューイベントが取られる(共通ルーチン呼び出し[SamplingMenu_Click]))
            SetSamplingMSEC(g_strMenuSamp)
            g_chk_HoldDropVal = 1
        End If
        SamplingMenu_Enabled(False)
    End Sub

    Private Sub btnManuSmp_Click(sender As Object, e As EventArgs) Handles btnManuSmp.Click
        ' The flag is cleared after saving, so further clicks do nothing until the flag is set
        ' again.
        If l_sampling_update Then
            com_txtDebug("[取込]")
            DataSamplingSave()
            l_sampling_update = vbFalse
        End If
    End Sub


    Private Sub COMX_OutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles COM1_OutToolStripMenuItem.Click, COM2_OutToolStripMenuItem.Click, COM3_OutToolStripMenuItem.Click, COM4_OutToolStripMenuItem.Click, COM5_OutToolStripMenuItem.Click, COM6_OutToolStripMenuItem.Click, COM7_OutToolStripMenuItem.Click, COM8_OutToolStripMenuItem.Click, COM9_OutToolStripMenuItem.Click, COM10_OutToolStripMenuItem.Click, COM11_OutToolStripMenuItem.Click, COM12_OutToolStripMenuItem.Click, COM13_OutToolStripMenuItem.Click, COM14_OutToolStripMenuItem.Click, COM15_OutToolStripMenuItem.Click, COM16_OutToolStripMenuItem.Click, COM17_OutToolStripMenuItem.Click, COM18_OutToolStripMenuItem.Click, COM19_OutToolStripMenuItem.Click, COM20_OutToolStripMenuItem.Click
        ' The port number is read from characters 4 and 5 of the control name. "COM12_Out…" gives
        ' "12", so 12. "COM3_Out…" gives "3_", and Val reads 3.
        Dim Idx As Integer = Val(Mid(sender.name, 4, 2))
        SetComOutMenuSelected(Idx)
        ' In compare mode, the chosen output port is disabled in the input port menu. Otherwise
        ' every input entry is enabled.
        If g_chk_CompareEach Then
            SearchComMenuDisable(g_strComPortOutName)
        Else
            SearchComMenuEnable()
        End If
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click

    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem28.Click

    End Sub

    ''' <summary>
    ''' Shows either the single unit/limit menu or the two compare-mode items, depending on
    ''' g_chk_CompareEach. It disables the input port in the output menu and the output port in the
    ''' input menu when in compare mode. It also shows the monitor button according to g_chkMonitor.
    ''' </summary>
    Private Sub SetCompareMode()
        If g_chk_CompareEach Then
            単位係数上下限値NToolStripMenuItem.Visible = False
            ToolStripMenuItem5.Visible = True
            ToolStripMenuItem28.Visible = True
        Else
            単位係数上下限値NToolStripMenuItem.Visible = True
            ToolStripMenuItem5.Visible = False
            ToolStripMenuItem28.Visible = False
        End If

        SearchComOutMenuDisable(g_strComPortName)        '自分のcomポート選択をdisable
        If g_chk_CompareEach Then
            SearchComMenuDisable(g_strComPortOutName)    '比較モードの時
        Else
            SearchComMenuEnable()                         '比較モードではない時
        End If
        If g_chkMonitor Then
            cmdMonitor.Visible = True
        Else
            cmdMonitor.Visible = False
        End If
    End Sub


    Private Sub BpsOut1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BpsOut1ToolStripMenuItem.Click
        BpsOut1ToolStripMenuItem.Checked = True
        BpsOut2ToolStripMenuItem.Checked = False
        ' The two baud items behave as a pair. Each click checks one, unchecks the other, and
        ' stores the rate as a string.
        l_strOutBaudRate = "38400"
    End Sub

    Private Sub BpsOut2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BpsOut2ToolStripMenuItem.Click
        BpsOut2ToolStripMenuItem.Checked = True
        BpsOut1ToolStripMenuItem.Checked = False
        l_strOutBaudRate = "115200"
    End Sub

    Private Sub 上限下限設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上限下限設定ToolStripMenuItem.Click
        frmUpLowInput.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends a fixed frame. The payload bytes go through Serial_send_byte_with_BCC, with calls
    ''' taking -1 before them and -2 after them. The ":" prefix and the CR LF are sent through
    ''' Serial_send_byte. The frame is then flushed to SerialPort2.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Serial_send_byte_with_BCC(-1)
        Serial_send_byte(":")

        Serial_send_byte_with_BCC(&H1)

        Serial_send_byte_with_BCC(&HA0)
        Serial_send_byte_with_BCC(&H1)
        Serial_send_byte_with_BCC(&H8)
        Serial_send_byte_with_BCC(&H2)
        Serial_send_byte_with_BCC(&H82)
        Serial_send_byte_with_BCC(&H4)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&HC)
        Serial_send_byte_with_BCC(&HFF)
        Serial_send_byte_with_BCC(&H1)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H2B)
        Serial_send_byte_with_BCC(&H0)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H2E)
        Serial_send_byte_with_BCC(&H0)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H41)
        Serial_send_byte_with_BCC(&H42)
        Serial_send_byte_with_BCC(&H5C)

        Serial_send_byte_with_BCC(-2)

        Serial_send_byte(&HD)
        Serial_send_byte(&HA)

        Serial_send_flush(Me.SerialPort2)
    End Sub

    ''' <summary>
    ''' Sends the same byte sequence as the Button3 handler and flushes it to SerialPort2.
    ''' </summary>
    Private Sub Mono_Stick_out(ByVal bytRecvDat() As Byte, ByVal p_size As Short)

        Serial_send_byte_with_BCC(-1)
        Serial_send_byte(":")

        Serial_send_byte_with_BCC(&H1)

        Serial_send_byte_with_BCC(&HA0)
        Serial_send_byte_with_BCC(&H1)
        Serial_send_byte_with_BCC(&H8)
        Serial_send_byte_with_BCC(&H2)
        Serial_send_byte_with_BCC(&H82)
        Serial_send_byte_with_BCC(&H4)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&HC)
        Serial_send_byte_with_BCC(&HFF)
        Serial_send_byte_with_BCC(&H1)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H2B)
        Serial_send_byte_with_BCC(&H0)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H2E)
        Serial_send_byte_with_BCC(&H0)
        Serial_send_byte_with_BCC(&H0)

        Serial_send_byte_with_BCC(&H41)
        Serial_send_byte_with_BCC(&H42)
        Serial_send_byte_with_BCC(&H5C)

        Serial_send_byte_with_BCC(-2)

        Serial_send_byte(&HD)
        Serial_send_byte(&HA)


        Serial_send_flush(Me.SerialPort2)


    End Sub
#Region "ここから下が マルチドロップ受信・表示アルゴリズム"

    '--------------2014/03/09　低レベル通信を受信ルーチンをシンプルにする

    Private Sub SerialRecv2(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Dim count As Integer
        Dim eventArray(1) As Object

        Static s_bytDat As Byte = 0

        Dim l_buff() As Byte
        ' Bytes are read only while modSerial_comOpened is set.
        If modSerial_comOpened Then

            Try
                ' The buffer is sized to the bytes waiting when the event fires. Bytes that arrive
                ' later are not read in this call.
                l_buff = New Byte(SerialPort2.BytesToRead - 1) {}
                For count = count To (l_buff.Length - 1)

                    l_buff(count) = CByte(SerialPort2.ReadByte)
                    ' l_recvString2 persists between events, so a line that arrives over several
                    ' events is joined before it is shown.
                    ShiftJisByte_ToStr(l_recvString2, l_buff(count))

                    ' A line ends at LF, or when the text grows past 256 characters.
                    If l_buff(count) = &HA Or l_recvString2.Length > 256 Then

                        ' Drops the terminating byte. The dump covers only the bytes read in this
                        ' event, and a count of 0 leaves an empty array.
                        ReDim Preserve l_buff(count - 1)
                        Dim l_DumpStr As String

                        If chkDump.Checked Then
                            l_DumpStr = dump_str(l_buff, l_buff.Length)
                            delegeteTxtRecv_Append("<2>" & l_DumpStr)
                        Else
                            delegeteTxtRecv_Append("<2>" & l_recvString2)
                        End If
                        l_recvString2 = ""
                        ' Returns after the first finished line, so any bytes still waiting stay
                        ' in the port unread.
                        Exit Sub

                    End If

                Next count

            Catch

            End Try

        End If


    End Sub

#End Region

End Class
