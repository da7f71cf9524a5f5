' Handles serial reception from a device and the form's port, baud, sampling and unit menus.
' SerialRecv runs on the port's worker thread and decodes bytes into l_recvString until a line
' ends. It then passes the line through Me.Invoke to the UI thread twice: to the monitor log via
' delegeteTxtRecv_Append, and to RecvCallBk, which calls RecvAnalize_KDM_ZB to validate the frame
' and update a display panel. txtRecv_AppendText owns the monitor text, spills it to file through
' TextSaveToFile when full, and tracks unsaved changes in l_bTextChanged together with
' LogSave_Click. The menu handlers keep one checked item per group and write shared values such as
' g_strComPortName, l_strBaudRate and g_samp_m_sec.
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Disables the entry among GetMenuItemObj2 indexes 1 to 20 whose text begins with the given
    ''' port name and enables every other entry found; a name not starting with "COM" leaves the
    ''' menu untouched.
    ''' </summary>
    Private Sub SearchComOutMenuDisable(p_comName As String)
        Dim ii As Integer
        Dim ctl As Object

        If p_comName.StartsWith("COM") Then
            ' The trailing space stops prefix matches across port numbers: "COM1 " matches "COM1
            ' (USB)" but not "COM10 (USB)", whereas "COM1" alone would match both.
            p_comName &= " "

            For ii = 1 To 20    'COM名称
                ctl = GetMenuItemObj2(ii)
                If Not IsNothing(ctl) Then
                    ctl.Enabled = IIf(ctl.Text.StartsWith(p_comName), False, True)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Shared handler for the twenty port items; the port number is read from the clicked item's
    ''' control name, not its text.
    ''' </summary>
    Private Sub COMXToolStripMenuItem_Click(sender As Object, e As EventArgs) _
    Handles COM1ToolStripMenuItem.Click, COM2ToolStripMenuItem.Click, COM3ToolStripMenuItem.Click, COM4ToolStripMenuItem.Click, COM5ToolStripMenuItem.Click,
                COM6ToolStripMenuItem.Click, COM7ToolStripMenuItem.Click, COM8ToolStripMenuItem.Click, COM9ToolStripMenuItem.Click, COM10ToolStripMenuItem.Click,
                COM11ToolStripMenuItem.Click, COM12ToolStripMenuItem.Click, COM13ToolStripMenuItem.Click, COM14ToolStripMenuItem.Click, COM15ToolStripMenuItem.Click,
                COM16ToolStripMenuItem.Click, COM17ToolStripMenuItem.Click, COM18ToolStripMenuItem.Click, COM19ToolStripMenuItem.Click, COM20ToolStripMenuItem.Click

        Dim comNo As Integer
        ' Mid takes characters 4 and 5 of the name and Val reads only the leading digits:
        ' "COM12ToolStripMenuItem" gives "12" → 12, "COM3ToolStripMenuItem" gives "3T" → 3.
        comNo = Val(Mid(sender.name, 4, 2))

        SetComMenuSelected(comNo)

        ' With compare-each enabled, the port just chosen is disabled in the GetMenuItemObj2
        ' group, so it cannot be picked there as well.
        If g_chk_CompareEach <> 0 Then
            SearchComOutMenuDisable(g_strComPortName)
        End If

    End Sub

    ''' <summary>
    ''' Checks only item p_no among indexes 1 to 20 and takes the port name as the item text before
    ''' its first space, e.g. "COM3 (USB Serial)" → "COM3".
    ''' </summary>
    Private Sub SetComMenuSelected(p_no As Integer)
        Dim ii As Integer
        Dim ctl As Object
        Dim ichr As Integer

        For ii = 1 To 20    'COM名称
            ctl = GetMenuItemObj(ii)
            If Not IsNothing(ctl) Then
                ctl.Checked = IIf(p_no = ii, True, False)
                If ii = p_no Then
                    ichr = ctl.ToString.IndexOf(" ")
                    ' If the text has no space, g_strComPortName keeps its old value and the open
                    ' and monitor buttons are not enabled.
                    If ichr >= 0 Then
                        g_strComPortName = ctl.ToString.Substring(0, ichr)
                        cmdOpen.Enabled = True
                        cmdMonitor.Enabled = True
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same selection as SetComMenuSelected but over the GetMenuItemObj2 items; it writes
    ''' g_strComPortOutName and leaves the buttons alone.
    ''' </summary>
    Private Sub SetComOutMenuSelected(p_no As Integer)
        Dim ii As Integer
        Dim ctl As Object
        Dim ichr As Integer

        For ii = 1 To 20    'COM名称
            ctl = GetMenuItemObj2(ii)
            If Not IsNothing(ctl) Then
                ctl.Checked = IIf(p_no = ii, True, False)
                If ii = p_no Then
                    ichr = ctl.ToString.IndexOf(" ")
                    If ichr >= 0 Then
                        g_strComPortOutName = ctl.ToString.Substring(0, ichr)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread through deleRecvAnalize. It shows the line's size in code page 932
    ''' (Shift-JIS) bytes, where a double-byte character counts 2, and then parses the line. It
    ''' returns the character count, so "AB漢" shows 4 bytes but returns 3.
    ''' </summary>
    Private Function RecvCallBk(p_str As String) As Integer
        Static iCount As Long = 0
        Dim i As Integer

        i = System.Text.Encoding.GetEncoding(932).GetByteCount(p_str)
        Label2.Text = "受信バイト:" & VB.Format(i, "####0")
        iCount += 1

        RecvAnalize_KDM_ZB(p_str)

        Return p_str.Length

    End Function

    ''' <summary>
    ''' Me.Invoke blocks the serial thread until RecvCallBk finishes, so analysis is complete before
    ''' SerialRecv clears l_recvString.
    ''' </summary>
    Private Sub deleRecvAnalize(ByRef p_strDatas As String)

        Dim dele As New RecvCallBkDelegate(AddressOf RecvCallBk)
        Me.Invoke(dele, p_strDatas)

    End Sub

    ''' <summary>
    ''' Runs on the serial port's worker thread. l_recvString carries a partial line across events
    ''' until a terminator arrives; any exception is discarded.
    ''' </summary>
    Private Sub SerialRecv(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) _
        Handles SerialPort1.DataReceived
        Dim msgItems(1) As Object
        Static iCount As Integer = 0
        Dim byteBuf() As Byte
        Dim ii As Integer
        Dim strWork As String

        If modSerial_comOpened Then
            Try
                ' Sized to the bytes waiting at entry; bytes that arrive after this point are left
                ' for a later event.
                byteBuf = New Byte(SerialPort1.BytesToRead - 1) {}

                For ii = 0 To byteBuf.Length - 1
                    byteBuf(ii) = CByte(SerialPort1.ReadByte())
                    ' l_recvString is length-checked right after this call, so it holds all text
                    ' decoded for the current line so far.
                    ShiftJisByte_ToStr(l_recvString, byteBuf(ii))
                    ' A line ends at LF (byte 10), or once more than 256 characters have built up,
                    ' which bounds a line that never gets an LF.
                    If byteBuf(ii) = 10 Or l_recvString.Length > 256 Then
                        ' Cuts the buffer to the bytes before the current one, dropping the
                        ' terminator and the unfilled tail. If the LF is the first byte of this
                        ' event (ii = 0), the array becomes empty.
                        ReDim Preserve byteBuf(ii - 1)
                        '先頭1バイトが問題だが極力漢字の後先とわかるようにバッファの末尾を除外する

                        If chkDump.Checked Then
                            ' The hex dump covers only this event's bytes; bytes of the same line
                            ' received in earlier events appear only in the text form.
                            strWork = dump_str(byteBuf, byteBuf.Length)
                            delegeteTxtRecv_Append(strWork)
                        Else
                            delegeteTxtRecv_Append(l_recvString)
                        End If
                        deleRecvAnalize(l_recvString)
                        l_recvString = ""
                        ' Only one line is handled per event; bytes already waiting after the
                        ' terminator stay unread in the port buffer.
                        Return
                    End If
                Next
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Marshals a log line onto the UI thread. Mode 0 (time display checked) asks
    ''' txtRecv_AppendText for a timestamp and mode 1 appends the text as is. Any exception,
    ''' including one from Invoke, is discarded.
    ''' </summary>
    Private Sub delegeteTxtRecv_Append(ByVal p_recvString As String)
        Dim args(1) As Object

        Try

            args(0) = p_recvString
            args(1) = IIf(chkTimeDisp.Checked, 0, 1)

            Dim dele As New txtRecvDelegate(AddressOf txtRecv_AppendText)
            Me.Invoke(dele, args)
            p_recvString = ""

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows text only when debug display is on. Otherwise, only messages starting with "■" (the
    ''' analyser's error reports) go straight to the log file, and -1 is returned. When text is
    ''' shown, it returns the monitor's line count.
    ''' </summary>
    Public Function txtRecv_AppendText(ByVal p_str As String, p_iTime As Integer) As Integer

        txtRecv_AppendText = -1
        If chkDebug.Checked = False Then
            If p_str.Chars(0) = "■" Then
                TextSaveToFile(p_str)
            End If
            Exit Function
        End If

        ' The first append after a save enables LogSave; LogSave_Click clears the flag again after
        ' a successful save.
        If Not l_bTextChanged Then
            l_bTextChanged = True

            LogSave.Enabled = True
        End If

        Dim strWork As String
        ' If the new text would pass MaxLength, the current contents are first written out through
        ' TextSaveToFile and the box is emptied.
        If (txtMonitor.TextLength + p_str.Length) > txtMonitor.MaxLength Then
            TextSaveToFile(txtMonitor.Text)
            txtMonitor.Clear()
        End If
        ' Example: at 09:05:03.042 the prefix is "[09:05:03.042] ". CRLF is added only when the
        ' text does not already end with one.
        If p_iTime = 0 Then
            Dim dtWork As DateTime = VB.Now
            strWork = Format(dtWork, "[HH:mm:ss.")
            strWork += Format(dtWork.Millisecond, "000] ")
            If VB6Strings.Right(p_str, 2) = vbCrLf Then
                txtMonitor.AppendText(strWork & p_str)
            Else
                txtMonitor.AppendText(strWork & p_str & vbCrLf)
            End If
        Else
            txtMonitor.AppendText(p_str)
        End If

        Return txtMonitor.Lines.Length

    End Function

    Private Sub Form1_RecvTextAppend(ByVal sender As Object, ByVal p_strWork As String)

        txtMonitor.AppendText(p_strWork)

    End Sub
    ''' <summary>
    ''' The chosen folder replaces g_strSaveDirPath only on OK; cancelling keeps the previous path.
    ''' </summary>
    Private Sub 保存フォルダ設定ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim strWork As String

        Try
            FolderBrowserDialog1.Description = "自動保存ファイルフォルダ"
            FolderBrowserDialog1.ShowNewFolderButton = True
            FolderBrowserDialog1.SelectedPath = g_strSaveDirPath
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                g_strSaveDirPath = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            strWork = "キャンセル？" & vbCrLf & ex.Message
            MsgBox(strWork)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        txtMonitor.Clear()
    End Sub

    ''' <summary>
    ''' If monitoring or running, the port is closed through cmdClose_Click, then the handler waits
    ''' 6 × 100 ms = 600 ms before the settings are written.
    ''' </summary>
    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        If l_flgMonitor Or l_flgRunning Then
            cmdClose_Click(sender, e)
            Dim ii As Integer
            For ii = 0 To 5
                Thread.Sleep(100)
            Next
        End If
        ' The path is built from Environment.CurrentDirectory, so the file goes to the process's
        ' working directory at close time.
        SetProfileDatas(Me, Environment.CurrentDirectory & "\" & C_INI_FILE_PATH)

    End Sub


    Private Sub 終了ALTF4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ALTF4ToolStripMenuItem.Click
        ' Close raises Form1_Closed, which shuts the port and saves the settings.
        Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Timer1.Interval = 1000
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Only a positive result from TextSaveToFile counts as saved; otherwise the button stays
    ''' enabled and the text stays marked as changed.
    ''' </summary>
    Private Sub LogSave_Click(sender As Object, e As EventArgs) Handles LogSave.Click
        Dim iresult As Integer

        iresult = TextSaveToFile(txtMonitor.Text)
        If iresult > 0 Then
            l_bTextChanged = False
            LogSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sends the entered text encoded in code page 932 with a single CR (13) appended and no LF.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim strBuf As String
        Dim st_output As Byte()

        strBuf = txtSend.Text
        st_output = System.Text.Encoding.GetEncoding(932).GetBytes(strBuf + Chr(13))

        SerialPort1.Write(st_output, 0, st_output.Length)

    End Sub

    ''' <summary>
    ''' Swallowing both key events stops the monitor box from being edited from the keyboard.
    ''' </summary>
    Private Sub txtMonitor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonitor.KeyPress
        e.Handled = True
    End Sub

    Private Sub txtMonitor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMonitor.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The two baud items act as a pair; the chosen rate is stored as text in l_strBaudRate.
    ''' </summary>
    Private Sub BpsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BpsToolStripMenuItem.Click
        BpsToolStripMenuItem.Checked = True
        BpsToolStripMenuItem1.Checked = False
        l_strBaudRate = "38400"
    End Sub

    Private Sub BpsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BpsToolStripMenuItem1.Click
        BpsToolStripMenuItem.Checked = False
        BpsToolStripMenuItem1.Checked = True
        l_strBaudRate = "115200"
    End Sub

    ''' <summary>
    ''' Parses one line as a ":"-prefixed frame of hex byte pairs. It first checks the leading ":",
    ''' the minimum length and the checksum; each failure logs a "■" message and returns -1. It then
    ''' decodes pairs by position, matches the channel id to a display panel, updates the panel and
    ''' may send the value out. It returns 0 on success, and also on any runtime error, because
    ''' DispErr resumes at DispExit.
    ''' </summary>
    Public Function RecvAnalize_KDM_ZB(p_strRecv As String) As Integer
        On Error GoTo DispErr

        Dim iLen As Integer
        Dim strChannel As String
        Dim strMark As String = ""
        Dim strCorver As String
        Dim strCorfficient As String
        Dim strCorResult As String
        Dim ichannel As Integer
        Dim imode As String
        Dim sworkString As String = "-"

        If p_strRecv.Substring(0, 1) <> ":" Then
            delegeteTxtRecv_Append("■先頭が:でない->" & p_strRecv)
            Return -1
        End If
        ' Minimum is 8 + 1 + 48 + 1 + 2 + 2 = 62 characters, including the ":".
        If p_strRecv.Length < (8 + 1 + 12 * 4 + 1 + 2 + 2) Then
            delegeteTxtRecv_Append("■データ長不足->" & p_strRecv)
            Return -1
        End If

        ' CHECKSUM
        ' 先頭の:を除く文字列をすべて16進数に変換し総和を求める
        ' 下位8ビットは00h あるいは 256
        Dim iSumResult As UShort = 0
        Dim iVal As Integer
        ' Sums each two-character pair from index 1 as a hex byte.
        For ichannel = 1 To p_strRecv.Length - 1 Step 2

            ' "0"～"9"と"A"～"Z"以外の文字(CR,LF等)が出ればbreak
            If p_strRecv.Chars(ichannel) < "0"c Then
                ' Stops at the first character below "0", such as CR or LF, so the terminator is
                ' not summed.
                Exit For
            End If

            Dim workString As String = p_strRecv.Chars(ichannel).ToString
            workString &= p_strRecv.Chars(ichannel + 1).ToString
            iVal = CInt(Val("&H" & workString))
            iSumResult += iVal
        Next ichannel
        ' Valid when the low 8 bits of the sum are 0: pairs "12", "34", "BA" give 0x12 + 0x34 +
        ' 0xBA = 0x100, whose low byte is 0x00.
        If (iSumResult And &HFF) = 0 Then
        Else
            delegeteTxtRecv_Append("■SUM不一致(0x" & Hex(iSumResult) & ")->" & p_strRecv)
            s_Err = 1
            Return -1
        End If

        Dim strChName As String = ""
        Dim strUnit As String = "-"
        Dim iOpt1 As Integer = -1
        Dim iOptLen As Integer

        ' Second pass over the same pairs; the case index is the pair number Int(ichannel / 2), so
        ' characters 1-2 are pair 0, 3-4 pair 1 and 5-6 pair 2.
        For ichannel = 1 To p_strRecv.Length - 1 Step 2

            strMark = p_strRecv.Chars(ichannel).ToString
            strMark &= p_strRecv.Chars(ichannel + 1).ToString
            iVal = CInt(Val("&H" & strMark))

            Select Case Int(ichannel / 2)
                ' Without the extended-channel option, the channel id is pair 0's value. With it,
                ' pair 2 supplies the id from its low 7 bits, e.g. 0x85 → 5.
                Case 0
                    'チャンネル1バイトはIDチェックにで対応
                    '先頭バイトがCHという装置ではMSBに処置する
                    If chkRecvCH_Ext.Checked = True Then
                        '装置ではMSBにCHが入っている
                    Else
                        strChannel = iVal
                    End If

                Case 1
                    'GO-HI-LO 1バイトは固定

                Case 2
                    'オプション設定の解釈を行うため2バイトをみて
                    'The first 2 characters in ASCII
                    'represent the measurement unit, com-
                    'ing from the device
                    If chkRecvCH_Ext.Checked = True Then
                        '先頭2バイトはチャンネルと指定されている
                        strChannel = iVal And &H7F
                    Else
                        'HEX ASCII
                    End If
                    '258 TT      - LF
                    '259 TT      - LC
                    '260 RH      - %rh
                    '261 FA      - FA
                    '262 QM      - M3/h
                    '263 QW      - m3/h
                    '268 DD      - h
                    '271 V       - m/s
                    '295 PP      - pPa
                    '296 PP      - mm H2O
                    '297 PP      - mmHg
                    '298 PP      - kPa
                    '299 PP      - Bar
                    '300 PP      - psi

                Case 3
                    'The third character represents the
                    '  decimal point's position given by the
                    'ADMZB device
                    'ASCII:
                    '  30H:None
                    ' "-"は付加値なし
                    'The decimal point position is given
                    'only for numbers transferred (num-
                    'bers 0 to 9).
                    'Default value after switch on and after
                    'RESET: 30H = None.

                Case 4
                    '0: <blank>
                    '-: -1000～-1 [<none>]
                Case 5
                    '1: .
                    'The thousands separator is <blank>.

                Case 6
                    ' Pairs 6 and 7 are kept as raw hex text, four characters, and passed to the
                    ' panel as the value string unless a unit option later overwrites sworkString.
                    sworkString = strMark
                Case 7
                    sworkString &= strMark

                ' Case labels are tested in order, and these two move with iOpt1. While iOpt1 is
                ' -1, this one equals 8, so pair 8 ends the loop.
                Case iOpt1 + 9
                    If p_strRecv.Chars(ichannel) = "C" Then
                    End If
                    Exit For
                Case iOpt1 + 10
                    ' Form feed at end of data transfer 
                    ' Carriage Return (LF will be added) 
                    '  0AH: Carriage Return Only.
                    'Default value after switch on and after RESET: 0AH

                    If iVal <> &HFF Then
                    End If
                Case Else

                    ' The first pair of an option block selects the option as its value minus
                    ' Asc("0"). For example, "34" → 0x34 − 0x30 = 4 gives iOptLen 3, 6 gives 7 and
                    ' 7 gives 4, while "5C" ends the loop.
                    If iOpt1 < 0 Then       ' option 処理開始 Field 10
                        iOpt1 = Val("&H" + strMark) - Asc("0")
                        If iOpt1 = &H4 Then
                            iOptLen = 3
                        ElseIf iOpt1 = 6  'NoDisplay
                            iOptLen = 7
                        ElseIf iOpt1 = 7 Then
                            iOptLen = 4
                        ElseIf strMark = "5C" Then

                            '" 27 34-56 65-83 83-91                      - ommit Option Sequence
                            Exit For

                        End If
                        ' Reset to 0 after the header, so the next pair is decoded under option 0,
                        ' with iOptLen as the position within it.
                        iOpt1 = 0
                    Else
                        ' Each branch chooses a field by iOptLen and appends one character per
                        ' pair, building strUnit, strChName, strCorver, strChannel or sworkString.
                        Select Case iOpt1
                            Case 0  '1  2  3  4
                                Select Case iOptLen
                                    Case 0
                                        'Polarity   :  = Negative sign  
                                        'digital indication: "-" for neg
                                        strUnit = IIf(Chr(iVal) = "-", Chr(iVal), " ")
                                    Case 1
                                        strChName = Chr(iVal)
                                    Case 2
                                        strChName &= Chr(iVal)
                                    Case 3
                                        strChName &= Chr(iVal)
                                    Case 4
                                        strChName &= Chr(iVal)
                                    Case 5
                                        ' 0x2E is "." and is left out of strChName.
                                        If iVal <> &H2E Then
                                            strChName &= Chr(iVal)
                                        End If
                                    Case 6
                                        strCorver = Chr(iVal)
                                    Case 7
                                        strCorfficient = Chr(iVal)
                                End Select
                            Case 1  'CHANNEL
                                Select Case iOptLen
                                    Case 0
                                        strChannel = Chr(iVal)
                                    Case 1
                                        strChannel &= Chr(iVal)
                                    Case 2
                                        strChannel &= Chr(iVal)
                                    Case 3
                                        strChannel &= Chr(iVal)
                                    Case 4
                                        strChannel &= Chr(iVal)
                                End Select

                            Case 2  ' Go-Hi-Lo
                                Select Case iOptLen
                                    Case 0
                                        ' Correcting Factor Unit Correcting Coverfucient
                                        strCorver = Chr(iVal)
                                    Case 1
                                        strCorver &= Chr(iVal)
                                    Case 2
                                        strCorver &= Chr(iVal)
                                End Select
                                ' The Go-Hi-Lo text is shown on the label only at debug level 3.
                                If Val(g_strDebugLevel) = 3 Then
                                    lblGoHiLo.Text = strCorver
                                End If
                            Case 4  ' Unit
                                Select Case iOptLen
                                    Case 0
                                        sworkString = Chr(iVal)
                                    Case 1
                                        sworkString &= Chr(iVal)
                                    Case 2
                                        sworkString &= Chr(iVal)
                                    Case 3
                                        sworkString &= Chr(iVal)
                                    Case 4
                                        sworkString &= Chr(iVal)
                                    Case 5
                                        sworkString &= Chr(iVal)
                                    Case 6
                                        sworkString &= Chr(iVal)
                                End Select
                            Case Else
                                delegeteTxtRecv_Append("■無効なOption:&H" & Hex(iOpt1))
                                delegeteTxtRecv_Append("■" & p_strRecv)
                        End Select
                        ' After each decoded pair, iOptLen advances and iOpt1 counts down. At 0 or
                        ' below it returns to -1, so the next pair is read as a new option header.
                        iOptLen += 1
                        iOpt1 -= 1
                        If iOpt1 <= 0 Then
                            iOpt1 = -1
                        End If
                    End If
            End Select
        Next ichannel

        Dim itemp As Integer = -1
        ' Finds the channel id's position among the first g_maxChannel entries of g_chan_id_list.
        ' That index selects the display panel, and an unknown id returns -1 without touching any
        ' panel.
        For ichannel = 0 To g_maxChannel - 1
            If CInt(strChannel) = g_chan_id_list(ichannel) Then
                itemp = ichannel
                Exit For
            End If
        Next ichannel

        If itemp < 0 Then
            Return -1
        End If
        Console.Write("<< CH:" & itemp & " m_DispVal  ")
        objDispPanel(itemp).m_RecvData = p_strRecv
        objDispPanel(itemp).SetPanelDatas(sworkString, strChName, strCorver, _
                                          strCorfficient, strUnit, CALL_TYPE.C_CALL_RECV, strCorResult)
        '測定値を送信する
        If (g_chk_CompareEach And (g_selMonoStickSendTiming = 1)) Or l_flgMonitor Then
            ' The RS flag arrays are read at itemp + 1, so they are indexed from 1 while panels
            ' are indexed from 0.
            If g_chkValidRsOut(itemp + 1) And g_chkUpperLimit(itemp + 1) Then
                ' This code already runs on the UI thread, so the log call goes straight to
                ' txtRecv_AppendText in timestamp mode.
                txtRecv_AppendText("RS_OUT", 0)
                RS_CompData_Out(itemp)
            End If
        End If
        Console.Write(vbCrLf & ">>" & vbCrLf)

        ' A g_samp_m_sec of 1 is set by SetSamplingMSEC for a "連続" item; in that mode MyClock runs
        ' after every accepted frame.
        If g_samp_m_sec = 1 Then
            MyClock(Nothing)
        End If
