' Compares each display panel's reading with upper and lower limits using hysteresis. It then
' rebuilds a received colon-framed hex record into a reply that is sent byte by byte, with HI, LO
' and GO flags placed into one block. The other form handlers block closing during measurement or
' monitoring and create up to 32 display panels. They also log timestamped debug text on the UI
' thread, format limit values, and probe the device on SerialPort1 to choose a device code before
' the configuration dialog opens. Some handlers open child windows after setting shared globals.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private Sub RS_CompData_Out(sel_chan As Int16)
        ' On any runtime error the handler shows the message, and Resume Next continues at the
        ' statement after the one that failed, so the rest of the reply is still attempted.
        On Error GoTo err

        ' With no received data the method returns before the comparison, so the stored HI/LO/GO
        ' state is left as it was.
        If IsNothing(objDispPanel(sel_chan).m_RecvData) = True Then Exit Sub

        Dim l_Pow As Single  '=0 (mW)
        Dim CommSW As Int32  '=0 Power (mW) , =1 PowerdBm , = 2 LT,CW
        Dim d As Int32, a As Int32, j As Int32, k As Int32
        Dim l_Chan As Int32

        ' Index 0 of the limit and hysteresis arrays holds the shared limits. With per-channel
        ' comparison on, panel n uses index n+1, so panel 3 uses index 4.
        l_Chan = IIf(g_chk_CompareEach, sel_chan + 1, 0)
        ' Val reads only the leading numeric part of the displayed text, so text that does not
        ' start with a number compares as 0.
        l_Pow = Val(objDispPanel(sel_chan).m_DispVal)

        '上下限値との比較をおこない前回の出力値と比較しヒステリシスが適用されている場合は回路動作を行う
        If l_Pow > g_sglUpperLimit(l_Chan) Then
            objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_HI
        ElseIf l_Pow < g_sglLowerLimit(l_Chan) Then
            objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_LO
        Else
            ' Between the limits, the state leaves HI or LO only after the value has moved a full
            ' hysteresis inside the band. For example, with upper 10, hysteresis 1 and state HI, a
            ' reading of 9.5 keeps HI and 8.9 switches to GO.
            If objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_HI Then
                '前回の値がHIレベルOutの場合
                If l_Pow < g_sglUpperLimit(l_Chan) - g_sglHysteresis(l_Chan) Then
                    'CompareRsの変化時点が上限から次数Hysteresisだけ遅れて発生
                    objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_GO
                End If
            ElseIf objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_LO Then
                '前回の値がLOレベルOutの場合
                If l_Pow > g_sglLowerLimit(l_Chan) + g_sglHysteresis(l_Chan) Then
                    'CompareRsの変化時点が下限から次数Hysteresisだけ遅れて発生
                    objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_GO
                End If
            Else
                '上記以外のステータスは現在のステータスをGoに移す
                objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_GO
            End If


        End If ' 上記２項の範囲に入った場合は回路動作無し必ず前回のOutput値が継続する

        ' Only records that begin with ":" produce a reply. Any other first character, or a record
        ' shorter than 73 characters, sends nothing.
        Select Case objDispPanel(sel_chan).m_RecvData.Chars(0).ToString()
            Case ":"
                '文字数です
                If objDispPanel(sel_chan).m_RecvData.Length < 73 Then Exit Select

                ' d is the option of the block being copied, and -1 means the next pair opens a
                ' new block. j counts the data pairs left in that block, and k counts the pairs
                ' already handled in it.
                d = -1
                ' Each step reads the two hex characters after the colon, so pair p sits at
                ' characters 2p+1 and 2p+2. Int(n / 2) gives p, so n = 29 gives pair 14.
                For n As Int32 = 1 To (objDispPanel(sel_chan).m_RecvData.Length - 1) Step 2
                    Dim str As String = objDispPanel(sel_chan).m_RecvData.Chars(n).ToString()
                    str = str + objDispPanel(sel_chan).m_RecvData.Chars(n + 1).ToString()

                    ' Val with an "&H" prefix turns the two characters into a byte value; for
                    ' example, "3A" gives 58.
                    a = Val("&H" + str)
                    Select Case Int((n / 2))
                        Case 0
                            ' Pair 0 supplies CommSW, and the whole reply header is emitted here
                            ' before any other byte. Only the ":" goes out through
                            ' Serial_send_byte; the other header bytes, including CommSW + &H80,
                            ' pass through Serial_send_byte_with_BCC.
                            CommSW = a
                            Serial_send_byte_with_BCC(-1)
                            Serial_send_byte(":")
                            Serial_send_byte_with_BCC(1)
                            Serial_send_byte_with_BCC(&HA0)
                            Serial_send_byte_with_BCC(CommSW + &H80)
                            Serial_send_byte_with_BCC(&H0)
                            Serial_send_byte_with_BCC(&H4)
                            Serial_send_byte_with_BCC(&H0)
                            Serial_send_byte_with_BCC(&HC)
                            Serial_send_byte_with_BCC(&HFF)
                        ' Cases 1 to 13 have empty bodies, and Visual Basic does not fall through,
                        ' so those pairs are dropped. Only pair 14 is copied to the reply.
                        Case 1
                        Case 2
                        Case 3
                        Case 4
                        Case 5
                        Case 6
                        Case 7
                        Case 8
                        Case 9
                        Case 10
                        Case 11
                        Case 12
                        Case 13
                        Case 14
                            Serial_send_byte_with_BCC(a)
                        Case Else
                            ' From pair 15 onward the record is a run of blocks. Each block opens
                            ' with a selector pair whose value minus 48 gives the option; for
                            ' example, "32" is 50, which gives option 2.
                            If d < 0 Then
                                d = Val("&H" + str) - 48

                                ' The option sets how many data pairs follow: 8 for option 0, 4
                                ' for option 1, 3 for option 2 and 7 for option 4. A selector of
                                ' "5C" gives 44 and ends the scan without being echoed, because
                                ' the trailer sends &H5C itself.
                                If d = 0 Then
                                    j = 8
                                ElseIf d = 1 Then
                                    j = 4
                                ElseIf d = 2 Then
                                    j = 3
                                ElseIf d = 4 Then
                                    j = 7
                                Else
                                    If str = "5C" Then Exit For
                                End If

                                k = 0
                                ' The selector pair is echoed, and Exit Select keeps it from being
                                ' counted as a data pair.
                                Serial_send_byte_with_BCC(a)
                                Exit Select
                            End If
                            ' Options 0, 1 and 4 copy their data pairs to the reply unchanged.
                            Select Case d
                                Case 0
                                    Serial_send_byte_with_BCC(a)
                                Case 1
                                    Serial_send_byte_with_BCC(a)
                                Case 2
                                    ' For option 2 the three data pairs are replaced, not echoed.
                                    ' They become ASCII "1" or "0" for HI, for LO, and for
                                    ' m_old_CompOut = C_OUT_GO, in that order.
                                    Select Case k
                                        Case 0

                                            '出力するCompareデータ
                                            If objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_HI Then
                                                a = &H31 'To"1")
                                            Else
                                                a = &H30 'to"0"
                                            End If

                                            Serial_send_byte_with_BCC(a)
                                        Case 1

                                            If objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_LO Then
                                                a = &H31 'To"1")
                                            Else
                                                a = &H30 'to"0"
                                            End If

                                            Serial_send_byte_with_BCC(a)
                                        Case 2
                                            If objDispPanel(sel_chan).m_old_CompOut = COMP_OUT.C_OUT_GO Then
                                                a = &H31 'To"1")
                                            Else
                                                a = &H30 'to"0"
                                            End If

                                            Serial_send_byte_with_BCC(a)

                                    End Select

                                Case 4
                                    Serial_send_byte_with_BCC(a)
                                ' For an unknown option the selector has already been echoed, but
                                ' its data pairs are only logged together with the whole record
                                ' and are not sent.
                                Case Else
                                    delegeteTxtRecv_Append("■無効なOption:&H" + Hex(d))
                                    delegeteTxtRecv_Append("■" + objDispPanel(sel_chan).m_RecvData)
                            End Select
                            ' When j reaches 0 the block is complete, and the next pair is read as
                            ' a new selector. A block that runs past the end of the record simply
                            ' ends with the loop.
                            k = k + 1
                            j = j - 1
                            If j <= 0 Then
                                d = -1
                            End If

                    End Select
                Next

                ' The trailer is &H5C and then the -2 call, both through the BCC sender, followed
                ' by CR and LF sent without it. Flushing SerialPort2 completes the reply.
                Serial_send_byte_with_BCC(&H5C)
                Serial_send_byte_with_BCC(-2)
                Serial_send_byte(13)
                Serial_send_byte(10)

                Serial_send_flush(SerialPort2)

        End Select
        Exit Sub
