Imports System.IO
Imports System.Threading

''' <summary>
''' Measuring, saving, the serial monitor, sending and monitor mode, through the
''' virtual port pair COM3/DEV3 with frames as the device stand-in builds them.
''' </summary>
Public Class MeasureTests
    Private ReadOnly f As Form1 = TestProgram.Main

    ''' <summary>
    ''' Starts measuring at 0.1 sec, saving as p_save says, with channel 2 showing one decimal and
    ''' every min/max cleared.
    ''' </summary>
    Private Sub StartMeasuring(p_save As Boolean)
        Ui.Run(
            Sub()
                PanelTests.PlainScaling()
                g_intDispPoint(2) = 1
                f.chkFileSave.Checked = p_save
                f.ToolStripMenuItem7.PerformClick()
                f.cmdOpen.PerformClick()
                f.cmdMinMaxClear.PerformClick()
            End Sub)
        TestProgram.Dev3.Clear()
    End Sub

    ''' <summary>Sends six frames of channel 2, 0.1 sec apart.</summary>
    Private Sub SendChannel2Frames()
        For n = 1 To 6
            TestProgram.Dev3.Send(DeviceStandIn.Frame(2, 1200 + n))
            Thread.Sleep(100)
        Next
    End Sub

    ''' <summary>
    ''' Runs p_checks while channel p_ch goes on sending p_reading every 0.1 sec, as a
    ''' transmitter does: its panel keeps the reading instead of the drop that follows the missed
    ''' ticks.
    ''' </summary>
    Friend Shared Sub WhileReporting(p_ch As Integer, p_reading As Integer, p_checks As Action)
        Using done As New ManualResetEvent(False)
            Dim transmitter As New Thread(
                Sub()
                    Do
                        TestProgram.Dev3.Send(DeviceStandIn.Frame(p_ch, p_reading))
                    Loop Until done.WaitOne(100)
                End Sub)
            transmitter.Start()
            Try
                p_checks()
            Finally
                done.Set()
                transmitter.Join()
            End Try
        End Using
    End Sub

    ''' <summary>Presses 測定停止 and waits until a tick that was still saving has added its row.</summary>
    Private Sub StopMeasuring()
        Ui.Run(Sub() f.cmdClose.PerformClick())
        Assert.True(Ui.WaitFor(Function() Not TestProgram.TickRunning()))
    End Sub

    <Fact>
    Public Sub MeasureShowsFramesOnTheirPanelAndCountsRecords()
        Ui.Run(
            Sub()
                f.txtFileName.Text = "measure"
                f.txtMonitor.Clear()
            End Sub)
        ' A control changed off its own thread throws, as on Windows under a debugger: the
        ' sampling tick runs on a pool thread and must leave the panels to the UI thread.
        Control.CheckForIllegalCrossThreadCalls = True
        StartMeasuring(False)
        Try
            SendChannel2Frames()
            TestProgram.Dev3.Send("BAD FRAME" & vbCrLf)
            Assert.True(Ui.WaitFor(Function() Val(f.txtDataCount.Text) >= 3))
            Assert.True(Ui.WaitFor(Function() f.txtMonitor.Text.Contains("■先頭が:でない->BAD FRAME")))
            ' Channel 2, still sending its last reading, shows it with one decimal, and the lowest
            ' and highest.
            WhileReporting(2, 1206,
                Sub()
                    Assert.True(Ui.WaitFor(Function() f.objDispPanel(1).lblVal.Text = "1206.0"))
                    Ui.Run(
                        Sub()
                            Assert.Equal("1201.0", f.objDispPanel(1).lblMin.Text)
                            Assert.Equal("1206.0", f.objDispPanel(1).lblMax.Text)
                            Assert.Equal("measure", f.txtFileName.Text)
                            ' Channel 1 got nothing: its panel shows the drop.
                            Assert.Equal("----", f.objDispPanel(0).lblVal.Text)
                            Assert.Equal(g_col_DropBkCol.ToArgb, f.objDispPanel(0).lblVal.BackColor.ToArgb)
                            Assert.True(f.SerialPort1.IsOpen)
                            ' Every tick took its record: no count is logged twice.
                            Dim counts = Text.RegularExpressions.Regex.Matches(f.txtMonitor.Text, "カウント(\d+) ").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToArray()
                            Assert.Equal(counts.Distinct(), counts)
                        End Sub)
                End Sub)
        Finally
            StopMeasuring()
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Ui.Run(
            Sub()
                Assert.False(f.SerialPort1.IsOpen)
                Assert.True(f.cmdOpen.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingWritesAFolderAndCsvPerRunWithARowPerTick()
        Dim strSave = TestProgram.WorkDir & "\run"
        Ui.Run(
            Sub()
                g_strSaveDirPath = strSave
                g_chk_TempDisp = 1
            End Sub)
        StartMeasuring(True)
        Try
            SendChannel2Frames()
            Assert.True(Ui.WaitFor(Function() Val(f.txtDataCount.Text) >= 4))
        Finally
            StopMeasuring()
            Ui.Run(Sub() g_chk_TempDisp = 0)
        End Try
        Dim strStart = Ui.Run(Function() CDate(f.lblStartTime.Tag).ToString("yyyyMMdd-HHmmss"))
        Dim strCsv = Path.Combine(TestProgram.WorkDir, $"run-{strStart}-1", $"run-{strStart}-1.CSV")
        Dim lines = File.ReadAllLines(strCsv, Text.Encoding.GetEncoding(932))
        Assert.StartsWith("計測開始時間,", lines(0))
        Assert.Contains("ch数,4", lines)
        Assert.Contains("サンプリング,0.1 sec", lines)
        Assert.Contains("装置番号,," & String.Join(",", Enumerable.Repeat("ch1,ch2,ch3,ch4", 5)), lines)
        Dim rows = lines.SkipWhile(Function(l) Not l.StartsWith("単位,")).Skip(1).Select(Function(l) l.Split(","c)).ToArray()
        Assert.True(rows.Length >= 4)
        For n = 0 To rows.Length - 1
            Assert.Equal(CStr(n + 1), rows(n)(0))
            ' Channel 1 never sent: its sample is dropped and left empty.
            Assert.Equal("", rows(n)(2))
            ' Channel 2's value cells hold the readings its frames carried; no temperature came, saved as -999.
            If rows(n)(3) <> "" Then
                Assert.InRange(CInt(rows(n)(3)), 1201, 1206)
                Assert.Equal("-999", rows(n)(19))
            End If
        Next
        Assert.True(rows.Select(Function(r) r(3)).Where(Function(c) c <> "").Distinct().Count() >= 2)
    End Sub

    <Fact>
    Public Sub SerialMonitorShowsLinesStampedOrDumpedAndSavesTheLog()
        Dim strLog = Path.Combine(TestProgram.WorkDir, "LOG", Now.ToString("yyyyMMdd") & ".LOG")
        StartMeasuring(False)
        Try
            Ui.Run(
                Sub()
                    f.Button5.PerformClick()
                    f.chkTimeDisp.Checked = True
                    f.chkDump.Checked = False
                End Sub)
            TestProgram.Dev3.Send(DeviceStandIn.Frame(3, 4321))
            Assert.True(Ui.WaitFor(Function() Text.RegularExpressions.Regex.IsMatch(f.txtMonitor.Text, "\[\d\d:\d\d:\d\d\.\d{3}\] :0300003000004321")))
            Ui.Run(Sub() f.chkDump.Checked = True)
            TestProgram.Dev3.Send(DeviceStandIn.Frame(3, 4321))
            Assert.True(Ui.WaitFor(Function() f.txtMonitor.Text.Contains("3A 30 33 30 30 30 30 33 30 30 30 30 30 34 33 32  "":030000300000432""")))
            Ui.Run(Sub() f.LogSave.PerformClick())
            Assert.Contains("3A 30 33 30 30 30 30 33", File.ReadAllText(strLog, Text.Encoding.GetEncoding(932)))
            ' Checked in the same step: the next tick's line waits for the UI thread.
            Ui.Run(
                Sub()
                    f.Button5.PerformClick()
                    Assert.Equal("", f.txtMonitor.Text)
                End Sub)

            ' With the monitor off, each ■ message goes to the log file instead.
            Ui.Run(Sub() f.chkDebug.Checked = False)
            TestProgram.Dev3.Send("NOT A FRAME" & vbCrLf)
            Assert.True(Ui.WaitFor(Function() File.ReadAllText(strLog, Text.Encoding.GetEncoding(932)).Contains("■先頭が:でない->NOT A FRAME")))
            Assert.Equal("", Ui.Run(Function() f.txtMonitor.Text))
        Finally
            Ui.Run(
                Sub()
                    f.chkDebug.Checked = True
                    f.chkDump.Checked = False
                End Sub)
            StopMeasuring()
        End Try
    End Sub

    <Fact>
    Public Sub SendWritesTheTextInShiftJisWithCr()
        StartMeasuring(False)
        Try
            Ui.Run(
                Sub()
                    f.txtSend.Text = "送信テスト 12"
                    f.btnSend.PerformClick()
                End Sub)
            Dim line = TestProgram.Dev3.ReadBytes()
            Assert.Equal(Text.Encoding.GetEncoding(932).GetBytes("送信テスト 12" & vbCr), line)
        Finally
            StopMeasuring()
        End Try
    End Sub

    <Fact>
    Public Sub MonitorModeOpensThePortAndUpdatesPanelsOnEachFrame()
        ' 設定's モニタ機能 shows the モニタ button and is kept in the INI.
        MenuTests.Settings(Sub(dlg) dlg.chkMonitor.Checked = True)
        Assert.Equal("1", MenuTests.IniValue("Monitor"))
        Ui.Run(
            Sub()
                Assert.True(f.cmdMonitor.Visible)
                PanelTests.PlainScaling(2)
                g_chk_TempDisp = 1
                f.cmdMonitor.PerformClick()
                Assert.True(f.SerialPort1.IsOpen)
                Assert.False(f.cmdOpen.Enabled)
            End Sub)
        Try
            ' No sampling tick runs: each frame itself updates the panel, with the default scaling
            ' its reading as it came, and no temperature.
            For Each intReading In {1234, 2345}
                TestProgram.Dev3.Send(DeviceStandIn.Frame(2, intReading))
                Assert.True(Ui.WaitFor(Function() f.objDispPanel(1).lblVal.Text = CStr(intReading)))
            Next
            Assert.Equal("-", Ui.Run(Function() f.objDispPanel(1).lblRFlevel.Text))
        Finally
            Ui.Run(
                Sub()
                    g_chk_TempDisp = 0
                    f.cmdMonitor.PerformClick()
                End Sub)
        End Try
        Ui.Run(
            Sub()
                Assert.False(f.SerialPort1.IsOpen)
                Assert.Equal(0, f.l_flgMonitor)
            End Sub)
    End Sub
End Class
