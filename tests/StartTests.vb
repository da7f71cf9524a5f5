Imports System.IO

''' <summary>Start, choosing the input port and the settings file.</summary>
Public Class StartTests
    <Fact>
    Public Sub StartReadsTheIniAndListsThePorts()
        ' Main runs TestProgram.Start only on its first use, so every test shares this one running
        ' program, and its form may be touched only inside Ui.Run.
        Dim f = TestProgram.Main
        Ui.Run(
            Sub()
                Assert.StartsWith("KRONEモニタソフト-MW(V" & GetType(Form1).Assembly.GetName().Version.ToString & ")", f.Text)
                ' COM3 is the Port entry that Start wrote to the INI file, and the first menu item
                ' is ticked because that port is chosen.
                Assert.Equal("COM3", g_strComPortName)
                Assert.Equal("COM3 Serial Port", f.COM1ToolStripMenuItem.Text)
                Assert.True(f.COM1ToolStripMenuItem.Checked)
                Assert.True(f.cmdOpen.Enabled)
                Assert.Equal("圧力", g_strTaniComment(1))
                ' Four panels match the MaxChannel=4 entry that Start wrote.
                Assert.Equal(4, f.objDispPanel.Count(Function(p) p IsNot Nothing))
                Assert.Equal("ch2=002", f.objDispPanel(1).lblName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ComMenuListsEachPortAndKeepsTheChosenOne()
        Dim f = TestProgram.Main
        ' This directory gets no port links, so making it current later leaves the port scan with
        ' nothing to find.
        Dim strEmpty = Path.Combine(TestProgram.WorkDir, "empty")
        Directory.CreateDirectory(strEmpty)
        ' A plain file named COM12 in the working directory is enough to appear as a third port.
        File.WriteAllText(Path.Combine(TestProgram.WorkDir, "COM12"), "")
        Try
            Ui.Run(
                Sub()
                    f.再読み込みToolStripMenuItem.PerformClick()
                    ' The order is numeric: COM12 comes after COM4, where a text sort would put it
                    ' before COM3.
                    Assert.Equal({"COM3 Serial Port", "COM4 Serial Port", "COM12 Serial Port"},
                                 {f.COM1ToolStripMenuItem.Text, f.COM2ToolStripMenuItem.Text, f.COM3ToolStripMenuItem.Text})
                    ' There are only three ports, so the fourth item is hidden.
                    Assert.False(f.COM4ToolStripMenuItem.Available)
                    f.COM3ToolStripMenuItem.PerformClick()
                    Assert.Equal("COM12", g_strComPortName)
                    Assert.True(f.COM3ToolStripMenuItem.Checked)
                    Assert.False(f.COM1ToolStripMenuItem.Checked)
                    ' The speed items act as one group, so clicking one unticks the other.
                    f.BpsToolStripMenuItem.PerformClick()
                    Assert.True(f.BpsToolStripMenuItem.Checked)
                    Assert.False(f.BpsToolStripMenuItem1.Checked)

                    ' With no port at all the start buttons go off and a message says so.
                    Environment.CurrentDirectory = strEmpty
                    ' Old messages are cleared so the check below sees only this reload's message.
                    Ui.Messages.Clear()
                    f.再読み込みToolStripMenuItem.PerformClick()
                    Assert.Contains("有効なCOMポートが存在しません！", Ui.Messages)
                    Assert.False(f.cmdOpen.Enabled)
                    Assert.Equal("<なし>", f.COM1ToolStripMenuItem.Text)
                End Sub)
        Finally
            ' The port scan must see the real directory again before the reload, so the later
            ' clicks restore the chosen port and speed that the first test expects.
            Environment.CurrentDirectory = TestProgram.WorkDir
            File.Delete(Path.Combine(TestProgram.WorkDir, "COM12"))
            Ui.Run(
                Sub()
                    f.再読み込みToolStripMenuItem.PerformClick()
                    f.COM1ToolStripMenuItem.PerformClick()
                    f.BpsToolStripMenuItem1.PerformClick()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub IniRoundTripKeepsEverySettingJapaneseIncluded()
        TestProgram.Start()
        ' A separate file keeps the program's own INI, which other tests read, unchanged.
        Dim strIni As String = TestProgram.WorkDir & "\RoundTrip.INI"
        Ui.Run(
            Sub()
                Try
                    ' A first run with no file gives the defaults.
                    GetProfileDatas(Nothing, strIni)
                    Assert.Equal("COM1", g_strComPortName)
                    Assert.Equal("圧力", g_strTaniComment(32))
                    Assert.Equal(800.0F, g_sglUpperLimit(5))
                    Assert.Equal(Color.Yellow.ToArgb, g_col_DropBkCol.ToArgb)

                    g_strComPortName = "COM7"
                    g_strTaniComment(2) = "温度"
                    ' A list of 33 values longer than 255 characters comes back whole.
                    For i = 0 To 32
                        ' For example, i = 32 gives 1032.125, which is checked after the
                        ' read-back.
                        g_sglUpperLimit(i) = 1000.125F + i
                    Next
                    g_sglUpperLimit(3) = 12.5F
                    g_chan_id_list(4) = 77
                    g_strMenuSamp = "10 sec"
                    g_col_DropBkCol = Color.Blue
                    Assert.Equal(0, SetProfileDatas(Nothing, strIni))

                    ' Clearing the globals means the values checked next can only have come from
                    ' the file.
                    g_strComPortName = "" : g_strTaniComment(2) = "" : g_sglUpperLimit(3) = 0
                    g_chan_id_list(4) = 0 : g_strMenuSamp = "" : g_col_DropBkCol = Color.Empty
                    Assert.Equal(0, GetProfileDatas(Nothing, strIni))
                    Assert.Equal("COM7", g_strComPortName)
                    Assert.Equal("温度", g_strTaniComment(2))
                    ' Index 3 was never set, so its default went out and came back unchanged.
                    Assert.Equal("圧力", g_strTaniComment(3))
                    Assert.Equal(12.5F, g_sglUpperLimit(3))
                    Assert.Equal(1032.125F, g_sglUpperLimit(32))
                    Assert.Equal(77, g_chan_id_list(4))
                    Assert.Equal("10 sec", g_strMenuSamp)
                    Assert.Equal(Color.Blue.ToArgb, g_col_DropBkCol.ToArgb)
                Finally
                    ' Reloading the program's own INI puts back COM3 and the other start settings
                    ' for later tests.
                    GetProfileDatas(Nothing, TestProgram.IniPath)
                End Try
            End Sub)
    End Sub
End Class
