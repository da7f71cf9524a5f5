' Keeps the menu check marks for sampling interval and pressure unit in step with a chosen name,
' and runs a sampling loop on a System.Threading.Timer. DispTimerStart resets the counters, starts
' the shared stopwatch and schedules MyClock, which realigns the timer to the stopwatch. Each tick
' MyClock refreshes every channel panel and hands the record to DataSamplingSave. g_cnt_timer is
' shared by all of these: -1 after a stop, 0 at start, then the index of the next record slot,
' which wraps at g_RecordMax. The rest handles threshold text boxes and five extension-unit menu
' slots that can each be filled once.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Management
Imports System.IO.Ports
Imports System.Diagnostics

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Selecting the automatic unit clears the check from all 17 fixed unit items, using the same
    ''' 0-16 indices that GetTaniMenuItemObj maps.
    ''' </summary>
    Private Sub AutoTaniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoTaniToolStripMenuItem.Click


        AutoTaniToolStripMenuItem.Checked = True
        g_AutoTaniChecked(0) = True
        g_strMenuTani(0) = "自動"

        Dim i As Integer
        For i = 0 To 16
            Dim objMenu As Object = GetTaniMenuItemObj(i)
            If IsNothing(objMenu) = False Then
                objMenu.Checked = False
            End If
        Next
        ExtTaniMenuSel(-1)

    End Sub
    Private Sub SetSamplingMenu(p_name As String)

        On Error GoTo EndSub
        ' InStr(...) = 1 is a prefix test, so a p_name that begins several item texts checks all
        ' of them. On error, the handler shows the message and Resume Next moves on to the next
        ' item, so one failing line leaves the others set.
        ToolStripMenuItem6.Checked = IIf(InStr(ToolStripMenuItem6.Text, p_name) = 1, True, False)
        ToolStripMenuItem7.Checked = IIf(InStr(ToolStripMenuItem7.Text, p_name) = 1, True, False)
        SecToolStripMenuItem.Checked = IIf(InStr(SecToolStripMenuItem.Text, p_name) = 1, True, False)
        SecToolStripMenuItem1.Checked = IIf(InStr(SecToolStripMenuItem1.Text, p_name) = 1, True, False)
        SecToolStripMenuItem2.Checked = IIf(InStr(SecToolStripMenuItem2.Text, p_name) = 1, True, False)
        SecToolStripMenuItem3.Checked = IIf(InStr(SecToolStripMenuItem3.Text, p_name) = 1, True, False)
        SecToolStripMenuItem4.Checked = IIf(InStr(SecToolStripMenuItem4.Text, p_name) = 1, True, False)
        SecToolStripMenuItem5.Checked = IIf(InStr(SecToolStripMenuItem5.Text, p_name) = 1, True, False)
        SecToolStripMenuItem6.Checked = IIf(InStr(SecToolStripMenuItem6.Text, p_name) = 1, True, False)
        SecToolStripMenuItem7.Checked = IIf(InStr(SecToolStripMenuItem7.Text, p_name) = 1, True, False)
        SecToolStripMenuItem8.Checked = IIf(InStr(SecToolStripMenuItem8.Text, p_name) = 1, True, False)
        MinToolStripMenuItem.Checked = IIf(InStr(MinToolStripMenuItem.Text, p_name) = 1, True, False)
        MinToolStripMenuItem1.Checked = IIf(InStr(MinToolStripMenuItem1.Text, p_name) = 1, True, False)
        MinToolStripMenuItem2.Checked = IIf(InStr(MinToolStripMenuItem2.Text, p_name) = 1, True, False)
        MinToolStripMenuItem3.Checked = IIf(InStr(MinToolStripMenuItem3.Text, p_name) = 1, True, False)
        MinToolStripMenuItem4.Checked = IIf(InStr(MinToolStripMenuItem4.Text, p_name) = 1, True, False)
        MinToolStripMenuItem5.Checked = IIf(InStr(MinToolStripMenuItem5.Text, p_name) = 1, True, False)
        MinToolStripMenuItem6.Checked = IIf(InStr(MinToolStripMenuItem6.Text, p_name) = 1, True, False)
        HToolStripMenuItem.Checked = IIf(InStr(HToolStripMenuItem.Text, p_name) = 1, True, False)
        HToolStripMenuItem1.Checked = IIf(InStr(HToolStripMenuItem1.Text, p_name) = 1, True, False)
        HToolStripMenuItem2.Checked = IIf(InStr(HToolStripMenuItem2.Text, p_name) = 1, True, False)
        HToolStripMenuItem3.Checked = IIf(InStr(HToolStripMenuItem3.Text, p_name) = 1, True, False)
        HToolStripMenuItem4.Checked = IIf(InStr(HToolStripMenuItem4.Text, p_name) = 1, True, False)
        HToolStripMenuItem5.Checked = IIf(InStr(HToolStripMenuItem5.Text, p_name) = 1, True, False)

        Exit Sub

