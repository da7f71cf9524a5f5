' Holds the form's shared enums, delegates and a small event helper, plus the per-channel display
' panel's layout routine. DispPanel.SetToForm copies the position, size, border, alignment and
' font of the form's channel-1 template controls into one channel's own panel, labels and bars,
' multiplying every coordinate, size and font by a zoom factor taken from global settings. The
' channel's panel is placed in a grid by its zero-based index no_chan. For a channel below
' g_maxChannel its data arrays are sized to hold C_MAX_DATA_NUM+1 samples, and for any other
' channel they are released. The filled panel is added to the form last, and the form is kept in
' _form1.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Delegate Function RecvCallBkDelegate(p_str As String) As Integer '一般HDLC用
    Public Enum CALL_TYPE As Short '呼び出し関数の種類
        C_CALL_NON = 0 '指定なし
        C_CALL_RECV = 1 'データ受信(SRLのみ)
        C_CALL_DISP = 2 '画面表示間隔毎
    End Enum
#Region "比較出力関連"
    ''' <summary>
    ''' C_OUT_NON is -1, so it sits below the real outputs, which start at zero.
    ''' </summary>
    Public Enum COMP_OUT As Short
        C_OUT_NON = -1 '出力無し
        C_OUT_GO = 0 '正常(緑)
        C_OUT_LO = 1 '警報下限(黄色)
        C_OUT_HI = 2 '警報上限(赤)
    End Enum
    ''' <summary>
    ''' When the compare reply is sent: 0 on each display tick (MyClock), 1 on receive.
    ''' </summary>
    Public Enum MONO_STICK_SEND_TIMING As Integer
        TargetMono = 0
    End Enum
#End Region

#Region "共通受信データ入力"
    'データ受信クラス
    Delegate Function txtRecvDelegate(p_str As String, p_iTime As Integer) As Integer
    ''' <summary>
    ''' Holds no text itself; AddText only raises AddEvent with itself as sender and empty
    ''' EventArgs, so each subscriber decides what happens.
    ''' </summary>
    Public Class TextBoxExt
        Public Event AddEvent(sender As Object, e As System.EventArgs)
        Public Sub AddText()
            RaiseEvent AddEvent(Me, New System.EventArgs())
        End Sub
    End Class
    '*****スレッドセーフ呼び出し*****
    Delegate Sub SetTextCallback(ByVal [text] As String)