DispExit:
        Return 0
' Any runtime error lands here and resumes at DispExit, so the function returns 0; the Resume
' after it is never reached.
DispErr:
        Resume DispExit
        Resume

    End Function
    ''' <summary>
    ''' When p_counter is 0 or p_strForm is shorter than 4, counts the digit characters before the
    ''' first "." in p_strRecv, e.g. "12.5" → 2. Text without "." is skipped.
    ''' </summary>
    Private Sub DispFormCheck(ByVal p_counter As Integer, _
                              ByVal p_strForm As String, ByVal p_strRecv As String)
        Dim dataS
        Dim strWork As String
        Dim ii As Integer, period As Integer

        If p_counter = 0 Or Len(p_strForm) < 4 Then
            dataS = Split(p_strRecv, ".")
            If UBound(dataS) > 0 Then
                For ii = 0 To Len(dataS(0)) - 1
                    strWork = Mid(dataS(0), ii + 1, 1)
                    If strWork >= "0" And strWork <= "9" Then
                        period += 1
                    End If
                Next
                Select Case period
                    Case Is <= 1
                    Case 2
                    Case Else
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checked selects moving-average display (l_chkAveCal = 1) and unchecked selects real-time
    ''' values (0), with the caption switched to match.
    ''' </summary>
    Private Sub chkDispType_CheckedChanged(sender As Object, e As EventArgs) Handles chkDispType.CheckedChanged

        If chkDispType.Checked = True Then
            chkDispType.Text = "移動平均"
            l_chkAveCal = 1
        Else
            chkDispType.Text = "リアルタイム値"
            l_chkAveCal = 0
        End If

    End Sub

    Private Sub lblValidChan_Click(sender As Object, e As EventArgs) Handles lblValidChan.Click

    End Sub

    ''' <summary>
    ''' Shared handler for every sampling interval item. The clicked item, matched by Name, becomes
    ''' the only checked one, and its text sets the interval and g_strMenuSamp.
    ''' </summary>
    Private Sub SecToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles SecToolStripMenuItem.Click, SecToolStripMenuItem1.Click,
        SecToolStripMenuItem2.Click, SecToolStripMenuItem3.Click, SecToolStripMenuItem4.Click,
        SecToolStripMenuItem5.Click, SecToolStripMenuItem6.Click, SecToolStripMenuItem7.Click,
        SecToolStripMenuItem8.Click, MinToolStripMenuItem.Click, MinToolStripMenuItem1.Click,
        MinToolStripMenuItem2.Click, MinToolStripMenuItem3.Click, MinToolStripMenuItem4.Click,
        MinToolStripMenuItem5.Click, MinToolStripMenuItem6.Click,
        HToolStripMenuItem.Click, HToolStripMenuItem1.Click, HToolStripMenuItem2.Click,
        HToolStripMenuItem3.Click, HToolStripMenuItem4.Click, HToolStripMenuItem5.Click,
        ToolStripMenuItem6.Click, ToolStripMenuItem7.Click

        Dim iSelected As Boolean = False

        For Each a_menu As ToolStripMenuItem In サンプリングSToolStripMenuItem.DropDownItems
            If Not IsNothing(a_menu) Then
                If a_menu.Name = sender.Name Then
                    ' Only picking an item that was not already checked counts as a change, so
                    ' clicking the current item again does not rewrite the ini file.
                    If a_menu.Checked = False Then iSelected = True
                    a_menu.Checked = True
                    SetSamplingMSEC(a_menu.Text)
                    g_strMenuSamp = a_menu.Text
                Else
                    a_menu.Checked = False
                End If
            End If
        Next

        If iSelected Then
            SaveSamplingOnly(g_ini_Filename)
        End If

    End Sub

    ''' <summary>
    ''' Items containing "連続" stay disabled unless exactly one channel is configured, whatever
    ''' p_bool is; every other item follows p_bool.
    ''' </summary>
    Private Sub SamplingMenu_Enabled(ByVal p_bool As Boolean)

        For Each a_menu As ToolStripMenuItem In サンプリングSToolStripMenuItem.DropDownItems
            If Not IsNothing(a_menu) Then
                If Not (g_maxChannel = 1) And a_menu.Text.IndexOf("連続") >= 0 Then
                    a_menu.Enabled = False
                Else
                    a_menu.Enabled = p_bool
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Converts an item caption into milliseconds, with Val reading the leading number: "5sec" →
    ''' 5000, "0.5sec" → 500, "2min" → 120000. A caption with neither "sec" nor "min", such as "1h",
    ''' is taken as hours → 3600000.
    ''' </summary>
    Private Sub SetSamplingMSEC(ByVal p_name As String)

        If p_name.IndexOf("連続") >= 0 Then
            ' This is the value RecvAnalize_KDM_ZB tests for to call MyClock after each frame.
            g_samp_m_sec = 1
        ElseIf p_name.IndexOf("sec") >= 0 Then
            g_samp_m_sec = CLng(Val(p_name) * 1000)
        ElseIf p_name.IndexOf("min") >= 0 Then
            g_samp_m_sec = CLng(Val(p_name) * 60000)
        Else
            g_samp_m_sec = CLng(Val(p_name) * 3600000)
        End If
        lblSamplingDisp.Text = p_name

    End Sub

    ''' <summary>
    ''' Works like SetComMenuSelected but uses GetMenuItemObj indexes 0 to 21. It checks only item
    ''' p_no, writes the text before its first space to g_strComPortName and enables only cmdOpen.
    ''' </summary>
    Private Sub SetSampMenuSelected(p_no As Integer)
        Dim ii As Integer
        Dim ctl As Object
        Dim ichr As Integer

        For ii = 0 To 21   'Sampling メニュー
            ctl = GetMenuItemObj(ii)
            If Not IsNothing(ctl) Then
                ctl.Checked = IIf(p_no = ii, True, False)
                If ii = p_no Then
                    ichr = ctl.ToString.IndexOf(" ")
                    If ichr >= 0 Then
                        g_strComPortName = ctl.ToString.Substring(0, ichr)
                        cmdOpen.Enabled = True
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shared handler for the unit items. The item equal to sender among GetTaniMenuItemObj indexes
    ''' 0 to 21 becomes the only checked one, and its text is stored in g_strMenuTani(0).
    ''' </summary>
    Private Sub TaniToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles PaToolStripMenuItem.Click, AtmToolStripMenuItem.Click,
                HPaToolStripMenuItem.Click, KPaToolStripMenuItem.Click,
                KPaAToolStripMenuItem.Click, MPaToolStripMenuItem.Click, TorrToolStripMenuItem.Click, PsiToolStripMenuItem.Click,
                MbarToolStripMenuItem.Click, BarToolStripMenuItem.Click,
                MmHgToolStripMenuItem.Click, CmHgToolStripMenuItem.Click, InchHgToolStripMenuItem.Click,
                MmH2OToolStripMenuItem.Click, CmH2OToolStripMenuItem.Click, InchH2OOToolStripMenuItem.Click,
                Kgfcm2ToolStripMenuItem.Click
        Dim ii As Integer
        Dim ctl As Object

        For ii = 0 To 21   'Tani メニュー
            ctl = GetTaniMenuItemObj(ii)
            If Not IsNothing(ctl) Then
                If ctl.Equals(sender) Then
                    ctl.Checked = True
                    g_strMenuTani(0) = ctl.Text
                Else
                    ctl.Checked = False
                End If
            End If
        Next
        ' Choosing a unit by hand clears the automatic unit setting for entry 0 in both the menu
        ' and g_AutoTaniChecked, then calls ExtTaniMenuSel with -1.
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        ExtTaniMenuSel(-1)

    End Sub

End Class
