' Holds one channel's on-screen panel (labels and sub-panels for value, unit, min/max, RF level
' and battery) together with the latest readings received for that channel. SetPanelDatas takes
' each reading and scales and clips it using per-channel global settings. It then formats the
' value, folds it into the running minimum and maximum, and redraws through DispPanelDatas when
' monitoring is on. The unit helpers join the stored unit label with the channel's unit comment,
' one form for files and one for the screen. _form1 must be assigned before readings arrive,
' because formatting and the monitor check go through it.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Management
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Partial Public Class DispPanel
        Public pnlDispPanel As New Panel
        Public lblName As Label
        Public lblTani As Label
        Public lblVal As Label
        Public lblMin As Label
        Public lblMax As Label
        Public lblMinFix As Label
        Public lblMaxFix As Label
        Public lblRFlevel As Label
        Public lblBattery As Label
        Public lblRFlevelFix As Label
        Public lblBatteryFix As Label
        Public pnlMin As Panel
        Public pnlMax As Panel
        Public pnlRf As New Panel
        Public pnlBatt As New Panel
        Public _form1 As Form1
        Dim no_chan As Integer
        Public m_DispVal As String
        Public m_RecvData As String             ';2016.8.23
        Dim m_sglDispVal As Single
        Dim m_clip As Single
        Dim m_ValidDataCnt As Integer
        Dim m_TaniRecv As String
        Dim m_TaniLabel As String
        Dim m_AG As String
        Dim m_MaxVal As String
        Dim m_MinVal As String
        Dim m_RFlevel As String
        Dim m_Temp As String
        Dim m_BattLevel As String
        Dim m_DataUpdate As Boolean
        Dim m_LogTime As Date                   ';2016.8.23
        Dim m_DropCnt As Long                   ';2016.8.23
        Dim m_DataInfoReal As Integer           ';2016.8.23
        Dim m_classAve As New classAve
        Dim m_DispAveVal As String              ';2016.8.23
        Public m_sglChanDatas() As Single
        Public m_byteBattery() As Byte
        Public m_byteRF() As Byte
        Public m_DataInfo() As Integer
        Public m_TempSns() As Single
        Public m_DataNum As Integer
        Public m_ZB_RecvData As String             ';2018.9.28
        Public m_old_CompOut As COMP_OUT = COMP_OUT.C_OUT_NON     'changed from box to chan 2016.8.23
        ''' <summary>
        ''' Powers of two, so the flags can be combined and tested separately with And.
        ''' </summary>
        Public Const C_VAL_BIT As Integer = 1
        Public Const C_MIN_MAX_BIT As Integer = 2
        Public Const C_RF_BATT_BIT As Integer = 4
        Public Const C_ALL_BITS As Integer = 7      ' C_VAL_BIT + C_MIN_MAX_BIT + C_RF_BATT_BIT
        ''' <summary>
        ''' CInt turns p_no into the channel number. The scale arrays are indexed by it directly,
        ''' while the factor, offset, decimal-point and unit-comment arrays use it plus one.
        ''' </summary>
        Public Sub New(ByVal p_no As Object)
            lblName = New Label
            lblTani = New Label
            lblVal = New Label
            lblMin = New Label
            lblMax = New Label
            lblMaxFix = New Label
            lblMinFix = New Label
            pnlMin = New Panel
            pnlMax = New Panel
            lblRFlevel = New Label
            lblBattery = New Label
            lblRFlevelFix = New Label
            lblBatteryFix = New Label
            pnlRf = New Panel
            pnlBatt = New Panel
            no_chan = CInt(p_no)
        End Sub
        Public Sub SetPanelDatas(ByVal p_DispVal As String,
                             ByVal p_Tani As String,
                             ByVal p_RfLevel As String,
                             ByVal p_BattLevel As String,
                            ByVal p_Temp As String,
                             ByVal p_CallType As CALL_TYPE,
                             ByVal p_AG As String)      'call type added 2016.5.27
            Dim strTempVal As String
            Dim No As Integer
            'スケール設定がない場合を考慮 2011.2.9
            'changed from reg_number to no_chan
            If (g_sglKeisuVal(no_chan + 1) = 1.0F And _
                g_sglOff1Val(no_chan + 1) = 0.0F And _
                        g_sglOff2Val(no_chan + 1) = 0.0F And _
                                g_intDispPoint(no_chan + 1) = -1) Then
                m_DispVal = p_DispVal
                m_sglDispVal = CSng(m_DispVal)
            Else
                No = g_intDispPoint(no_chan + 1)
                ' Linear scaling is (raw + first offset) * factor + second offset. For example,
                ' raw 10 with offsets 2 and 1 and factor 0.5 gives (10 + 2) * 0.5 + 1 = 7. Val
                ' reads only the leading number, so non-numeric text counts as 0.
                m_sglDispVal = CSng((Val(p_DispVal) + g_sglOff1Val(no_chan + 1)) * g_sglKeisuVal(no_chan + 1) + g_sglOff2Val(no_chan + 1))
                If (g_sglScaleMax(no_chan) <> 0 Or _
            g_sglScaleMin(no_chan) <> 0) Then 'スケール0の場合 2011.5.23
                    If (g_chkRadioBotton(no_chan) = 0) Then
                        ' The floor sits one thousandth of the span below the scale minimum. With
                        ' min 0 and max 100, clip = 0 - 100/1000 = -0.1, so -5 is shown as -0.1.
                        ' It applies only when a scale is set and the radio setting is 0, and
                        ' values above the maximum are not limited.
                        m_clip = g_sglScaleMin(no_chan) - (g_sglScaleMax(no_chan) - g_sglScaleMin(no_chan)) / 1000
                        If (m_sglDispVal < m_clip) Then
                            m_sglDispVal = m_clip
                        End If
                    End If
                End If
                ' Both p_DispVal and m_DispVal take the formatted text, so the min/max comparison
                ' below uses the displayed value.
                strTempVal = _form1.StrLimitPointFormat(m_sglDispVal, No)
                p_DispVal = strTempVal
                m_DispVal = strTempVal
                Debug.Print(m_DispVal)
            End If
            m_ValidDataCnt += 1
            m_TaniRecv = p_Tani
            m_AG = p_AG
            ' The first reading sets both extremes. Later readings replace them only when their
            ' Val is strictly greater or smaller, so ties keep the earlier text.
            If (IsNothing(m_MaxVal)) Then
                m_MaxVal = p_DispVal
            ElseIf (Val(m_MaxVal) < Val(p_DispVal)) Then
                m_MaxVal = p_DispVal
            End If
            If (IsNothing(m_MinVal)) Then
                m_MinVal = p_DispVal
            ElseIf (Val(m_MinVal) > Val(p_DispVal)) Then
                m_MinVal = p_DispVal
            End If
            m_RFlevel = p_RfLevel
            ' A temperature of "-" (none received) is kept as it is; any other text with no leading
            ' number becomes 0.00.
            m_Temp = IIf(p_Temp = "-", p_Temp, Format(Val(p_Temp), "##0.00"))
            m_BattLevel = p_BattLevel
            ' Marks the channel as holding fresh data and records the local arrival time.
            m_DataUpdate = True
            m_LogTime = Now    ';2016.8.23(現在の日時を設定)
            Console.Write("m_DispVal:" & m_DispVal & "  ")
            ' The panel is redrawn right away only while the form's monitor flag is nonzero.
            If _form1.l_flgMonitor <> 0 Then
                DispPanelDatas(False, CALL_TYPE.C_CALL_RECV)
            End If
            If (g_chk_CompareEach And 1) <> 0 Then
            End If
        End Sub


        Public Sub SetCompareData()
        End Sub

        ''' <summary>
        ''' Returns the unit label, followed by ";" and the channel's unit comment when that comment
        ''' is non-empty.
        ''' </summary>
        Public Function GetTaniAndCommentForFile() As String
            If g_strTaniComment(no_chan + 1).Length > 0 Then
                GetTaniAndCommentForFile = m_TaniLabel + ";" + g_strTaniComment(no_chan + 1)
            Else
                GetTaniAndCommentForFile = m_TaniLabel
            End If
        End Function
        ''' <summary>
        ''' Same as the file form, but puts the comment on a new line with CRLF.
        ''' </summary>
        Public Function GetTaniAndCommentForDisp() As String
            If g_strTaniComment(no_chan + 1).Length > 0 Then
                GetTaniAndCommentForDisp = m_TaniLabel + vbCrLf + g_strTaniComment(no_chan + 1)
            Else
                GetTaniAndCommentForDisp = m_TaniLabel
            End If
        End Function

    End Class


End Class
