''' <summary>The moving average and the per-channel table with its scale conversion.</summary>
Public Class PanelTests
    ''' <summary>Gives a channel (1 unless named) the default scaling: the received value is shown as it is.</summary>
    Friend Shared Sub PlainScaling(Optional p_ch As Integer = 1)
        ' A coefficient of 1 with both offsets 0 leaves the value unchanged; -1 is stored as the
        ' display point.
        g_sglKeisuVal(p_ch) = 1 : g_sglOff1Val(p_ch) = 0 : g_sglOff2Val(p_ch) = 0 : g_intDispPoint(p_ch) = -1
    End Sub

    ''' <summary>Clicks channel 1's 変換... cell in the grid, as a user does.</summary>
    Friend Shared Sub ClickScaleCell(p_grid As frmTaniKeisuMinMax)
        ' OnCellContentClick is protected, so reflection raises the click as the grid itself
        ' would; column 6 of row 0 is channel 1's 変換... cell.
        Dim onClick = GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onClick.Invoke(p_grid.DataGridView1, {New DataGridViewCellEventArgs(6, 0)})
    End Sub

    <Fact>
    Public Sub MovingAverageShowsTheMeanOfTheLastValues()
        Dim f = TestProgram.Main
        ' Registered before the menu click that opens frmKeisuInput; entering 2 makes the moving
        ' average span two values.
        Ui.OnDialog(Of frmKeisuInput)(
            Sub(dlg)
                dlg.txtTaniInput.Text = "2"
                dlg.cmdOk.PerformClick()
            End Sub)
        Ui.Run(
            Sub()
                f.移動平均設定AToolStripMenuItem.PerformClick()
                Assert.Equal(2, g_ave_max)
                PlainScaling()
                Dim panel = f.objDispPanel(0)
                panel.SetFormDefaultText(Form1.DispPanel.C_ALL_BITS)
                f.chkDispType.Checked = True
                Try
                    ' Channel 1's frames, each followed by a sampling tick.
                    For Each intReading In {1000, 2000, 3000, 7000}
                        f.RecvAnalize_KDM_ZB(DeviceStandIn.Frame(1, intReading))
                        panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                    Next
                    ' With a span of 2, the last shown value is the mean of 3000 and 7000, that is
                    ' 5000.
                    Assert.Equal("5000", panel.lblVal.Text)
                    ' With the average off, the panel shows the latest reading as it is.
                    f.chkDispType.Checked = False
                    f.RecvAnalize_KDM_ZB(DeviceStandIn.Frame(1, 7000))
                    panel.DispPanelDatas(True, Form1.CALL_TYPE.C_CALL_DISP)
                    Assert.Equal("7000", panel.lblVal.Text)
                Finally
                    ' Turns the average display off even when an assertion fails, since the
                    ' checkbox belongs to the shared form.
                    f.chkDispType.Checked = False
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ScaleConversionMapsTheInputRangeOntoTheShownRange()
        Dim f = TestProgram.Main
        ' The inner handler is registered before ClickScaleCell because that click opens
        ' frmAutoCalc while the grid is still shown.
        Ui.OnDialog(Of frmTaniKeisuMinMax)(
            Sub(grid)
                Ui.OnDialog(Of frmAutoCalc)(
                    Sub(calc)
                        calc.txtMinBefore.Text = "4" : calc.txtMaxBefore.Text = "20"
                        calc.txtMinAfter.Text = "0" : calc.txtMaxAfter.Text = "100"
                        calc.cmdOk.PerformClick()
                    End Sub)
                ClickScaleCell(grid)
                ' Mapping 4..20 onto 0..100 gives a coefficient of 100 / (20 - 4) = 6.25 in column
                ' 3.
                Assert.Equal("6.25", grid.DataGridView1.Rows(0).Cells(3).Value)
                grid.cmdOk.PerformClick()
            End Sub)
        Ui.Run(
            Sub()
                PlainScaling()
                f.単位係数上下限値設定ToolStripMenuItem.PerformClick()
                Assert.Equal(6.25F, g_sglKeisuVal(1))
                ' The first offset holds minus the input minimum.
                Assert.Equal(-4.0F, g_sglOff1Val(1))
                Assert.Equal(0.0F, g_sglOff2Val(1))
                Assert.Equal(4.0F, g_sglPBScaleMin(0))
                Assert.Equal(100.0F, g_sglPAScaleMax(0))
                f.objDispPanel(0).SetPanelDatas("12", "", "80", "3.0", "", Form1.CALL_TYPE.C_CALL_RECV, "")
                ' A received 12 is shown as (12 - 4) × 6.25 = 50.
                Assert.Equal("50", f.objDispPanel(0).m_DispVal)
                ' Restores plain scaling for the tests that follow.
                PlainScaling()
            End Sub)
    End Sub
End Class