err:
        MsgBox("RS_CompData_Out:" + Err.Description)
        Resume Next
    End Sub
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closing is cancelled while a measurement or monitor run is active, so the user must stop
        ' it first. Otherwise Cancel stays False and the form closes.
        If l_flgRunning Then
            MsgBox("測定中です.測定を停止してから、終了してください.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
        ElseIf l_flgMonitor Then
            MsgBox("モニタ中です.測定を停止してから、終了してください.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' This button opens the same limit dialog modally. Unlike the menu handler below, it
        ' ignores the dialog result and does not refresh panel text.
        frmTaniKeisuMinMax.ShowDialog()
    End Sub

    Private Sub SetDispPanelObj()
        ' Creates g_maxChannel panels when g_chk_ValidChanDisp is set, otherwise 32. The i > 31
        ' check caps the count at 32 slots, so g_maxChannel 40 still gives 32.
        For i As Integer = 0 To (IIf(g_chk_ValidChanDisp, g_maxChannel, 32)) - 1
            If i > 31 Then Exit For
            objDispPanel(i) = New DispPanel(i)
            objDispPanel(i).SetToForm(Me)
        Next
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    Private Sub 単位係数上下限値設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単位係数上下限値設定ToolStripMenuItem.Click

        If frmTaniKeisuMinMax.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Default text is reset only after the dialog returns OK, and only for panels below
            ' g_maxChannel.
            For i As Int32 = 0 To (objDispPanel.Count - 1)
                If i > g_maxChannel - 1 Then Exit For
                objDispPanel(i).SetFormDefaultText(DispPanel.C_VAL_BIT)
            Next
        End If

    End Sub

    Private Sub com_txtDebug(ByVal p_str As String)
        Dim str As String
        ' Nothing is logged while the debug checkbox is hidden.
        If chkDebug.Visible = False Then Exit Sub
        Dim p_Now As DateTime = DateAndTime.Now
        ' The prefix looks like "[14:05:09.007] ", with milliseconds padded to three digits.
        str = "[" + Format(p_Now, "HH:mm:ss") + "." + Format(p_Now.Millisecond, "000") + "]" + " "
        ' Invoke blocks the calling worker thread until the UI thread has appended the line.
        If txtMonitor.InvokeRequired Then
            'メインスレッドではないときは、Invokeを使ってメインスレッドの処理を呼び出す 
            Dim d As New SetTextCallback(AddressOf SetText_txtDebug)
            txtMonitor.Invoke(d, New Object() {str + p_str + vbCrLf})
        Else
            'メインスレッドである場合は、通常通りに呼び出す 
            SetText_txtDebug(str + p_str + vbCrLf)
        End If

    End Sub
    Private Sub SetText_txtDebug(text As String)
        ' Text that would bring the box to its MaxLength or beyond is dropped whole rather than
        ' cut, so once the box is nearly full, later lines are lost.
        Dim l As Integer = txtMonitor.TextLength + text.Length
        If l < txtMonitor.MaxLength Then
            txtMonitor.AppendText(text)
        End If
    End Sub

    Private Function StrLimitPointFormat(ByVal p_sglVal As Single, p_DispPoint As Int32) As String
        Dim str As String
        Dim strFormat As String

        If p_DispPoint < 0 Then
            str = Format(p_sglVal, "") '小数点以下は全表示
        ElseIf p_DispPoint = 0 Then
            str = Format(p_sglVal, "0")
        Else
            ' For n digits the format is "0." followed by n zeros, so 3 gives "0.000" and 2.5
            ' prints as "2.500". A negative count prints all decimals.
            strFormat = "0.0"
            If p_DispPoint > 1 Then
                strFormat = strFormat + StrDup(p_DispPoint - 1, "0"c)
            End If
            str = Format(p_sglVal, strFormat)
        End If
        Return str
    End Function

    Private Sub デバイス読込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles デバイス読込ToolStripMenuItem.Click
        Dim Sr_a As String = ""
        Dim Err_flg As Boolean = False

        frmDeviceConfig.Label1.Text = g_strComPortName

        '設定確認
        Dim i As Integer = 0
        Dim multiFlg As Boolean = False

        Try
            ' If the port is already open, it is closed and the handler returns at once. Err_flg
            ' is set, but no error message appears because the exit skips the end of the method.
            If SerialPort1.IsOpen() = True Then
                Err_flg = True
                SerialPort1.Close()
                Exit Sub
            End If

            SerialPort1.BaudRate = 115200
            SerialPort1.Parity = Parity.None
            SerialPort1.DataBits = 8
            SerialPort1.StopBits = StopBits.One
            SerialPort1.Handshake = Handshake.None
            SerialPort1.PortName = g_strComPortName
            ' ReadTimeout is set after Open, and leftover input is discarded so that only replies
            ' to the queries below are read.
            SerialPort1.Open()
            SerialPort1.ReadTimeout = 100
            SerialPort1.DiscardInBuffer()
        Catch ex As Exception
            ' Any exception during setup lands here and shows this message. The port is closed if
            ' Open had already succeeded.
            MessageBox.Show("設定されたCOMポートが存在しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Err_flg = True
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        End Try

        If Err_flg = False Then
            'get information of presence of Multiplexer
            SerialPort1.WriteLine("A")
            System.Threading.Thread.Sleep(2)
            SerialPort1.WriteLine(":DBF370C2")
            While True
                ' Lines that match neither reply are read and skipped without resending or
                ' counting. The query is resent every 2 ms only while no input is waiting, and
                ' more than 150 resends count as a failure.
                If SerialPort1.BytesToRead > 0 Then
                    Sr_a = SerialPort1.ReadLine()
                    If Sr_a.Contains("F370") Then
                        Exit While
                    ElseIf Sr_a.Contains("F3FF") Then
                        multiFlg = True
                        Exit While
                    Else
                        Continue While
                    End If
                End If
                System.Threading.Thread.Sleep(2)
                SerialPort1.WriteLine(":DBF370C2")
                i = i + 1
                If i > 150 Then
                    Err_flg = True
                    Exit While
                End If
            End While
            ' The second query shares counter i with the first, so both waits together are limited
            ' to about 150 resends.
            If multiFlg = True Then
                SerialPort1.DiscardInBuffer()
                Sr_a = ""
                'get information of detail of Multiplexer
                SerialPort1.WriteLine(":DBF3042E")
                While True
                    If SerialPort1.BytesToRead > 0 Then
                        Sr_a = SerialPort1.ReadLine()
                        If Sr_a.Contains("F304") = False Then
                            Continue While
                        Else
                            Err_flg = False
                            Exit While
                        End If

                    End If
                    System.Threading.Thread.Sleep(2)
                    SerialPort1.WriteLine(":DBF3042E")
                    i = i + 1
                    If i > 150 Then
                        Err_flg = True
                        Exit While
                    End If
                End While
            End If

            ' The device code comes from the last line read, and the first match in this order
            ' wins. If nothing matches, the device keeps its previous value. This step also runs
            ' after a timeout, but the dialog is then not shown.
            If Sr_a.Contains("0009") Then
                frmDeviceConfig.device = 1 'KSM32A
            ElseIf Sr_a.Contains("9909") Then
                frmDeviceConfig.device = 3 'DFB use
            ElseIf Sr_a.Contains("A002") Then
                frmDeviceConfig.device = 4 'KS3200A
            ElseIf Sr_a.Contains("A009") Then
                frmDeviceConfig.device = 5 'KS3285A
            ElseIf Sr_a.Contains("A012") Then
                frmDeviceConfig.device = 6 'KS3213A
            ElseIf Sr_a.Contains("A019") Then
                frmDeviceConfig.device = 7 'KS3219A
            ElseIf Sr_a.Contains("0400") Then
                frmDeviceConfig.device = 0 'KSM32
            ElseIf Sr_a.Contains("0401") Then
                frmDeviceConfig.device = 2 'KSM32 jump
            End If

        End If

        ' The port is closed on every path that reaches here, so the configuration dialog opens
        ' with SerialPort1 free.
        SerialPort1.Close()

        If Err_flg = False Then
            frmDeviceConfig.ShowDialog()
        End If

        ' On failure, this message is shown instead of the configuration dialog.
        If Err_flg = True Then
            MessageBox.Show("デバイスの読み込みに失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Err_flg = False
        End If

    End Sub

    Private Sub 再読み込みToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 再読み込みToolStripMenuItem.Click
        ' When the search returns 0, the open and monitor buttons are disabled.
        If CommNameSearchAndMenuSet(AddressOf Menu_CommNameSet) = 0 Then
            cmdOpen.Enabled = False
            cmdMonitor.Enabled = False
        End If
    End Sub

    Private Sub デバイス調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles デバイス調整ToolStripMenuItem.Click
        Dim child1_1 As Pass

        ' Each click opens a new non-modal instance.
        child1_1 = New Pass()

        child1_1.Show()

    End Sub


    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        Dim child1_1 As Form2

        ' Form2 is constructed before Mode2_flg and com_name are assigned, so only what it reads
        ' from Show onward sees the new values. This item and the next set Mode2_flg True, and the
        ' last item sets it False.
        child1_1 = New Form2()
        Mode2_flg = True
        com_name = g_strComPortName
        child1_1.Show()
    End Sub

    Private Sub KS3200ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KS3200ToolStripMenuItem.Click
        Dim child1_1 As Form2

        child1_1 = New Form2()
        Mode2_flg = True
        com_name = g_strComPortName
        child1_1.Show()
    End Sub

    Private Sub KSM32ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KSM32ToolStripMenuItem.Click
        Dim child1_1 As Form2

        child1_1 = New Form2()
        Mode2_flg = False
        com_name = g_strComPortName
        child1_1.Show()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are disposed only when disposing is True. The base Dispose always
            ' runs through Finally, even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