#End Region

    Partial Public Class DispPanel
        '1チャンネルのデーターを表示するために必要な変数を格納するクラス

        Public Sub SetToForm(ByVal frmBase As Form1)
            ' Any runtime error jumps to Err_Handler, which resumes at the statement after the one
            ' that failed, so that step is skipped and the rest of the layout still runs.
            On Error GoTo Err_Handler
            Dim srcFont As Font
            Dim iBase As Single
            ' The zoom factor is 1 above eight channels or when g_chk_ValidChanDisp is off;
            ' otherwise g_chk_ZoomPanelCh4 gives 2 for three to eight channels and 4 for one or
            ' two, e.g. g_maxChannel 2 with both flags set gives 4.
            iBase = IIf(g_maxChannel > 8, 1, _
                        IIf(g_chk_ValidChanDisp, IIf(g_maxChannel > 2, IIf(g_chk_ZoomPanelCh4, 2, 1), IIf(g_chk_ZoomPanelCh4, 4, 1)), 1))
            ' Zoomed panels are twice or four times as wide, so only four fit per row instead of
            ' eight.
            Dim iPitch As Integer = IIf(iBase > 1, 4, 8)
            ' Column is no_chan Mod iPitch and row is Int(no_chan / iPitch), with a 5-pixel gap
            ' scaled by iBase; e.g. template width 100, iBase 2, no_chan 5 gives column 1, row 1
            ' and X = template X + 105 * 2 * 1 = template X + 210.
            pnlDispPanel.Location = New Point(CInt(frmBase.pnlChan01.Location.X + (frmBase.pnlChan01.Width + 5) * iBase * (no_chan Mod iPitch)), _
                                        frmBase.pnlChan01.Location.Y + (frmBase.pnlChan01.Height + 5) * iBase * Int(no_chan / iPitch))
            pnlDispPanel.BorderStyle = frmBase.pnlChan01.BorderStyle
            ' The panel is the template panel's size times iBase, which matches the grid step used
            ' for its location.
            pnlDispPanel.Height = frmBase.pnlChan01.Size.Height * iBase
            pnlDispPanel.Width = frmBase.pnlChan01.Size.Width * iBase
            pnlDispPanel.BackColor = frmBase.pnlChan01.BackColor
            lblName.BorderStyle = frmBase.lblChanName01.BorderStyle

            ' Names are one-based and two digits, e.g. no_chan 0 gives "lblChan01".
            lblName.Name = "lblChan" & Format(no_chan + 1, "00")
            ' Only channels below g_maxChannel are active and get data buffers.
            If g_maxChannel > no_chan Then
                ' E.g. no_chan 2 with an ID of 7 in g_chan_id_list gives "ch3=007".
                lblName.Text = "ch" & Format(no_chan + 1, "#0") & "=" & Format(g_chan_id_list(no_chan), "000")
                ' ReDim Preserve gives indices 0 to C_MAX_DATA_NUM and keeps values already
                ' stored, so calling SetToForm again does not clear buffered samples.
                ReDim Preserve m_sglChanDatas(C_MAX_DATA_NUM)
                ReDim Preserve m_byteBattery(C_MAX_DATA_NUM)     '電池電圧
                ReDim Preserve m_byteRF(C_MAX_DATA_NUM)          '通信信号強度
                ReDim Preserve m_DataInfo(C_MAX_DATA_NUM) ' データの色,上下限範囲外フラグ,性格
                ReDim Preserve m_TempSns(C_MAX_DATA_NUM)
            Else
                ' An inactive channel shows "-" and its arrays are set to Nothing, so code that
                ' reads them must check for Nothing first.
                lblName.Text = "-"
                m_sglChanDatas = Nothing
                m_DataInfo = Nothing
                m_byteBattery = Nothing
                m_byteRF = Nothing
                m_TempSns = Nothing
            End If

            ' Child offsets are the template offsets times iBase, so the inner layout keeps its
            ' proportions at any zoom.
            lblName.Left = frmBase.lblChanName01.Location.X * iBase
            lblName.Top = frmBase.lblChanName01.Location.Y * iBase
            lblName.TextAlign = frmBase.lblChanName01.TextAlign
            srcFont = frmBase.lblChanName01.Font
            ' A Font built from family and size alone has regular style, so only the template's
            ' family and scaled size carry over; e.g. 9 pt at iBase 2 becomes 18 pt.
            lblName.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblName.Height = frmBase.lblChanName01.Size.Height * iBase
            lblName.Width = frmBase.lblChanName01.Size.Width * iBase
            pnlDispPanel.Controls.Add(lblName)

            lblTani.BorderStyle = frmBase.lblTaniCh01.BorderStyle
            lblTani.Name = "lblTani" & Format(no_chan + 1, "00")
            Dim strText As String
            ' The unit and comment tables are indexed from 1, hence no_chan + 1; the comment goes
            ' on a second line only when it is not empty.
            strText = g_strMenuTani(no_chan + 1) & IIf(g_strTaniComment(no_chan + 1) <> "", vbCrLf, "") & g_strTaniComment(no_chan + 1)
            lblTani.Text = strText
            lblTani.Left = frmBase.lblTaniCh01.Location.X * iBase
            lblTani.Top = frmBase.lblTaniCh01.Location.Y * iBase
            lblTani.TextAlign = frmBase.lblTaniCh01.TextAlign
            srcFont = frmBase.lblTaniCh01.Font
            lblTani.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblTani.Height = frmBase.lblTaniCh01.Size.Height * iBase
            lblTani.Width = frmBase.lblTaniCh01.Size.Width * iBase
            pnlDispPanel.Controls.Add(lblTani)

            lblVal.BorderStyle = frmBase.lblValCh01.BorderStyle
            lblVal.Name = "lblTani" & Format(no_chan + 1, "00")
            ' The value label starts with a placeholder until data is shown.
            lblVal.Text = "----"
            lblVal.Left = frmBase.lblValCh01.Location.X * iBase
            lblVal.Top = frmBase.lblValCh01.Location.Y * iBase
            lblVal.TextAlign = frmBase.lblValCh01.TextAlign
            srcFont = frmBase.lblValCh01.Font
            lblVal.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblVal.Height = frmBase.lblValCh01.Size.Height * iBase
            lblVal.Width = frmBase.lblValCh01.Size.Width * iBase
            pnlDispPanel.Controls.Add(lblVal)

            pnlMin.Left = frmBase.pnlMinCh01.Location.X * iBase
            pnlMin.Top = frmBase.pnlMinCh01.Location.Y * iBase
            pnlMin.BorderStyle = frmBase.pnlMinCh01.BorderStyle
            pnlMin.Height = frmBase.pnlMinCh01.Size.Height * iBase
            pnlMin.Width = frmBase.pnlMinCh01.Size.Width * iBase
            ' The min and max frames are always white rather than copying the template panel's
            ' colour.
            pnlMin.BackColor = System.Drawing.Color.White
            pnlDispPanel.Controls.Add(pnlMin)
            pnlMax.Left = frmBase.pnlMaxCh01.Location.X * iBase
            pnlMax.Top = frmBase.pnlMaxCh01.Location.Y * iBase
            pnlMax.BorderStyle = frmBase.pnlMaxCh01.BorderStyle
            pnlMax.Height = frmBase.pnlMaxCh01.Size.Height * iBase
            pnlMax.Width = frmBase.pnlMaxCh01.Size.Width * iBase
            pnlMax.BackColor = System.Drawing.Color.White
            pnlDispPanel.Controls.Add(pnlMax)

            'MIN枠
            lblMinFix.BorderStyle = frmBase.lblMinFixCh.BorderStyle
            lblMinFix.Name = "lblMinFix" & Format(no_chan + 1, "00")
            lblMinFix.Text = frmBase.lblMinFixCh.Text
            lblMinFix.Left = frmBase.lblMinFixCh.Location.X * iBase
            lblMinFix.Top = frmBase.lblMinFixCh.Location.Y * iBase
            lblMinFix.TextAlign = frmBase.lblMinFixCh.TextAlign
            srcFont = frmBase.lblMinFixCh.Font
            ' At iBase 1 this label uses a fixed 8.25 pt instead of the template's size; only when
            ' zoomed is the template size scaled.
            lblMinFix.Font = New Font(srcFont.FontFamily, IIf(iBase = 1, 8.25, srcFont.SizeInPoints * iBase))
            lblMinFix.Height = frmBase.lblMinFixCh.Size.Height * iBase
            lblMinFix.Width = frmBase.lblMinFixCh.Size.Width * iBase
            ' The label is placed inside pnlMin, so its scaled offsets are measured from that
            ' frame, not from the channel panel.
            pnlMin.Controls.Add(lblMinFix)
            'MAX枠
            lblMaxFix.BorderStyle = frmBase.lblMaxFixCh.BorderStyle
            lblMaxFix.Name = "lblMaxFix" & Format(no_chan + 1, "00")
            lblMaxFix.Text = frmBase.lblMaxFixCh.Text
            lblMaxFix.Left = frmBase.lblMaxFixCh.Location.X * iBase
            lblMaxFix.Top = frmBase.lblMaxFixCh.Location.Y * iBase
            lblMaxFix.TextAlign = frmBase.lblMaxFixCh.TextAlign
            srcFont = frmBase.lblMaxFixCh.Font
            lblMaxFix.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblMaxFix.Height = frmBase.lblMaxFixCh.Size.Height * iBase
            lblMaxFix.Width = frmBase.lblMaxFixCh.Size.Width * iBase
            pnlMax.Controls.Add(lblMaxFix)
            '通信強度
            pnlRf.Left = frmBase.pnlRfLevelCh01.Location.X * iBase
            pnlRf.Top = frmBase.pnlRfLevelCh01.Location.Y * iBase
            pnlRf.BorderStyle = frmBase.pnlRfLevelCh01.BorderStyle
            pnlRf.Height = frmBase.pnlRfLevelCh01.Size.Height * iBase
            pnlRf.Width = frmBase.pnlRfLevelCh01.Size.Width * iBase
            pnlRf.BackColor = frmBase.pnlRfLevelCh01.BackColor
            ' The signal and battery frames keep the template background colour, unlike the white
            ' min and max frames.
            pnlDispPanel.Controls.Add(pnlRf)
            '電池
            pnlBatt.Left = frmBase.pnlBattCh01.Location.X * iBase
            pnlBatt.Top = frmBase.pnlBattCh01.Location.Y * iBase
            pnlBatt.BorderStyle = frmBase.pnlBattCh01.BorderStyle
            pnlBatt.Height = frmBase.pnlBattCh01.Size.Height * iBase
            pnlBatt.Width = frmBase.pnlBattCh01.Size.Width * iBase
            pnlBatt.BackColor = frmBase.pnlBattCh01.BackColor
            pnlDispPanel.Controls.Add(pnlBatt)
            '通信強度枠
            lblRFlevelFix.BorderStyle = frmBase.lblRfFix.BorderStyle
            lblRFlevelFix.Name = "lblRfFix" & Format(no_chan + 1, "00")
            lblRFlevelFix.Text = frmBase.lblRfFix.Text
            lblRFlevelFix.Left = frmBase.lblRfFix.Location.X * iBase
            lblRFlevelFix.Top = frmBase.lblRfFix.Location.Y * iBase
            lblRFlevelFix.TextAlign = frmBase.lblRfFix.TextAlign
            srcFont = frmBase.lblRfFix.Font
            lblRFlevelFix.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblRFlevelFix.Height = frmBase.lblRfFix.Size.Height * iBase
            lblRFlevelFix.Width = frmBase.lblRfFix.Size.Width * iBase
            ' The fixed signal-strength caption sits inside pnlRf beside the bar added later to
            ' the same frame.
            pnlRf.Controls.Add(lblRFlevelFix)
            '電池電圧枠
            lblBatteryFix.BorderStyle = frmBase.lblBatFix.BorderStyle
            lblBatteryFix.Name = "lblBatFix" & Format(no_chan + 1, "00")
            lblBatteryFix.Text = frmBase.lblBatFix.Text
            lblBatteryFix.Left = frmBase.lblBatFix.Location.X * iBase
            lblBatteryFix.Top = frmBase.lblBatFix.Location.Y * iBase
            lblBatteryFix.TextAlign = frmBase.lblBatFix.TextAlign
            srcFont = frmBase.lblBatFix.Font
            lblBatteryFix.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblBatteryFix.Height = frmBase.lblBatFix.Size.Height * iBase
            lblBatteryFix.Width = frmBase.lblBatFix.Size.Width * iBase
            pnlBatt.Controls.Add(lblBatteryFix)
            'min出力
            lblMin.BorderStyle = frmBase.lblMinCh01.BorderStyle
            lblMin.Name = "lblRfFix" & Format(no_chan + 1, "00")
            lblMin.Text = frmBase.lblMinCh01.Text
            lblMin.Left = frmBase.lblMinCh01.Location.X * iBase
            lblMin.Top = frmBase.lblMinCh01.Location.Y * iBase
            lblMin.TextAlign = frmBase.lblMinCh01.TextAlign
            srcFont = frmBase.lblMinCh01.Font
            lblMin.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblMin.Height = frmBase.lblMinCh01.Size.Height * iBase
            lblMin.Width = frmBase.lblMinCh01.Size.Width * iBase
            ' The min output label shares pnlMin with the fixed caption added earlier, and takes
            ' its starting text from the template.
            pnlMin.Controls.Add(lblMin)
            'Max出力
            lblMax.BorderStyle = frmBase.lblMaxCh01.BorderStyle
            lblMax.Name = "lblRfFix" & Format(no_chan + 1, "00")
            lblMax.Text = frmBase.lblMaxCh01.Text
            lblMax.Left = frmBase.lblMaxCh01.Location.X * iBase
            lblMax.Top = frmBase.lblMaxCh01.Location.Y * iBase
            lblMax.TextAlign = frmBase.lblMaxCh01.TextAlign
            srcFont = frmBase.lblMaxCh01.Font
            lblMax.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblMax.Height = frmBase.lblMaxCh01.Size.Height * iBase
            lblMax.Width = frmBase.lblMaxCh01.Size.Width * iBase
            pnlMax.Controls.Add(lblMax)
            '通信強度バー
            lblRFlevel.BorderStyle = frmBase.lblRfLevelCh01.BorderStyle
            lblRFlevel.Name = "lblRfFix" & Format(no_chan + 1, "00")
            lblRFlevel.Text = frmBase.lblRfLevelCh01.Text
            lblRFlevel.Left = frmBase.lblRfLevelCh01.Location.X * iBase
            lblRFlevel.Top = frmBase.lblRfLevelCh01.Location.Y * iBase
            lblRFlevel.TextAlign = frmBase.lblRfLevelCh01.TextAlign
            srcFont = frmBase.lblRfLevelCh01.Font
            lblRFlevel.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblRFlevel.Height = frmBase.lblRfLevelCh01.Size.Height * iBase
            lblRFlevel.Width = frmBase.lblRfLevelCh01.Size.Width * iBase
            ' The signal bar starts with the template's text and size; changing it to show a level
            ' is left to other code.
            pnlRf.Controls.Add(lblRFlevel)
            '電池残量バー
            lblBattery.BorderStyle = frmBase.lblBattCh01.BorderStyle
            lblBattery.Name = "lblRfFix" & Format(no_chan + 1, "00")
            lblBattery.Text = frmBase.lblBattCh01.Text
            lblBattery.Left = frmBase.lblBattCh01.Location.X * iBase
            lblBattery.Top = frmBase.lblBattCh01.Location.Y * iBase
            lblBattery.TextAlign = frmBase.lblBattCh01.TextAlign
            srcFont = frmBase.lblBattCh01.Font
            lblBattery.Font = New Font(srcFont.FontFamily, srcFont.SizeInPoints * iBase)
            lblBattery.Height = frmBase.lblBattCh01.Size.Height * iBase
            lblBattery.Width = frmBase.lblBattCh01.Size.Width * iBase
            pnlBatt.Controls.Add(lblBattery)

            ' The panel is added to the form only after all its children are in place, so it
            ' appears fully built.
            frmBase.Controls.Add(pnlDispPanel)
            ' The form reference is stored last; since errors resume at the next statement, it is
            ' still set even if an earlier step failed.
            _form1 = frmBase
            Exit Sub
Err_Handler:
            Resume Next
        End Sub
    End Class
End Class
