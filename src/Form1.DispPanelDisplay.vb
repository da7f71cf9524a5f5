' Refreshes one channel's display panel from the channel's latest received fields and records each
' sample into arrays indexed by the current tick. It can also restore the panel to defaults. On
' each tick, DispPanelDatas checks m_DataUpdate. It takes a drop branch when no new data arrived;
' otherwise it shows the value, colours it against limits and updates units, battery and RF, then
' clears the flag so the next call without fresh data counts as a drop. SetFormDefaultText clears
' the label groups selected by its mask and resets the drop counter and averager that
' DispPanelDatas relies on.
Option Explicit On

Imports System
Imports System.IO.Ports
Imports ValsaRen.modGlobal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Partial Public Class DispPanel

        Public Sub DispPanelDatas(ByVal p_dropCheck As Boolean, ByVal p_CallType As CALL_TYPE)

            Dim l_sglRcvVal As Single
            Dim l_DispVal As Single
            Dim l_DispTxt As String
            Dim l_TaniLabel As String
            Dim l_RFlevel As String
            Dim l_ch As Integer
            Dim l_dataInfo As Integer

            ' The sampling tick calls this on a pool thread; the panel's controls are read, coloured
            ' and written on the UI thread that owns them, so the rest sets them directly.
            If lblVal.InvokeRequired Then
                lblVal.Invoke(New Action(Of Boolean, CALL_TYPE)(AddressOf DispPanelDatas), p_dropCheck, p_CallType)
                Exit Sub
            End If
            ' l_dataInfo collects a status code, and most checks raise it with Math.Max, so the
            ' largest code found this pass wins. For example, if the battery is low and the upper
            ' limit is exceeded, the larger of g_Err_BatteryLow and g_Err_UpperLimit is stored.
            l_dataInfo = 0

            ' This runs before the update check, so the averager also receives m_sglDispVal on
            ' ticks where nothing new arrived, as long as m_ValidDataCnt is positive.
            If m_ValidDataCnt > 0 Then
                m_classAve.Ave_AddVal(m_sglDispVal)
                Console.Write("Cnt:" & m_DispVal & " " & CStr(m_ValidDataCnt) & vbCrLf)
            End If

            ' Per-channel global arrays are indexed one above no_chan, so no_chan 0 reads index 1.
            l_ch = no_chan + 1
            If Not m_DataUpdate Then

                l_dataInfo = Math.Max(l_dataInfo, g_Err_DataDrop)

                ' A pending s_Err replaces the drop code outright rather than through Math.Max,
                ' and is cleared so it is reported once.
                If s_Err = 1 Then
                    l_dataInfo = g_Err_Other
                    s_Err = 0
                End If

                ' The counter grows on each consecutive missed tick and returns to 0 once data
                ' arrives. With g_intDropCnt = 3, the first two misses leave the label alone; the
                ' third paints it with the drop colour and shows "----" unless g_chk_HoldDropVal
                ' is set.
                m_DropCnt = m_DropCnt + 1
                If p_dropCheck Then
                    If m_DropCnt >= g_intDropCnt Then
                        If g_chk_HoldDropVal = 0 Then
                            If Not lblVal.Text = "----" Then
                                lblVal.Text = "----"
                            End If
                        End If

                        If Not lblVal.BackColor = g_col_DropBkCol Then
                            lblVal.BackColor = g_col_DropBkCol
                        End If
                    End If
                End If
                Console.Write("Cnt2:" & m_DispVal & vbCrLf)
                ' A dropped tick still fills the slot for g_cnt_timer with the last received
                ' values, tagged with l_dataInfo. Battery is kept in tenths, so 3.6 V is stored as
                ' 36.
                m_sglChanDatas(CInt(g_cnt_timer)) = CSng(Val(m_DispVal))
                m_byteBattery(CInt(g_cnt_timer)) = CByte(Val(m_BattLevel) * 10 Mod 256)
                m_byteRF(CInt(g_cnt_timer)) = CByte(Val(m_RFlevel) Mod 256)
                m_DataInfo(CInt(g_cnt_timer)) = l_dataInfo
                m_RecvData = Nothing
                Exit Sub
            End If
            m_DropCnt = 0

            l_sglRcvVal = CSng(Val(m_DispVal))
            ' With averaging off, the received text is shown unchanged. With averaging on and an
            ' empty averager, "----" is shown and l_DispVal keeps its default of 0 for the limit
            ' comparison below.
            If _form1.l_chkAveCal = 0 Then
                l_DispVal = l_sglRcvVal
                l_DispTxt = m_DispVal
            Else
                If m_classAve.Ave_Num > 0 Then
                    l_DispVal = m_classAve.Ave_Cal
                    m_DispAveVal = _form1.StrLimitPointFormat(l_DispVal, g_intDispPoint(no_chan + 1))
                Else
                    m_DispAveVal = "----"
                End If
                l_DispTxt = m_DispAveVal
            End If

            ' An exceeded limit colours the label only when that limit is enabled; a disabled
            ' limit falls back to the neutral colour. The max/min panel is recoloured only at the
            ' moment the label colour changes.
            If l_DispVal > g_sglUpperLimit(l_ch) Then
                If g_chkUpperLimit(l_ch) <> 0 Then
                    l_dataInfo = Math.Max(l_dataInfo, g_Err_UpperLimit)
                    If lblVal.BackColor <> g_col_UpperLimitBkCol Then
                        lblVal.BackColor = g_col_UpperLimitBkCol
                        If Not IsNothing(Me.m_MaxVal) Then
                            pnlMax.BackColor = g_col_UpperLimitBkCol
                        End If
                    End If
                Else
                    If g_chk_CompareEach <> 0 Then
                        lblVal.BackColor = g_col_MiddleBkCol
                    Else
                        lblVal.BackColor = _form1.pnlChan01.BackColor
                    End If
                End If
            ElseIf l_DispVal < g_sglLowerLimit(l_ch) Then
                If g_chkLowerLimit(l_ch) <> 0 Then
                    l_dataInfo = Math.Max(l_dataInfo, g_Err_LowLimit)
                    If lblVal.BackColor <> g_col_LowerLimitBkCol Then
                        lblVal.BackColor = g_col_LowerLimitBkCol
                        If Not IsNothing(Me.m_MinVal) Then
                            pnlMin.BackColor = g_col_LowerLimitBkCol
                        End If
                    End If
                Else
                    If g_chk_CompareEach <> 0 Then
                        lblVal.BackColor = g_col_MiddleBkCol
                    Else
                        lblVal.BackColor = _form1.pnlChan01.BackColor
                    End If
                End If
            Else
                If g_chk_CompareEach <> 0 Then
                    lblVal.BackColor = g_col_MiddleBkCol
                Else
                    lblVal.BackColor = _form1.pnlChan01.BackColor
                End If
            End If

            If l_DispTxt = "" Then
                l_DispTxt = "----"
            End If
            lblVal.Text = l_DispTxt

            ' Min and max texts are written only when they differ from what is shown.
            If Not IsNothing(Me.m_MaxVal) Then
                If Not lblMax.Text = Me.m_MaxVal Then
                    lblMax.Text = Me.m_MaxVal
                End If
            End If
            If Not IsNothing(Me.m_MinVal) Then
                If Not lblMin.Text = Me.m_MinVal Then
                    lblMin.Text = Me.m_MinVal
                End If
            End If

            ' Outside auto-unit mode the menu unit is used; in auto mode the single-letter
            ' received codes M, k and P expand to pressure units, and any other code is shown as
            ' received.
            If Not g_AutoTaniChecked(no_chan + 1) Then
                m_TaniLabel = g_strMenuTani(no_chan + 1)
            Else
                Select Case m_TaniRecv
                    Case "M"
                        l_TaniLabel = "MPa"
                    Case "k"
                        l_TaniLabel = "kPa"
                    Case "P"
                        l_TaniLabel = "Pa"
                    Case Else
                        l_TaniLabel = m_TaniRecv
                End Select
                m_TaniLabel = l_TaniLabel
            End If

            If g_strTaniComment(no_chan + 1).Length > 0 Then
                l_TaniLabel = m_TaniLabel & vbCrLf & g_strTaniComment(no_chan + 1)
            Else
                l_TaniLabel = m_TaniLabel
            End If

            lblTani.Text = l_TaniLabel

            ' A battery reading of 0 is treated as no reading: it is never flagged low and shows
            ' "----". With a limit of 3.0, a reading of 2.9 is flagged.
            If Val(m_BattLevel) <= g_sglBattLevelLimit(no_chan + 1) And Not Val(m_BattLevel) = 0 Then
                l_dataInfo = Math.Max(l_dataInfo, g_Err_BatteryLow)
                If pnlBatt.BackColor <> g_col_BattBkCol Then
                    pnlBatt.BackColor = g_col_BattBkCol
                End If
            Else
                pnlBatt.BackColor = _form1.pnlBattCh01.BackColor
            End If
            If Val(m_BattLevel) = 0 Then
                lblBattery.Text = "----"
            Else
                lblBattery.Text = m_BattLevel & "V"
            End If

            ' The RF check runs only while temperature display is off; when it is on, the same
            ' label shows temperature instead.
            If g_chk_TempDisp = 0 Then
                If Val(m_RFlevel) < g_sglRFlevelLimit Then
                    l_dataInfo = Math.Max(l_dataInfo, g_Err_RFLevelLow)
                    If pnlRf.BackColor <> g_col_RFBkCol Then
                        pnlRf.BackColor = g_col_RFBkCol
                    End If
                Else
                    pnlRf.BackColor = _form1.pnlRfLevelCh01.BackColor
                End If
            End If
            If g_chk_TempDisp <> 0 Then
                l_RFlevel = m_Temp
            Else
                l_RFlevel = m_RFlevel
            End If
            lblRFlevel.Text = l_RFlevel

            ' m_DataInfoReal keeps the code from before any s_Err override applied when the sample
            ' is recorded below.
            m_DataInfoReal = l_dataInfo
            m_DataUpdate = False

            If (g_cnt_timer > 0 AndAlso _form1.l_flgRunning <> 0) Then '最初の0x01での取得は記録しない
                m_sglChanDatas(CInt(g_cnt_timer)) = l_sglRcvVal
                m_byteBattery(CInt(g_cnt_timer)) = CByte(Val(m_BattLevel) * 10 Mod 256)
                m_byteRF(CInt(g_cnt_timer)) = CByte(Val(m_RFlevel) Mod 256)
                If s_Err = 1 Then
                    l_dataInfo = g_Err_Other
                    s_Err = 0
                End If
                m_DataInfo(CInt(g_cnt_timer)) = l_dataInfo
                ' A temperature of "-" is recorded as -999 so it stays distinct from a real
                ' reading.
                If (m_Temp = "-") Then
                    m_TempSns(CInt(g_cnt_timer)) = -999
                Else
                    m_TempSns(CInt(g_cnt_timer)) = CSng(Val(m_Temp))
                End If
            End If

        End Sub

        ''' <summary>
        ''' Each bit of p_mode resets one group of labels, copying default text and colours from the
        ''' channel-1 controls.
        ''' </summary>
        Public Sub SetFormDefaultText(ByVal p_mode As Integer)

            If (p_mode And C_VAL_BIT) <> 0 Then
                If Not g_AutoTaniChecked(no_chan + 1) Then
                    m_TaniLabel = g_strMenuTani(no_chan + 1)
                Else
                    m_TaniLabel = "-"
                End If
                lblTani.Text = GetTaniAndCommentForDisp()
                lblVal.Text = "----"
                lblVal.BackColor = _form1.lblValCh01.BackColor
            End If

            If (p_mode And C_MIN_MAX_BIT) <> 0 Then
                m_MaxVal = Nothing
                m_MinVal = Nothing
                lblMin.Text = _form1.lblMinCh01.Text
                lblMax.Text = _form1.lblMaxCh01.Text
                pnlMin.BackColor = System.Drawing.Color.White
                pnlMax.BackColor = System.Drawing.Color.White
            End If

            ' This group also resets the value label's colour, so it overlaps with C_VAL_BIT.
            If (p_mode And C_RF_BATT_BIT) <> 0 Then
                lblRFlevel.Text = _form1.lblRfLevelCh01.Text
                lblBattery.Text = _form1.lblBattCh01.Text
                lblVal.BackColor = _form1.lblValCh01.BackColor
                pnlRf.BackColor = _form1.pnlRfLevelCh01.BackColor
                pnlBatt.BackColor = _form1.pnlBattCh01.BackColor
            End If

            ' These resets run whatever p_mode is, so every call restarts drop counting and
            ' averaging, with the averager sized to g_ave_max.
            m_DropCnt = 0
            m_ValidDataCnt = 0
            m_sglDispVal = 0
            m_classAve.InitAveMax(g_ave_max)
            m_DispVal = Nothing
        End Sub
    End Class

End Class
