Imports System.IO

''' <summary>Compare output on COM4/DEV4 and reading the device through the stand-in.</summary>
Public Class PortTests
    Private ReadOnly f As Form1 = TestProgram.Main

    Private Sub SetCompareMode(p_on As Boolean)
        ' Compare mode is switched through the 設定 dialog's checkbox, using the settings helper
        ' that presses OK.
        MenuTests.Settings(Sub(dlg) dlg.chkEachCompare.Checked = p_on)
    End Sub

    <Fact>
    Public Sub CompareModeAnswersEachChannelOnTheOutputPort()
        SetCompareMode(True)
        Ui.OnDialog(Of frmUpLowInput)(
            Sub(dlg)
                ' Item 1 of the list is channel 2, which the assertions below read at index 2 of
                ' the limit arrays.
                dlg.ListView1.Items(1).Selected = True
                dlg.txtUpperLimit.Text = "50"
                ' A box left empty counts as 0.
                dlg.txtLowerLimit.Text = ""
                dlg.txtHystelisis.Text = "5"
                dlg.chkLimit.Checked = True
                dlg.chkRsOutput.Checked = True
                dlg.optSendTiming1.Checked = True
                dlg.cmdOk.PerformClick()
            End Sub)
        Try
            Ui.Run(
                Sub()
                    ' Compare mode makes ToolStripMenuItem5 visible.
                    Assert.True(f.ToolStripMenuItem5.Visible)
                    f.COM2_OutToolStripMenuItem.PerformClick()
                    Assert.Equal("COM4", g_strComPortOutName)
                    ' The limit dialog's handler registered above runs during this click; its
                    ' values land in the channel-2 slots.
                    f.上限下限設定ToolStripMenuItem.PerformClick()
                    Assert.Equal(1, g_chkValidRsOut(2))
                    Assert.Equal(50.0F, g_sglUpperLimit(2))
                    Assert.Equal(0.0F, g_sglLowerLimit(2))
                    Assert.Equal(5.0F, g_sglHysteresis(2))
                    Assert.Equal(1, g_selMonoStickSendTiming)
                    PanelTests.PlainScaling()
                    g_intDispPoint(2) = 1
                    f.chkFileSave.Checked = False
                    f.ToolStripMenuItem7.PerformClick()
                    f.cmdOpen.PerformClick()
                    ' Starting measurement in compare mode also opens the output port.
                    Assert.True(f.SerialPort2.IsOpen)
                End Sub)
            TestProgram.Dev4.Clear()
            ' Channel 2 sends 1234.0, over its upper limit: its panel takes the upper-limit colour
            ' and the reply to the first frame already says HI.
            MeasureTests.WhileReporting(2, 1234,
                Sub()
                    Dim reply = TestProgram.Dev4.ReadLine()
                    Assert.StartsWith(":01A0820004000CFF01302B303031322E3334313030303232313030", reply)
                    Assert.True(Ui.WaitFor(Function() f.objDispPanel(1).lblVal.BackColor = g_col_UpperLimitBkCol))
                End Sub)
            TestProgram.Dev4.Send("FROM OUT" & vbCrLf)
            Assert.True(Ui.WaitFor(Function() f.txtMonitor.Text.Contains("<2>FROM OUT")))
        Finally
            Ui.Run(
                Sub()
                    f.cmdClose.PerformClick()
                    ' The limit, output and timing globals set through the dialog are cleared by
                    ' hand, so later tests see compare output off.
                    g_chkUpperLimit(2) = 0 : g_chkLowerLimit(2) = 0 : g_chkValidRsOut(2) = 0 : g_selMonoStickSendTiming = 0
                End Sub)
            SetCompareMode(False)
        End Try
        ' Stopping measurement closes the output port again.
        Ui.Run(Sub() Assert.False(f.SerialPort2.IsOpen))
    End Sub

    ''' <summary>Starts the device stand-in on DEV5 and waits until it has opened the port.</summary>
    Private Function StartDevice(p_args As String) As Process
        Dim exe = GetType(DeviceStandIn.DeviceStandIn).Assembly.Location
        Dim device = TestProgram.StartChild("mono", $"""{exe}"" DEV5 --ids , {p_args}")
        ' The first line it prints marks the port as open, so reading it makes sure the device is
        ' ready before the menu is used.
        Assert.Equal("DeviceStandIn on DEV5", device.StandardOutput.ReadLine())
        Return device
    End Function

    Private Function ReadDevice() As String
        Dim strModel As String = Nothing
        ' The handler captures the port and model texts; when no dialog appears, strModel stays
        ' Nothing.
        Ui.OnDialog(Of frmDeviceConfig)(
            Sub(dlg)
                strModel = dlg.Label1.Text & " " & dlg.lblModel.Text
                dlg.cmdOk.PerformClick()
            End Sub)
        ' Cleared so a failure message is not confused with earlier ones.
        Ui.Messages.Clear()
        Ui.Run(Sub() f.デバイス読込ToolStripMenuItem.PerformClick())
        Return strModel
    End Function

    <Fact>
    Public Sub DeviceReadShowsTheReportedModelOrAnError()
        Dim pair = TestProgram.PortPair(5)
        Try
            Ui.Run(
                Sub()
                    ' Rescanning the ports makes COM5 appear in the menu before it is picked.
                    f.再読み込みToolStripMenuItem.PerformClick()
                    f.COM3ToolStripMenuItem.PerformClick()
                    Assert.Equal("COM5", g_strComPortName)
                End Sub)
            Dim device = StartDevice("--model A009")
            Assert.Equal("COM5 KS3285A", ReadDevice())
            TestProgram.StopChild(device)
            ' With a multiplexer the model comes from the second query.
            device = StartDevice("--mux --model 0400")
            Assert.Equal("COM5 KSM32", ReadDevice())
            TestProgram.StopChild(device)
            ' With the device stopped, no config dialog appears and an error message is shown
            ' instead.
            Assert.Null(ReadDevice())
            Assert.Contains("デバイスの読み込みに失敗しました。", Ui.Messages)
        Finally
            TestProgram.StopChild(pair)
            ' socat, killed, leaves its links behind.
            File.Delete(Path.Combine(TestProgram.WorkDir, "COM5"))
            File.Delete(Path.Combine(TestProgram.WorkDir, "DEV5"))
            Ui.Run(
                Sub()
                    f.再読み込みToolStripMenuItem.PerformClick()
                    ' Rescans after the pair is gone and picks the first port item, which the
                    ' final assertion expects to be COM3.
                    f.COM1ToolStripMenuItem.PerformClick()
                End Sub)
        End Try
        Ui.Run(Sub() Assert.Equal("COM3", g_strComPortName))
    End Sub
End Class
