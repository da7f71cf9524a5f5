Imports System.IO
Imports System.Reflection

''' <summary>
''' Sampling, settings, the save file name, clearing min/max and exit, each
''' reached through its menu item, button or dialog.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' The shared main form that these tests drive; each test puts back in Finally what it changes,
    ''' so the next one starts from the same settings.
    ''' </summary>
    Private ReadOnly f As Form1 = TestProgram.Main

    ''' <summary>
    ''' Reads one key of the C_STR_SETTING section straight from the test INI file, so a test checks
    ''' what reached the disk rather than the globals in memory; a missing key comes back as the
    ''' empty default, and the 256-character buffer bounds how much is read.
    ''' </summary>
    Friend Shared Function IniValue(p_key As String) As String
        Dim returned As New Text.StringBuilder(256)
        GetPrivateProfileString(C_STR_SETTING, p_key, "", returned, returned.Capacity, TestProgram.IniPath)
        Return returned.ToString
    End Function

    <Fact>
    Public Sub SamplingIsKeptAndWrittenAtOnceAndManualModeSavesPerClick()
        Ui.Run(
            Sub()
                ' Picking an interval must update the global, the display label and the INI in one
                ' step, with no separate save.
                f.SecToolStripMenuItem3.PerformClick()
                Assert.Equal("2 sec", g_strMenuSamp)
                Assert.Equal("2 sec", f.lblSamplingDisp.Text)
                Assert.Equal("2 sec", IniValue("Sampling"))
                ' Continuous sampling is for one channel only.
                Assert.False(f.ToolStripMenuItem6.Enabled)

                ' Manual mode shows 0.1 sec and disables the interval items; the 2 sec choice
                ' underneath is checked again after returning to automatic mode.
                f.手動サンプリングToolStripMenuItem.PerformClick()
                Assert.Equal("0.1 sec", f.lblSamplingDisp.Text)
                Assert.False(f.SecToolStripMenuItem3.Enabled)
                ' File saving is turned off so this run writes no CSV into the work folder.
                f.chkFileSave.Checked = False
                f.cmdOpen.PerformClick()
                Assert.True(f.btnManuSmp.Enabled)
            End Sub)
        Try
            ' The start brings new data to take. The two clicks go in one step taken while no
            ' sampling tick is inside MyClock: a tick that starts then waits for this step at its
            ' first Invoke, so it brings no new data between them.
            Dim before = Ui.Run(Function() g_cnt_total_record)
            ' The step declines while a tick is running and returns True only after it has made
            ' both clicks together.
            Assert.True(Ui.WaitFor(
                Function()
                    If TestProgram.TickRunning() Then Return False
                    f.btnManuSmp.PerformClick()
                    f.btnManuSmp.PerformClick()
                    Return True
                End Function))
            ' Two clicks against one batch of fresh data must add exactly one record, not two.
            Ui.Run(Sub() Assert.Equal(before + 1UL, g_cnt_total_record))
        Finally
            Ui.Run(
                Sub()
                    ' Measurement is stopped before automatic sampling is chosen again, and this
                    ' runs even when an assertion above failed.
                    f.cmdClose.PerformClick()
                    f.自動サンプリングToolStripMenuItem.PerformClick()
                End Sub)
        End Try
        Ui.Run(
            Sub()
                ' Returning to automatic mode brings back the interval chosen before manual mode
                ' and enables its item again.
                Assert.Equal("2 sec", g_strMenuSamp)
                Assert.True(f.SecToolStripMenuItem3.Enabled)
                ' Puts back the interval item that SamplingTextGivesItsIntervalInMilliseconds also
                ' restores.
                f.SecToolStripMenuItem2.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Opens 設定 through its menu item, lets p_fill fill it in, and presses OK.</summary>
    Friend Shared Sub Settings(p_fill As Action(Of frmSetting))
        ' The handler is registered first, since the menu click below opens the dialog and the
        ' handler must already be waiting for it.
        Ui.OnDialog(Of frmSetting)(
            Sub(dlg)
                p_fill(dlg)
                dlg.cmdOk.PerformClick()
            End Sub)
        Ui.Run(Sub() TestProgram.Main.ToolStripMenuItem4.PerformClick())
    End Sub

    ''' <summary>
    ''' Opens 設定 with p_chanIndex chosen as the channel count, channel 1's ID, the drop count and
    ''' the record limit filled in, and presses OK.
    ''' </summary>
    Private Sub Settings(p_chanIndex As Integer, p_strID As String, p_strDropCnt As String, p_strRecordMax As String)
        Settings(
            Sub(dlg)
                dlg.cmbValidChan.SelectedIndex = p_chanIndex
                ' Index 0 of ComboBox1 selects channel 1, so cmdChange applies p_strID to that
                ' channel.
                dlg.ComboBox1.SelectedIndex = 0
                dlg.txtID.Text = p_strID
                dlg.cmdChange.PerformClick()
                dlg.txtDropCnt.Text = p_strDropCnt
                dlg.txtRecordMax.Text = p_strRecordMax
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsOkWritesTheIniAndRebuildsThePanels()
        Try
            ' Channel-count index 1 gives two channels, so no third panel is built; the ID 11 is
            ' shown zero-padded as 011.
            Settings(1, "11", "1005", "50000")
            Ui.Run(
                Sub()
                    Assert.Equal(2, g_maxChannel)
                    Assert.Equal("ch1=011", f.objDispPanel(0).lblName.Text)
                    Assert.Null(f.objDispPanel(2))
                    ' The drop count entered as 1005 reaches the main form as 5, and the record
                    ' limit of 50000 is capped at 32000, both in memory and in the INI.
                    Assert.Equal("5", f.txtDropCnt.Text)
                    Assert.Equal(32000UI, g_RecordMax)
                    Assert.Equal("2", IniValue("MaxChannel"))
                    Assert.Equal("32000", IniValue("UpperLimit_InFile"))
                End Sub)
            ' An empty record limit is not refused; it becomes 1.
            Settings(Sub(dlg) dlg.txtRecordMax.Text = "")
            Ui.Run(Sub() Assert.Equal(1UI, g_RecordMax))
        Finally
            ' Puts back the channel count, channel 1's ID 1, drop count 3 and the 32000 limit that
            ' the other tests rely on, even after a failure above.
            Settings(3, "1", "3", "32000")
        End Try
        Ui.Run(Sub() Assert.Equal("ch1=001", f.objDispPanel(0).lblName.Text))
    End Sub

    <Fact>
    Public Sub SaveDialogPathNamesTheNextRunsFolderAndFile()
        Dim strPicked = Path.Combine(TestProgram.WorkDir, "picked")
        ' The save dialog opens during the click, so this handler types the path into its file
        ' name box and presses its save button through the dialog's private fields, found by
        ' reflection on FileDialog.
        Ui.OnDialog(Function(frm) frm.GetType().Name = "DialogForm",
            Sub(frm)
                Dim fields = GetType(FileDialog)
                Dim nameBox = DirectCast(fields.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.SaveFileDialog1), ComboBox)
                nameBox.Text = strPicked
                DirectCast(fields.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.SaveFileDialog1), Button).PerformClick()
            End Sub)
        Dim strOld = Ui.Run(Function() g_strSaveDirPath)
        Try
            Ui.Run(
                Sub()
                    ' txtFileName_Click is private, so it is invoked by reflection with the text
                    ' box as sender; the box then shows only the file name part of the picked
                    ' path.
                    f.GetType().GetMethod("txtFileName_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.txtFileName, EventArgs.Empty})
                    Assert.Equal("picked", f.txtFileName.Text)
                    f.chkFileSave.Checked = True
                    f.cmdOpen.PerformClick()
                End Sub)
            ' The run's first tick writes the file.
            Dim strStart = Ui.Run(Function() CDate(f.lblStartTime.Tag).ToString("yyyyMMdd-HHmmss"))
            ' Folder and file both take the picked name, the start time kept in lblStartTime.Tag
            ' as yyyyMMdd-HHmmss, and a counter starting at 1.
            Assert.True(Ui.WaitFor(Function() File.Exists(Path.Combine(TestProgram.WorkDir, $"picked-{strStart}-1", $"picked-{strStart}-1.CSV"))))
        Finally
            Ui.Run(Sub() f.cmdClose.PerformClick())
            ' The old save folder is written back so later runs do not save under the picked path.
            Ui.Run(Sub() g_strSaveDirPath = strOld)
        End Try
    End Sub

    <Fact>
    Public Sub MinMaxClearResetsEveryPanel()
        Ui.Run(
            Sub()
                ' Plain scaling makes the texts compared below the raw received values.
                PanelTests.PlainScaling()
                Dim panel = f.objDispPanel(0)
                panel.SetFormDefaultText(Form1.DispPanel.C_ALL_BITS)
                ' The order 9, 10, 2 makes the max and the min each replace their first value
                ' once.
                For Each strVal In {"9", "10", "2"}
                    panel.SetPanelDatas(strVal, "", "80", "3.0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                    panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                Next
                ' Min and max are kept as text but compared as numbers.
                Assert.Equal("10", panel.lblMax.Text)
                Assert.Equal("2", panel.lblMin.Text)
                ' Clearing sets each panel's labels back to the main form's default min and max
                ' texts.
                f.cmdMinMaxClear.PerformClick()
                Assert.Equal(f.lblMaxCh01.Text, panel.lblMax.Text)
                Assert.Equal(f.lblMinCh01.Text, panel.lblMin.Text)
                ' After the clear the next value becomes both max and min, so the old 10 and 2 no
                ' longer count.
                panel.SetPanelDatas("3", "", "80", "3.0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                Assert.Equal("3", panel.lblMax.Text)
                Assert.Equal("3", panel.lblMin.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileMeasuringAndWritesTheIni()
        Ui.Run(
            Sub()
                f.chkFileSave.Checked = False
                f.cmdOpen.PerformClick()
                ' Cleared so the assertion sees only the message raised by this Close.
                Ui.Messages.Clear()
                f.Close()
                Assert.Contains("測定中です.測定を停止してから、終了してください.", Ui.Messages)
                Assert.False(f.IsDisposed)
                f.cmdClose.PerformClick()
                ' A drop count typed after stopping must reach the INI through the exit item,
                ' which disposes the form.
                f.txtDropCnt.Text = "7"
                f.終了ALTF4ToolStripMenuItem.PerformClick()
                Assert.True(f.IsDisposed)
            End Sub)
        Try
            Assert.Equal("7", IniValue("DropCnt"))
        Finally
            ' Exit disposed the shared main form, so a new one is shown and its drop count set
            ' back to 3; afterwards TestProgram.Main names the new form while f still names the
            ' disposed one.
            TestProgram.ShowMain()
            Ui.Run(Sub() TestProgram.Main.txtDropCnt.Text = "3")
        End Try
        Assert.NotSame(f, TestProgram.Main)
    End Sub
End Class
