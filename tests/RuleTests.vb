Imports System.IO
Imports System.Threading

''' <summary>
''' The rules the jobs rest on: the frame checks, the panel's drop, limit, battery and RF rules,
''' the compare reply, the saved files, the output frame bytes, the dump and Shift_JIS text, the
''' INI list helpers and the sampling interval, each on the running program's own objects.
''' </summary>
Public Class RuleTests
    Private ReadOnly f As Form1 = TestProgram.Main

    <Fact>
    Public Sub FramesAreCheckedBeforeTheyReachTheirPanel()
        Ui.Run(
            Sub()
                Dim panel = f.objDispPanel(1)
                ' A channel-2 frame with the reading 1234; changing those digits to 1235 leaves
                ' its checksum stale.
                Dim strFrame = DeviceStandIn.Frame(2, 1234)
                Dim strBadSum = strFrame.Replace("1234", "1235")
                ' g_cnt_timer is set to 1 for this test and put back in Finally.
                Dim lngTimer = g_cnt_timer
                f.txtMonitor.Clear()
                ' Cleared so the assertions can show which frames reached the panel.
                panel.m_RecvData = Nothing
                Try
                    g_cnt_timer = 1
                    ' Three rejected frames, each returning -1: a first character other than ':',
                    ' a frame cut to 59 characters, and a bad checksum.
                    Assert.Equal(-1, f.RecvAnalize_KDM_ZB("X" & strFrame.Substring(1)))
                    Assert.Equal(-1, f.RecvAnalize_KDM_ZB(strFrame.Substring(0, 59)))
                    Assert.Equal(-1, f.RecvAnalize_KDM_ZB(strBadSum))
                    ' Each rejection writes its own reason to the monitor, the bad sum with its
                    ' value in hex.
                    Assert.Contains("■先頭が:でない->X" & strFrame.Substring(1), f.txtMonitor.Text)
                    Assert.Contains("■データ長不足->" & strFrame.Substring(0, 59), f.txtMonitor.Text)
                    Assert.Contains("■SUM不一致(0x", f.txtMonitor.Text)
                    ' The bad sum marks the next sample of a channel without data as another error, once.
                    f.objDispPanel(2).DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                    Assert.Equal(g_Err_Other, f.objDispPanel(2).m_DataInfo(1))
                    ' The second display of the same panel falls back to the drop code, so one
                    ' sample uses up the other-error mark.
                    f.objDispPanel(2).DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                    Assert.Equal(g_Err_DataDrop, f.objDispPanel(2).m_DataInfo(1))

                    ' An unknown channel ID is ignored without a message.
                    Dim strMonitor = f.txtMonitor.Text
                    ' Channel ID 9 has no panel: the frame is refused, the monitor text stays the
                    ' same and channel 2's panel receives nothing.
                    Assert.Equal(-1, f.RecvAnalize_KDM_ZB(DeviceStandIn.Frame(9, 1234)))
                    Assert.Equal(strMonitor, f.txtMonitor.Text)
                    Assert.Null(panel.m_RecvData)
                    ' Only the intact frame returns 0, and the panel keeps it whole for its next
                    ' display.
                    Assert.Equal(0, f.RecvAnalize_KDM_ZB(strFrame))
                    Assert.Equal(strFrame, panel.m_RecvData)
                Finally
                    g_cnt_timer = lngTimer
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DropIsShownAfterTheDropCountAndHeldWhenSet()
        Ui.Run(
            Sub()
                Dim panel = f.objDispPanel(0)
                Dim intDropCnt = g_intDropCnt
                Dim lngTimer = g_cnt_timer
                PanelTests.PlainScaling()
                Try
                    ' A drop count of 3, with one reading followed by displays that find no new
                    ' data.
                    g_intDropCnt = 3
                    g_cnt_timer = 1
                    ' One pass without holding the last value and one with it.
                    For Each intHold In {0, 1}
                        g_chk_HoldDropVal = intHold
                        ' Resetting the panel first keeps the first pass's drop from carrying into
                        ' the second.
                        panel.SetFormDefaultText(Form1.DispPanel.C_ALL_BITS)
                        panel.SetPanelDatas("12", "", "80", "0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                        ' The first display takes the reading; the next two find no new data.
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                        Assert.Equal("12", panel.lblVal.Text)
                        Assert.NotEqual(g_col_DropBkCol.ToArgb, panel.lblVal.BackColor.ToArgb)
                        ' After three displays the code already reports a drop, while the value
                        ' and its colour are not yet changed.
                        Assert.Equal(g_Err_DataDrop, panel.m_DataInfo(1))
                        ' The fourth display shows the drop: ---- when not holding, the last value
                        ' 12 when holding, with the drop colour in both cases.
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                        Assert.Equal(If(intHold = 0, "----", "12"), panel.lblVal.Text)
                        Assert.Equal(g_col_DropBkCol.ToArgb, panel.lblVal.BackColor.ToArgb)
                    Next
                Finally
                    g_chk_HoldDropVal = 0
                    g_intDropCnt = intDropCnt
                    g_cnt_timer = lngTimer
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub LimitsBatteryAndRfSetTheirColourAndTheHighestErrorCode()
        Ui.Run(
            Sub()
                Dim panel = f.objDispPanel(0)
                ' Arrays are cloned so Finally can put back the originals this test overwrites.
                Dim upper = g_sglUpperLimit.Clone(), lower = g_sglLowerLimit.Clone(), batt = g_sglBattLevelLimit.Clone()
                Dim chkUpper = g_chkUpperLimit.Clone(), chkLower = g_chkLowerLimit.Clone()
                Dim lngTimer = g_cnt_timer
                ' A value inside its limits is expected to take the same background as pnlChan01.
                Dim neutral = f.pnlChan01.BackColor.ToArgb
                PanelTests.PlainScaling()
                Try
                    ' Channel 1 gets an upper limit of 50 and a lower limit of 10, both checked,
                    ' with 2.5 and 50 as the battery and RF limits; 2.0 and 10 fall under those,
                    ' 3.0 and 80 do not.
                    g_sglUpperLimit(1) = 50 : g_sglLowerLimit(1) = 10 : g_chkUpperLimit(1) = 1 : g_chkLowerLimit(1) = 1
                    g_sglBattLevelLimit(1) = 2.5F : g_sglRFlevelLimit = 50
                    f.l_flgRunning = 1
                    g_cnt_timer = 1
                    panel.SetFormDefaultText(Form1.DispPanel.C_ALL_BITS)
                    ' Value, RF, battery; the value's colour, the battery and RF panels' colours and the code.
                    For Each c In {("60", "80", "3.0", g_col_UpperLimitBkCol.ToArgb, False, False, g_Err_UpperLimit),
                                   ("5", "80", "3.0", g_col_LowerLimitBkCol.ToArgb, False, False, g_Err_LowLimit),
                                   ("30", "80", "3.0", neutral, False, False, 0),
                                   ("30", "80", "2.0", neutral, True, False, g_Err_BatteryLow),
                                   ("30", "10", "0", neutral, False, True, g_Err_RFLevelLow),
                                   ("60", "10", "2.0", g_col_UpperLimitBkCol.ToArgb, True, True, Math.Max(g_Err_UpperLimit, Math.Max(g_Err_BatteryLow, g_Err_RFLevelLow)))}
                        ' Each row is received and displayed once; with limits 50 and 10, 60 is
                        ' over, 5 is under and 30 lies between them.
                        panel.SetPanelDatas(c.Item1, "", c.Item2, c.Item3, "", Form1.CALL_TYPE.C_CALL_RECV, "")
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                        Assert.Equal(c.Item4, panel.lblVal.BackColor.ToArgb)
                        Assert.Equal(c.Item5, panel.pnlBatt.BackColor = g_col_BattBkCol)
                        Assert.Equal(c.Item6, panel.pnlRf.BackColor = g_col_RFBkCol)
                        Assert.Equal(c.Item7, panel.m_DataInfo(1))
                    Next
                    ' Both limit breaches stay marked on the min and max panels; a battery of 0 is no reading.
                    Assert.Equal(g_col_UpperLimitBkCol, panel.pnlMax.BackColor)
                    Assert.Equal(g_col_LowerLimitBkCol, panel.pnlMin.BackColor)
                    ' The last row's 2.0 battery reading is still shown, as 2.0V.
                    Assert.Equal("2.0V", panel.lblBattery.Text)
                    ' Value 60 with the upper check turned off gives no colour and code 0, since
                    ' 60 is above the lower limit of 10.
                    panel.SetPanelDatas("60", "", "80", "0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                    g_chkUpperLimit(1) = 0
                    panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                    Assert.Equal(neutral, panel.lblVal.BackColor.ToArgb)
                    Assert.Equal(0, panel.m_DataInfo(1))
                    Assert.Equal("----", panel.lblBattery.Text)
                Finally
                    g_sglUpperLimit = upper : g_sglLowerLimit = lower : g_sglBattLevelLimit = batt
                    g_chkUpperLimit = chkUpper : g_chkLowerLimit = chkLower
                    f.l_flgRunning = 0
                    g_cnt_timer = lngTimer
                    ' Resetting the panel after restoring the limits clears the colours and
                    ' min/max this test left on it.
                    panel.SetFormDefaultText(Form1.DispPanel.C_ALL_BITS)
                End Try
            End Sub)
    End Sub

    ''' <summary>Runs p_step on the UI thread with SerialPort2 open on COM4, as compare mode has it.</summary>
    Private Sub WithOutputPort(p_step As Action)
        ' Opens the port on code page 932 (Shift_JIS) at 115200 baud; a return of 0 means it
        ' opened.
        Ui.Run(Sub() Assert.Equal(0, modSerial2Open(f.SerialPort2, "COM4", 115200, Text.Encoding.GetEncoding(932))))
        ' Output left by earlier tests is dropped, so reads see only this step's frames.
        TestProgram.Dev4.Clear()
        Try
            Ui.Run(p_step)
        Finally
            ' Closed in Finally so a failed step leaves the port free for the next test.
            Ui.Run(Sub() modSerial2Close(f.SerialPort2))
        End Try
    End Sub

    <Fact>
    Public Sub CompareRepliesSayHiLoOrGoWithHysteresisAndSumToZero()
        Dim upper = g_sglUpperLimit.Clone(), lower = g_sglLowerLimit.Clone(), hys = g_sglHysteresis.Clone()
        Dim chkUpper = g_chkUpperLimit.Clone(), chkOut = g_chkValidRsOut.Clone()
        Dim replies As New List(Of String)
        ' Channel-1 readings that cross the upper limit of 5000 and the lower limit of 1000 and
        ' come back inside, each by more and by less than the hysteresis of 500.
        Dim frames = {5500, 4800, 4400, 800, 1200, 1600}.Select(Function(r) DeviceStandIn.Frame(1, r)).ToArray()
        Try
            WithOutputPort(
                Sub()
                    g_chk_CompareEach = 1 : g_selMonoStickSendTiming = 1
                    g_chkValidRsOut(1) = 1 : g_chkUpperLimit(1) = 1
                    g_sglUpperLimit(1) = 5000 : g_sglLowerLimit(1) = 1000 : g_sglHysteresis(1) = 500
                    ' The panel's last compare result is reset so the first frame is judged
                    ' without an earlier HI or LO.
                    f.objDispPanel(0).m_old_CompOut = Form1.COMP_OUT.C_OUT_NON
                    PanelTests.PlainScaling()
                    ' Each reply judges the reading of the frame it answers.
                    For Each strFrame In frames
                        ' Six frames give six reply lines, read back after the port is closed.
                        f.RecvAnalize_KDM_ZB(strFrame)
                    Next
                End Sub)
            For n = 1 To 6
                replies.Add(TestProgram.Dev4.ReadLine())
            Next
        Finally
            g_chk_CompareEach = 0 : g_selMonoStickSendTiming = 0
            g_sglUpperLimit = upper : g_sglLowerLimit = lower : g_sglHysteresis = hys
            g_chkUpperLimit = chkUpper : g_chkValidRsOut = chkOut
        End Try
        ' Header with the command plus 80h, pair 14, the frame's option-0 and option-1 records
        ' echoed, option 2 as the HI, LO and GO flags, the end mark, then the checksum.
        Dim intFlags = 49
        Dim hi = "313030", lo = "303130", go = "303031"
        ' With hysteresis 500: 5500 is HI; 4800 stays HI, not below 5000 - 500 = 4500; 4400 is GO;
        ' 800 is LO; 1200 stays LO, not above 1000 + 500 = 1500; 1600 is GO.
        Assert.Equal({hi, hi, go, lo, lo, go}, replies.Select(Function(r) r.Substring(intFlags, 6)))
        For n = 0 To replies.Count - 1
            Dim strReply = replies(n)
            ' The header :01A0810004000CFF01 is 19 characters; with the 30 characters copied from
            ' the frame at offset 31 it fills the first 49, where the flags begin.
            Assert.Equal(":01A0810004000CFF01" & frames(n).Substring(31, 30), strReply.Substring(0, intFlags))
            ' After the 6 flag characters come the end mark 5C and 2 checksum characters, so a
            ' reply is 49 + 10 characters long.
            Assert.Equal("5C", strReply.Substring(intFlags + 6, 2))
            Assert.Equal(intFlags + 10, strReply.Length)
            Dim intSum = 0
            ' Every hex pair after the ':' is summed, checksum included; the checksum makes the
            ' total a multiple of 256.
            For i = 1 To strReply.Length - 2 Step 2
                intSum += Convert.ToInt32(strReply.Substring(i, 2), 16)
            Next
            Assert.Equal(0, intSum Mod 256)
        Next
    End Sub

    <Fact>
    Public Sub OutputFrameSendsEachByteAsHexThenItsChecksum()
        WithOutputPort(
            Sub()
                ' A frame that fills the buffer leaves no room for its checksum.
                Serial_send_byte_with_BCC(-1)
                For n = 1 To 64
                    Serial_send_byte_with_BCC(n)
                Next
                Serial_send_byte_with_BCC(-2)
                ' -1 starts the frame again: the flush below sends 14 characters, so nothing of
                ' the full frame is left.
                Serial_send_byte_with_BCC(-1)
                ' The ':' goes through Serial_send_byte and stays out of the checksum.
                Serial_send_byte(":")
                ' An Integer keeps its low byte, a Byte and a String's first character go as they are.
                For Each objByte As Object In {1, &HFF, &H1234, CByte(5), "A"}
                    Serial_send_byte_with_BCC(objByte)
                Next
                ' -2 appends the checksum: 0x01 + 0xFF + 0x34 + 0x05 + 0x41 = 378, 378 mod 256 =
                ' 122, and 256 - 122 = 134 = 0x86.
                Serial_send_byte_with_BCC(-2)
                Serial_send_byte(13)
                ' 14 characters: the ':', five bytes and the checksum as two hex digits each, and
                ' the carriage return.
                Assert.Equal(14, Serial_send_flush(f.SerialPort2))
            End Sub)
        Assert.Equal(":01FF34054186", TestProgram.Dev4.ReadLine())
        ' A port that was never opened sends nothing and reports 0.
        Assert.Equal(0, Serial_send_flush(New IO.Ports.SerialPort))
    End Sub

    <Fact>
    Public Sub SavingWrapsAtTheRecordLimitIntoFilesAndFolders()
        Dim strSave = TestProgram.WorkDir & "\wrap"
        Dim old As (String, Long, UInteger, Integer, UInteger) = Nothing
        Dim oldTimeSave = g_chkTimeSave, oldBatt = g_sglBattLevelLimit.Clone()
        Ui.Run(
            Sub()
                old = (g_strSaveDirPath, g_samp_m_sec, g_RecordMax, g_FolderInFiles2man, g_CompactHeader)
                g_strSaveDirPath = strSave
                ' Two records a file and two files a folder, so five records spread over three
                ' files in two folders.
                g_RecordMax = 2 : g_FolderInFiles2man = 2 : g_CompactHeader = 1
                ' Rows without their time, and a battery limit of its own for each channel.
                g_chkTimeSave = 0
                g_sglBattLevelLimit(1) = 2.1F : g_sglBattLevelLimit(2) = 2.2F : g_sglBattLevelLimit(3) = 2.3F : g_sglBattLevelLimit(4) = 2.4F
                ' No sampling timer: each MyClock call below is one tick.
                g_samp_m_sec = 1
                PanelTests.PlainScaling()
                ' Saving is on so the run writes the CSV and header files checked below.
                f.chkFileSave.Checked = True
                f.cmdOpen.PerformClick()
            End Sub)
        ' On the first start the sampling timer ticks once at once; that tick is let through first.
        Thread.Sleep(300)
        Ui.Run(
            Sub()
                Try
                    ' Each MyClock call is one record, until five have been written.
                    While g_cnt_total_record < 5
                        ' Channel 1 has data before every second tick; the others never have.
                        If g_cnt_total_record Mod 2 = 1 Then f.objDispPanel(0).SetPanelDatas("7", "", "80", "3.0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                        f.MyClock(Nothing)
                    End While
                Finally
                    f.cmdClose.PerformClick()
                    g_strSaveDirPath = old.Item1 : g_samp_m_sec = old.Item2 : g_RecordMax = old.Item3
                    g_FolderInFiles2man = old.Item4 : g_CompactHeader = old.Item5
                    g_chkTimeSave = oldTimeSave : g_sglBattLevelLimit = oldBatt
                End Try
            End Sub)
        ' Two files a folder; the third file, after the second wrap, starts a new folder.
        Dim folders = Directory.GetDirectories(TestProgram.WorkDir, "wrap-*").OrderBy(Function(d) d.Substring(d.LastIndexOf("-"c))).ToArray()
        ' Folders are ordered by the text after their last '-', the folder counter.
        Assert.Equal(2, folders.Length)
        ' Names are cut to the part after the last '-' and sorted ordinally, so 1.CSV comes before
        ' 1.h, upper case sorting first.
        Dim files = folders.Select(Function(d) Directory.GetFiles(d).Select(Function(p) p.Substring(p.LastIndexOf("-"c) + 1)).OrderBy(Function(p) p, StringComparer.Ordinal)).ToArray()
        Assert.Equal({"1.CSV", "1.h", "2.CSV"}, files(0))
        Assert.Equal({"3.CSV"}, files(1))
        Dim enc = Text.Encoding.GetEncoding(932)
        ' Reads the one file in a folder whose name ends with p_end, decoding it as code page 932.
        Dim read = Function(p_folder As String, p_end As String) File.ReadAllLines(Directory.GetFiles(p_folder, "*" & p_end).Single(), enc)
        ' Compact header: the first file alone has the header rows, and their warning block goes to the .h file.
        Dim first = read(folders(0), "-1.CSV")
        Assert.StartsWith("計測開始時間,", first(0))
        Assert.DoesNotContain(first, Function(l) l.StartsWith("電池警告"))
        ' Each channel's battery limit stands under its channel, as the limit rows have theirs.
        Assert.Contains("電池警告,, 2.1, 2.2, 2.3, 2.4", read(folders(0), "-1.h"))
        ' The second file starts at the 装置番号 row, without the start-time row.
        Dim second = read(folders(0), "-2.CSV")
        Assert.StartsWith("装置番号,", second(0))
        ' A row per record up to the limit, its time cell empty; a dropped sample is left empty.
        For Each rows In {first, second}
            ' Data rows are the lines after the 単位 row, split into cells.
            Dim data = rows.SkipWhile(Function(l) Not l.StartsWith("単位,")).Skip(1).Select(Function(l) l.Split(","c)).ToArray()
            ' Record numbers restart at 1 in each file; cell 1 holds the empty time, cell 2
            ' channel 1 and cell 3 channel 2.
            Assert.Equal({"1", "2"}, data.Select(Function(r) r(0)))
            Assert.Equal({"", ""}, data.Select(Function(r) r(1)))
            Assert.Equal({"7", ""}, data.Select(Function(r) r(2)))
            Assert.Equal({"", ""}, data.Select(Function(r) r(3)))
        Next
    End Sub

    <Fact>
    Public Sub DumpAndShiftJisTextJoinTwoByteCharactersAcrossBuffers()
        Dim ascii = Text.Encoding.ASCII.GetBytes("0123456789ABCDEF" & vbLf)
        ' Sixteen bytes a line: their hex, two spaces, then the text in quotes; a control byte
        ' such as 0A shows as '.'.
        Assert.Equal(String.Join(" ", ascii.Take(16).Select(Function(b) b.ToString("X2"))) & "  ""0123456789ABCDEF""" & vbCrLf &
                     "0A  " & Space(45) & """.""" & vbCrLf, dump_str(ascii, 17))
        ' The hex column is padded to 47 characters, 16 × 3 - 1: 2 + 45 for one byte, 8 + 39 for
        ' three.
        Assert.Equal("82 A0 41  " & Space(39) & """あA""" & vbCrLf, dump_str({&H82, &HA0, &H41}, 3))
        ' A lead byte that ends one buffer is joined with the first byte of the next.
        Assert.Equal("41 82  " & Space(42) & """A""" & vbCrLf, dump_str({&H41, &H82}, 2))
        ' The next buffer's first byte A0 completes the held 82 into one character, while the hex
        ' column shows only this buffer's bytes.
        Assert.Equal("A0 42  " & Space(42) & """あB""" & vbCrLf, dump_str({&HA0, &H42}, 2))

        ' A held lead byte waits for its trail byte; a zero byte drops it.
        Dim strText As String = Nothing
        ' Trace: 41 gives A, 82 is held, A0 joins it, 42 gives B, 82 is held again, 0 drops it
        ' unprinted, 43 gives C.
        For Each intByte In {&H41, &H82, &HA0, &H42, &H82, 0, &H43}
            ShiftJisByte_ToStr(strText, CByte(intByte))
        Next
        Assert.Equal("AあBC", strText)
    End Sub

    <Fact>
    Public Sub IniListsFillEverySlotAndEmptyOrAutoUnitsAreAutomatic()
        Dim sgl(3) As Single
        ' Returns 4 here, the slot count rather than the two values given; slots past the list
        ' take the first value.
        Assert.Equal(4, StringToSingleArray("5,6", sgl))
        Assert.Equal({5.0F, 6.0F, 5.0F, 5.0F}, sgl)
        Dim int(2) As Integer
        ' 2.5 and 3.5 round to the even integers 2 and 4, and x gives 0.
        StringToIntegerArray("2.5,3.5,x", int)
        Assert.Equal({2, 4, 0}, int)
        Dim str(2) As String
        ' A leading space is kept, an empty item stays empty, and the third slot takes the first
        ' value.
        StringToStringArray(" kPa,", str)
        Assert.Equal({" kPa", "", " kPa"}, str)
        Ui.Run(
            Sub()
                Dim tani = g_strMenuTani, auto = g_AutoTaniChecked
                Try
                    g_strMenuTani = {"自動", "", "kPa"}
                    g_AutoTaniChecked = New Boolean(2) {}
                    ' Both 自動 and an empty unit mark the channel automatic; kPa does not.
                    SetAutoTaniCheck()
                    Assert.Equal({True, True, False}, g_AutoTaniChecked)
                Finally
                    g_strMenuTani = tani : g_AutoTaniChecked = auto
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SamplingTextGivesItsIntervalInMilliseconds()
        Ui.Run(
            Sub()
                Try
                    ' The three items give 500, 120000 and 3600000 ms.
                    For Each item In {(f.SecToolStripMenuItem1, 500L), (f.MinToolStripMenuItem1, 120000L), (f.HToolStripMenuItem, 3600000L)}
                        item.Item1.PerformClick()
                        Assert.Equal(item.Item2, g_samp_m_sec)
                    Next
                    f.手動サンプリングToolStripMenuItem.PerformClick()
                    ' Manual mode sets the 100 ms interval behind its 0.1 sec label.
                    Assert.Equal(100L, g_samp_m_sec)
                Finally
                    ' Manual mode is left before the interval item is restored, since manual mode
                    ' disables the interval items.
                    f.自動サンプリングToolStripMenuItem.PerformClick()
                    f.SecToolStripMenuItem2.PerformClick()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ScaleConversionRefusesTextAndAnEmptyInputRange()
        Dim strKeisu As Object = Nothing
        Ui.OnDialog(Of frmTaniKeisuMinMax)(
            Sub(grid)
                ' The coefficient shown before the conversion is kept to show that a cancelled
                ' conversion leaves it unchanged.
                strKeisu = grid.DataGridView1.Rows(0).Cells(3).Value
                Ui.OnDialog(Of frmAutoCalc)(
                    Sub(calc)
                        calc.txtMinBefore.Text = "x"
                        calc.cmdOk.PerformClick()
                        ' Text in the input minimum is refused with a message and the dialog stays
                        ' open.
                        Assert.True(calc.Visible)
                        ' An input range of 20 to 20 is empty and is refused the same way.
                        calc.txtMinBefore.Text = "20" : calc.txtMaxBefore.Text = "20"
                        calc.cmdOk.PerformClick()
                        Assert.True(calc.Visible)
                        ' Cancel leaves the grid's coefficient as it was.
                        calc.cmdCancel.PerformClick()
                    End Sub)
                ' Cleared before the click so only the two refusals are recorded, in order.
                Ui.Messages.Clear()
                PanelTests.ClickScaleCell(grid)
                Assert.Equal(strKeisu, grid.DataGridView1.Rows(0).Cells(3).Value)
                ' Closed directly rather than through OK.
                grid.Close()
            End Sub)
        Ui.Run(Sub() f.単位係数上下限値設定ToolStripMenuItem.PerformClick())
        Assert.Equal({"数値を入力してください。", "変換前の最小値と最大値が同じです。"}, Ui.Messages)
    End Sub
End Class