EndSub:
        MsgBox(Err.ToString)
        Resume Next

    End Sub

    Private Sub SetTaniMenu(p_name As String)

        ' The automatic item matches p_name anywhere in its text, while the fixed unit items below
        ' need exact equality.
        If InStr(AutoTaniToolStripMenuItem.Text, p_name) > 0 Then
            AutoTaniToolStripMenuItem.Checked = True
            g_AutoTaniChecked(0) = True
        Else
            AutoTaniToolStripMenuItem.Checked = False
            g_AutoTaniChecked(0) = False
        End If

        PaToolStripMenuItem.Checked = IIf(PaToolStripMenuItem.Text = p_name, True, False)
        HPaToolStripMenuItem.Checked = IIf(HPaToolStripMenuItem.Text = p_name, True, False)
        KPaToolStripMenuItem.Checked = IIf(KPaToolStripMenuItem.Text = p_name, True, False)
        KPaAToolStripMenuItem.Checked = IIf(KPaAToolStripMenuItem.Text = p_name, True, False)
        MPaToolStripMenuItem.Checked = IIf(MPaToolStripMenuItem.Text = p_name, True, False)
        AtmToolStripMenuItem.Checked = IIf(AtmToolStripMenuItem.Text = p_name, True, False)
        TorrToolStripMenuItem.Checked = IIf(TorrToolStripMenuItem.Text = p_name, True, False)
        PsiToolStripMenuItem.Checked = IIf(PsiToolStripMenuItem.Text = p_name, True, False)
        MbarToolStripMenuItem.Checked = IIf(MbarToolStripMenuItem.Text = p_name, True, False)
        BarToolStripMenuItem.Checked = IIf(BarToolStripMenuItem.Text = p_name, True, False)
        MmHgToolStripMenuItem.Checked = IIf(MmHgToolStripMenuItem.Text = p_name, True, False)
        CmHgToolStripMenuItem.Checked = IIf(CmHgToolStripMenuItem.Text = p_name, True, False)
        InchHgToolStripMenuItem.Checked = IIf(InchHgToolStripMenuItem.Text = p_name, True, False)
        MmH2OToolStripMenuItem.Checked = IIf(MmH2OToolStripMenuItem.Text = p_name, True, False)
        CmH2OToolStripMenuItem.Checked = IIf(CmH2OToolStripMenuItem.Text = p_name, True, False)
        InchH2OOToolStripMenuItem.Checked = IIf(InchH2OOToolStripMenuItem.Text = p_name, True, False)
        Kgfcm2ToolStripMenuItem.Checked = IIf(Kgfcm2ToolStripMenuItem.Text = p_name, True, False)
        ' Extension items are compared with the names stored in g_strUnitExt, not with their own
        ' Text.
        Ext1ToolStripMenuItem.Checked = IIf(g_strUnitExt(0) = p_name, True, False)
        Ext2ToolStripMenuItem.Checked = IIf(g_strUnitExt(1) = p_name, True, False)
        Ext3ToolStripMenuItem.Checked = IIf(g_strUnitExt(2) = p_name, True, False)
        Ext4ToolStripMenuItem.Checked = IIf(g_strUnitExt(3) = p_name, True, False)
        Ext5ToolStripMenuItem.Checked = IIf(g_strUnitExt(4) = p_name, True, False)

    End Sub

    ''' <summary>
    ''' Maps an index from 0 to 16 to a fixed unit menu item and returns Nothing for any other
    ''' index. Callers loop over this range, so the order here defines the unit numbering.
    ''' </summary>
    Private Function GetTaniMenuItemObj(p_no As Integer) As Object
        Dim tmp As Object
        Select Case p_no
            Case 0
                tmp = PaToolStripMenuItem
            Case 1
                tmp = HPaToolStripMenuItem
            Case 2
                tmp = KPaToolStripMenuItem
            Case 3
                tmp = KPaAToolStripMenuItem
            Case 4
                tmp = MPaToolStripMenuItem
            Case 5
                tmp = AtmToolStripMenuItem
            Case 6
                tmp = TorrToolStripMenuItem
            Case 7
                tmp = PsiToolStripMenuItem
            Case 8
                tmp = MbarToolStripMenuItem
            Case 9
                tmp = BarToolStripMenuItem
            Case 10
                tmp = MmHgToolStripMenuItem
            Case 11
                tmp = CmHgToolStripMenuItem
            Case 12
                tmp = InchHgToolStripMenuItem
            Case 13
                tmp = MmH2OToolStripMenuItem
            Case 14
                tmp = CmH2OToolStripMenuItem
            Case 15
                tmp = InchH2OOToolStripMenuItem
            Case 16
                tmp = Kgfcm2ToolStripMenuItem
            Case Else
                tmp = Nothing
        End Select

        Return tmp

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        localStartStopWatch()

    End Sub
    ''' <summary>
    ''' Creates the shared stopwatch on first use. It only resets and restarts a stopped watch, so
    ''' calling it again during a run leaves the running time untouched.
    ''' </summary>
    Private Sub localStartStopWatch()

        If IsNothing(g_objStopWatch) Then
            g_objStopWatch = New Stopwatch
        End If

        If g_objStopWatch.IsRunning = False Then
            g_objStopWatch.Reset()
            g_objStopWatch.Start()
        End If

    End Sub
    Private Sub localStopStopWatch()

        If IsNothing(g_objStopWatch) = False Then
            If g_objStopWatch.IsRunning Then
                g_objStopWatch.Stop()
                ' Only the Seconds and Milliseconds components are printed, so an elapsed time of
                ' 2.345 s appears as 02:345.
                Dim str As String = Format(g_objStopWatch.Elapsed.Seconds, "00") & ":"
                str = str & Format(g_objStopWatch.Elapsed.Milliseconds, "000")
                delegeteTxtRecv_Append("経過時間:" & str)
            End If
        End If

    End Sub
    Private Sub SetText_txtDataCount(text As String)

        Me.txtDataCount.Text = text

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        DispTimerStart()

    End Sub
    ''' <summary>
    ''' Acts as a toggle. If records have already been counted (g_cnt_timer &gt; 0), the call stops
    ''' sampling instead of starting it.
    ''' </summary>
    Private Sub DispTimerStart()

        If IsNothing(l_timer) Then
            ' A due time of 0 with period 0 makes the timer fire MyClock once straight away and
            ' then stay idle until Change gives it a period.
            l_timer = New System.Threading.Timer(AddressOf MyClock, Nothing, 0, 0)
        End If

        If g_cnt_timer > 0 Then
            DispTimerStop()
            Exit Sub
        End If

        ' Both counters restart from zero because MyClock compares the stopwatch against
        ' g_cnt_total_record * g_samp_m_sec.
        g_cnt_timer = 0
        g_cnt_total_record = 0
        localStartStopWatch()
        l_StartTime = Now()
        ' With an interval of 1 ms or less no period is set, so sampling does not start.
        If g_samp_m_sec > 1 Then
            l_timer.Change(0, g_samp_m_sec)
        End If

    End Sub
    Private Sub DispTimerStop()

        If IsNothing(l_timer) = False Then
            ' The stopwatch is stopped first. Change(0, 0) then fires MyClock once more, and that
            ' call returns at its first check because the watch is no longer running.
            localStopStopWatch()
            l_timer.Change(0, 0)
            ' -1 marks the stopped state, so MyClock's display block (g_cnt_timer >= 0) is
            ' skipped.
            g_cnt_timer = -1
        End If
    End Sub
    ''' <summary>
    ''' Timer callback that runs on a thread-pool thread. Controls are therefore updated through
    ''' Invoke.
    ''' </summary>
    Public Sub MyClock(ByVal o As Object)
        ' Used as a re-entrancy flag. It is shared by all calls and must be cleared on every exit
        ' after the Interlocked.Exchange.
        Static intDispMsecPrev As Integer = 0
        Dim lngMsecWork As Long

        Try
            If g_objStopWatch.IsRunning = False Then
                Exit Sub
            End If

            If l_flgRunning = 0 Then
                DispTimerStop()
                Exit Sub
            End If

            ' Exchange sets the flag and returns its previous value. A nonzero result means an
            ' earlier tick is still running, so this one is dropped.
            If System.Threading.Interlocked.Exchange(intDispMsecPrev, 1) Then
                Exit Sub
            End If

            If l_flgRunning Then
                If g_cnt_timer > 0 Then
                    l_dateTimeDatas(g_cnt_timer) = Now()
                End If
            End If

            If g_samp_m_sec > 1 Then
                If g_samp_m_sec < 50 Then
                    ' Intervals below 50 ms are replaced by 1000 ms, and the replacement is kept
                    ' in the global value.
                    g_samp_m_sec = 1000
                End If

                If g_samp_m_sec <= 3600000 Then
                    ' Drift from the ideal schedule. Example: with an interval of 1000, 5 records
                    ' and 5030 ms elapsed, the drift is 30, so the timer is rescheduled with a due
                    ' time of 970 to land on 6000 ms.
                    Dim lngMsecDiff As Long = g_objStopWatch.ElapsedMilliseconds - (g_cnt_total_record * g_samp_m_sec)

                    If lngMsecDiff > 0 Then
                        '現在の時刻が過去とみなすのでTimerを変更
                        Dim lngTimer = g_samp_m_sec - lngMsecDiff
                        'ライブ感をだしてみた・・・のだけど誤差は出ている。
                        '開始時点に合わせない限りTimerの開始点が都度異なってしまう。
                        If lngMsecDiff < g_samp_m_sec Then
                            ' If the drift is a whole interval or more, the timer is not
                            ' rescheduled.
                            l_timer.Change(lngTimer, g_samp_m_sec)
                        End If

                    ElseIf lngMsecDiff < 0 Then
                        ' An early tick right after the start is dropped without saving. Example:
                        ' with an interval of 1000, after the first record the total is 1, so a
                        ' tick at 10 ms gives a drift of -990, and since 10 < 500 the tick
                        ' returns.
                        If g_cnt_timer <= 1 Then
                            If g_objStopWatch.ElapsedMilliseconds < g_samp_m_sec / 2 Then
                                Console.WriteLine("■■■g_cnt_timer:" & g_cnt_timer & ", msecDiff:" & lngMsecDiff)
                                intDispMsecPrev = 0
                                Exit Sub
                            End If
                        End If
                    End If

                    lngMsecWork = g_objStopWatch.ElapsedMilliseconds

                ElseIf g_cnt_timer > 0 Then
                    '時間が長い時は短時間に区切って時間調整
                    lngMsecWork = g_objStopWatch.ElapsedMilliseconds
                    ' For intervals over one hour the stopwatch times only the current interval
                    ' and is reset on every tick. Example: with an interval of 7200000 and 7200040
                    ' ms elapsed, the next due time is 7199960.
                    Dim lngDiff = g_objStopWatch.ElapsedMilliseconds - g_samp_m_sec
                    ' A lateness of more than one interval is ignored rather than subtracted.
                    If lngDiff > g_samp_m_sec Then
                        lngDiff = 0
                    End If
                    g_objStopWatch.Reset()
                    Dim lngTimer = g_samp_m_sec - lngDiff
                    l_timer.Change(lngTimer, g_samp_m_sec)
                    g_objStopWatch.Start()
                End If
            End If

            ' lngMsecWork stays 0 when no interval branch ran.
            delegeteTxtRecv_Append("カウント" & Format(g_cnt_timer) & " " & lngMsecWork & vbCrLf)

            Dim strData As String
            If g_cnt_timer > 0 Then
                ' The first tick after a start (count 0) shows "-" instead of a record total.
                strData = Format(g_cnt_total_record)
            Else
                strData = "-"
            End If

            If txtDataCount.InvokeRequired Then
                Dim d As New SetTextCallback(AddressOf SetText_txtDataCount)
                Me.txtDataCount.Invoke(d, New Object() {strData})
            Else
                txtDataCount.Text = strData
            End If

            If g_cnt_timer >= 0 Then
                Dim monoIndex As Integer

                ' The label's colour, like the text box above, is changed on the UI thread.
                If lblSamplingDisp.BackColor = SystemColors.Control Then
                    ' The label alternates between two colours on each displayed tick, which gives
                    ' a visible blink.
                    lblSamplingDisp.Invoke(New MethodInvoker(Sub() lblSamplingDisp.BackColor = Color.LightGreen))
                Else
                    lblSamplingDisp.Invoke(New MethodInvoker(Sub() lblSamplingDisp.BackColor = SystemColors.Control))
                End If

                For monoIndex = 0 To g_maxChannel - 1
                    objDispPanel(monoIndex).DispPanelDatas(True, CALL_TYPE.C_CALL_DISP)

                    If g_chk_CompareEach And g_selMonoStickSendTiming = MONO_STICK_SEND_TIMING.TargetMono Then
                        ' The per-channel flag arrays are indexed from 1, hence monoIndex + 1.
                        If g_chkValidRsOut(monoIndex + 1) And g_chkUpperLimit(monoIndex + 1) Then
                            RS_CompData_Out(monoIndex)
                        End If
                    End If

                Next

                l_sampling_update = 1
            End If

            ' Saving is skipped only when both bit 1 and bit 2 of g_chk_ManuSamp are set. A value
            ' of 3 skips the save, while 0, 1 or 2 saves.
            If (g_chk_ManuSamp And 2) = 0 Or (g_chk_ManuSamp And 1) = 0 Then
                DataSamplingSave()
            End If

        Catch ex As System.Exception
            ' The flag is cleared on failure too, otherwise every later tick would be dropped at
            ' the Exchange.
            intDispMsecPrev = 0
            Exit Sub
        End Try
        intDispMsecPrev = 0

    End Sub
    ''' <summary>
    ''' Writes the current record slot, then advances the slot index and the total count. Nothing is
    ''' saved while l_flgRunning is zero.
    ''' </summary>
    Private Sub DataSamplingSave()

        If l_flgRunning Then
            SaveMeasureDatas(g_cnt_timer, g_cnt_timer, g_CompactHeader)

            ' When the slot index reaches g_RecordMax it wraps. The latest timestamp is copied
            ' into slot 0, slot 0 is written too, and the index continues from 1. Example: with
            ' RecordMax 100, record 100 is saved, then slot 0, and the next tick uses slot 1.
            ' g_cnt_total_record keeps growing across the wrap for the drift calculation.
            If g_cnt_timer >= g_RecordMax Then
                l_dateTimeDatas(0) = l_dateTimeDatas(g_cnt_timer)
                g_cnt_timer = 0
                SaveMeasureDatas(g_cnt_timer, g_cnt_timer, g_CompactHeader)
            End If
            g_cnt_timer = g_cnt_timer + 1
            g_cnt_total_record = g_cnt_total_record + 1
        End If

    End Sub


    Private Sub txtUpperLimit_TextChanged(sender As Object, e As EventArgs) Handles txtUpperLimit.TextChanged

        '閾値上限変更
        If SerialPort1.IsOpen = False Then
            ' Only taken while the serial port is closed. Val reads the leading number and gives 0
            ' for text without one.
            g_sglUpperLimit(0) = Val(sender.text)
        End If

    End Sub

    Private Sub txtLowerLimit_TextChanged(sender As Object, e As EventArgs) Handles txtLowerLimit.TextChanged

        '閾値下限変更
        If SerialPort1.IsOpen = False Then
            g_sglLowerLimit(0) = Val(sender.text)
        End If

    End Sub

    Private Sub txtBatteryLower_TextChanged(sender As Object, e As EventArgs) Handles txtBatteryLower.TextChanged

    End Sub

    Private Sub txtRFlimit_TextChanged(sender As Object, e As EventArgs) Handles txtRFlimit.TextChanged

    End Sub

    Private Sub cmdMinMaxClear_Click(sender As Object, e As EventArgs) Handles cmdMinMaxClear.Click

        MinMaxClear()

    End Sub
    Public Sub MinMaxClear()

        Dim monoIndex As Integer

        For monoIndex = 0 To g_maxChannel - 1
            objDispPanel(monoIndex).SetFormDefaultText(DispPanel.C_MIN_MAX_BIT)
        Next

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Disables itself on its first tick, so Timer1 acts as a one-shot.
        Timer1.Enabled = False


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub txtDropCnt_TextChanged(sender As Object, e As EventArgs) Handles txtDropCnt.TextChanged

        ' Val converts non-numeric text to 0.
        g_intDropCnt = Val(sender.text)

    End Sub

    Private Sub 入力ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 入力ToolStripMenuItem.Click

        frmTaniInput.ShowDialog()

    End Sub

    ''' <summary>
    ''' Maps an index from 0 to 4 to an extension unit item and returns Nothing for any other index.
    ''' </summary>
    Public Function GetExtItemMenu(p_no As Integer) As Object

        If p_no = 0 Then
            Return Ext1ToolStripMenuItem
        ElseIf p_no = 1 Then
            Return Ext2ToolStripMenuItem
        ElseIf p_no = 2 Then
            Return Ext3ToolStripMenuItem
        ElseIf p_no = 3 Then
            Return Ext4ToolStripMenuItem
        ElseIf p_no = 4 Then
            Return Ext5ToolStripMenuItem
        End If

        Return Nothing

    End Function
    Public Function SetExtItemMenu(p_no As Integer, p_name As String, p_visible As Boolean) As Object

        ' The cast to ToolStripMenuItem works because GetExtItemMenu returns only these items or
        ' Nothing.
        Dim tmp As ToolStripMenuItem = GetExtItemMenu(p_no)

        If IsNothing(tmp) = False Then
            ' A slot can be filled only once: Tag is Nothing until the first fill and then holds
            ' p_name. The result is 0 when the slot is filled, and -1 when it is already taken or
            ' the index is out of range.
            If IsNothing(tmp.Tag) Then
                tmp.Text = p_name
                tmp.Tag = p_name
                tmp.Visible = p_visible
                Return 0
            End If
        End If
        Return -1

    End Function

End Class
