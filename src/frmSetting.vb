' Loads the global settings into the dialog's controls and into private working copies on Load,
' lets the user edit them, and writes them back to the globals only when OK is clicked. Cancel
' simply closes the dialog. The checkbox handlers keep the field copies up to date, some as
' distinct bit values (1, 4, 8), and cmdOk_Click commits them. Channel IDs are edited in a local
' 32-slot copy. The main form is told to rebuild its panels when the channel count, display
' options or IDs change.
Option Explicit On
Public Class frmSetting
    ''' <summary>
    ''' Zero-based index of the chosen channel count, so it is committed as sel_chan + 1.
    ''' </summary>
    Dim sel_chan As Integer

    Private strPath As String
    ''' <summary>
    ''' Working copy of the 32 channel IDs (indices 0 to 31). It is copied from g_chan_id_list on
    ''' Load and copied back only on OK.
    ''' </summary>
    Dim l_listID(31) As Integer
    Dim l_valid_chan_disp As Integer
    Dim l_zoom_chan As Integer
    Dim l_chk_HoldDropVal As Integer
    Dim l_chk_temp_disp As Integer
    Dim l_chk_ManuSamp As Integer
    Dim l_bkColorDrop As Color
    Dim l_bkColorRF As Color
    Dim l_bkColorBatt As Color
    ''' <summary>
    ''' Set to 1 by cmdChange_Click when an ID is edited, which makes OK request a panel rebuild.
    ''' </summary>
    Dim l_ChangeInfo As Integer
    Dim l_chk_CompareEach As Integer

    Private Sub frmSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Out-of-range counts fall back to 32 so that SelectedIndex stays within 0..31. For
        ' example, a count of 0 becomes 32 and selects index 31.
        If g_maxChannel < 1 Or g_maxChannel > 32 Then g_maxChannel = 32
        cmbValidChan.SelectedIndex = g_maxChannel - 1
        sel_chan = g_maxChannel - 1

        strPath = g_strSaveDirPath

        ' The channel-count and display-layout controls are locked while the main form is
        ' monitoring or running.
        cmbValidChan.Enabled = IIf(g_frmForm1.l_flgMonitor Or g_frmForm1.l_flgRunning, False, True)
        chkValidChanDisp.Enabled = IIf(g_frmForm1.l_flgMonitor Or g_frmForm1.l_flgRunning, False, True)
        chkZoomPanelCh4.Enabled = IIf(g_frmForm1.l_flgMonitor Or g_frmForm1.l_flgRunning, False, True)
        GroupBox1.Enabled = IIf(g_frmForm1.l_flgMonitor Or g_frmForm1.l_flgRunning, False, True)

        txtBatteryLower.Text = Form1.txtBatteryLower.Text

        txtRFlimit.Text = Format(g_sglRFlevelLimit, "")

        For i As Integer = 0 To 31
            l_listID(i) = g_chan_id_list(i)
        Next

        ComboBox1.SelectedIndex = 0
        ' These globals are integers where any nonzero value means checked.
        chkValidChanDisp.Checked = IIf(g_chk_ValidChanDisp <> 0, 1, 0)
        chkZoomPanelCh4.Checked = IIf(g_chk_ZoomPanelCh4 <> 0, 1, 0)
        chkDropValHold.Checked = IIf(g_chk_HoldDropVal <> 0, 1, 0)
        chkTempDisp.Checked = IIf(g_chk_TempDisp <> 0, 1, 0)

        If chkValidChanDisp.Checked Then
            ' Locked with the valid-channel option while monitoring or running.
            chkZoomPanelCh4.Enabled = chkValidChanDisp.Enabled
        Else
            ' The zoom option is only usable while valid-channel display is on, matching
            ' chkValidChanDisp_CheckedChanged.
            chkZoomPanelCh4.Enabled = False
        End If
        ' Hold-drop is disabled only when g_chk_ManuSamp is exactly 3, not merely when either bit
        ' is set.
        If g_chk_ManuSamp = 3 Then
            chkDropValHold.Enabled = False
        Else
            chkDropValHold.Enabled = True
        End If

        txtInvalidValString.Text = g_strInvalidValString
        chkTimeSave.Checked = IIf(g_chkTimeSave, True, False)
        chkTimeMsecSave.Checked = IIf(g_chk_TimeMsecSave <> 0, True, False)

        ' Only bit 0 of g_chk_ManuSamp drives this box; cmdOk_Click preserves the other bits.
        chkManuSamp.Checked = IIf((g_chk_ManuSamp And 1), 1, 0)

        l_bkColorDrop = g_col_DropBkCol
        l_bkColorRF = g_col_RFBkCol
        l_bkColorBatt = g_col_BattBkCol
        cmdDropBkCol.BackColor = g_col_DropBkCol
        cmdRFBkCol.BackColor = g_col_RFBkCol
        cmdBattBkCol.BackColor = g_col_BattBkCol

        comboUpperLimit.SelectedIndex = g_Err_UpperLimit
        ComboLowerLimit.SelectedIndex = g_Err_LowLimit
        comboBatteryLow.SelectedIndex = g_Err_BatteryLow
        comboRfLower.SelectedIndex = g_Err_RFLevelLow
        comboDataDrop.SelectedIndex = g_Err_DataDrop
        chkSaveErrNo.Checked = IIf(g_FileSaveCSV_Err_Info <> 0, True, False)

        chkEachCompare.Checked = IIf(g_chk_CompareEach <> 0, True, False)
        chkMonitor.Checked = IIf(g_chkMonitor <> 0, True, False)

        txtRecordMax.Text = Str(g_RecordMax)
        chkFolderInFiles2man.Checked = IIf((g_FolderInFiles2man <> 0), True, False)
        chkCompactHeader.Checked = IIf((g_CompactHeader <> 0), True, False)

        ' Seeds the working copies so OK can compare them with the globals. l_chk_HoldDropVal,
        ' l_chk_ManuSamp and l_chk_CompareEach are set instead by their CheckedChanged handlers
        ' when Load checks a box. If a box stays unchecked, their default of 0 already matches.
        l_valid_chan_disp = g_chk_ValidChanDisp
        l_chk_temp_disp = g_chk_TempDisp
        l_zoom_chan = g_chk_ZoomPanelCh4
        l_ChangeInfo = 0
    End Sub

    Private Sub cmbValidChan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbValidChan.SelectedIndexChanged

        ' Ignores -1, which means no selection.
        If cmbValidChan.SelectedIndex >= 0 And cmbValidChan.SelectedIndex < 32 Then sel_chan = cmbValidChan.SelectedIndex
    End Sub

    ''' <summary>
    ''' The change test must run before the globals are overwritten below, otherwise every
    ''' comparison would see equal values and no rebuild would be requested.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        '表示チャンネル数設定
        If ((g_maxChannel <> (sel_chan + 1) Or l_valid_chan_disp <> g_chk_ValidChanDisp) _
          Or l_ChangeInfo _
          Or g_chk_TempDisp <> l_chk_temp_disp _
          Or g_chk_ZoomPanelCh4 <> l_zoom_chan _
            ) Then g_frmForm1.l_Change_Disp_Panels = 1

        For i As Integer = 0 To 31
            g_chan_id_list(i) = l_listID(i)
        Next

        g_strSaveDirPath = strPath
        ' Val turns non-numeric text into 0, Int drops the fraction and Mod keeps the count below
        ' 1000. For example, "1234.7" becomes 1234, which becomes 234.
        Form1.txtDropCnt.Text = Format(Int(Val(txtDropCnt.Text) Mod 1000), "")
        Form1.txtBatteryLower.Text = Format(Val(txtBatteryLower.Text))
        g_sglRFlevelLimit = Val(txtRFlimit.Text)
        g_strInvalidValString = txtInvalidValString.Text
        g_chkTimeSave = IIf(chkTimeSave.Checked, 1, 0)
        g_maxChannel = sel_chan + 1
        g_chk_ValidChanDisp = l_valid_chan_disp
        g_chk_ZoomPanelCh4 = l_zoom_chan
        g_chk_HoldDropVal = l_chk_HoldDropVal
        g_chk_TempDisp = l_chk_temp_disp
        g_chk_TimeMsecSave = IIf(chkTimeMsecSave.Checked, 1, 0)
        ' The mask 65534 clears bit 0 and keeps bits 1 to 15, then the checkbox bit is ORed in.
        ' For example, a global of 3 with the box unchecked becomes 2.
        g_chk_ManuSamp = (g_chk_ManuSamp And 65534) Or (l_chk_ManuSamp)

        g_Err_UpperLimit = comboUpperLimit.SelectedIndex
        g_Err_LowLimit = ComboLowerLimit.SelectedIndex
        g_Err_BatteryLow = comboBatteryLow.SelectedIndex
        g_Err_RFLevelLow = comboRfLower.SelectedIndex
        g_Err_DataDrop = comboDataDrop.SelectedIndex
        g_FileSaveCSV_Err_Info = IIf(chkSaveErrNo.Checked, 1, 0)

        g_chk_CompareEach = l_chk_CompareEach
        g_chkMonitor = IIf(chkMonitor.Checked, 1, 0)
        Dim dblRecordMax As Double = Val(txtRecordMax.Text)
        ' Clamps the record limit to 1..C_MAX_DATA_NUM, so empty or non-numeric text (Val gives 0)
        ' becomes 1.
        If dblRecordMax < 1 Then dblRecordMax = 1 Else If dblRecordMax > C_MAX_DATA_NUM Then dblRecordMax = C_MAX_DATA_NUM
        g_RecordMax = dblRecordMax
        g_FolderInFiles2man = IIf(chkFolderInFiles2man.Checked, 1, 0)
        g_CompactHeader = IIf(chkCompactHeader.Checked, 1, 0)
        Me.Close()
        g_col_DropBkCol = l_bkColorDrop
        g_col_RFBkCol = l_bkColorRF
        g_col_BattBkCol = l_bkColorBatt

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim idx As Integer
        idx = ComboBox1.SelectedIndex
        ' Shows the stored ID for the selected slot so it can be edited and applied with
        ' cmdChange.
        If idx >= 0 And idx <= 31 Then txtID.Text = Format(l_listID(idx), "")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim idx As Integer
        idx = ComboBox1.SelectedIndex
        If idx >= 0 And idx <= 31 Then l_listID(idx) = Val(txtID.Text)
    End Sub

    Private Sub cmdChange_Click(sender As Object, e As EventArgs) Handles cmdChange.Click
        Dim idx As Integer
        idx = ComboBox1.SelectedIndex
        If idx >= 0 And idx <= 31 Then
            ' Val reads only the leading number, so "12abc" stores 12 and "abc" stores 0.
            l_listID(idx) = Val(txtID.Text)
            l_ChangeInfo = 1
        End If
    End Sub

    Private Sub chkValidChanDisp_CheckedChanged(sender As Object, e As EventArgs) Handles chkValidChanDisp.CheckedChanged
        l_valid_chan_disp = IIf(chkValidChanDisp.Checked, 1, 0)
        ' Disabling the zoom box does not uncheck it, so l_zoom_chan keeps its last value and is
        ' still committed on OK.
        If l_valid_chan_disp Then chkZoomPanelCh4.Enabled = True Else chkZoomPanelCh4.Enabled = False
    End Sub

    Private Sub chkZoomPanelCh4_CheckedChanged(sender As Object, e As EventArgs) Handles chkZoomPanelCh4.CheckedChanged
        ' Zoom is stored as 8 and hold-drop as 4, distinct bit values rather than 1.
        l_zoom_chan = IIf(chkZoomPanelCh4.Checked, 8, 0)
    End Sub

    Private Sub chkDropValHold_CheckedChanged(sender As Object, e As EventArgs) Handles chkDropValHold.CheckedChanged
        l_chk_HoldDropVal = IIf(chkDropValHold.Checked, 4, 0)
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole value.
    ''' </summary>
    Private Sub txtDropCnt_GotFocus(sender As Object, e As EventArgs) Handles txtDropCnt.GotFocus
        txtDropCnt.Focus()
        txtDropCnt.SelectAll()

    End Sub

    Private Sub txtBatteryLower_GotFocus(sender As Object, e As EventArgs) Handles txtBatteryLower.GotFocus
        txtBatteryLower.Focus()
        txtBatteryLower.SelectAll()
    End Sub

    Private Sub txtRFlimit_Enter(sender As Object, e As EventArgs) Handles txtRFlimit.Enter
        txtRFlimit.Focus()
        txtRFlimit.SelectAll()
    End Sub

    Private Sub txtID_Enter(sender As Object, e As EventArgs)
        txtID.Focus()
        txtID.SelectAll()
    End Sub

    Private Sub cmdMyDocument_Click(sender As Object, e As EventArgs) Handles cmdMyDocument.Click
        Dim str_dir As String
        Dim idx As Integer

        ' Keeps only the last folder name of the current save path and places it under the user's
        ' Documents folder. For example, "D:\data\run1" becomes Documents\run1. Only strPath
        ' changes, and it is committed on OK.
        idx = g_strSaveDirPath.LastIndexOf("\")
        If idx >= 0 Then str_dir = g_strSaveDirPath.Substring(idx + 1) Else str_dir = g_strSaveDirPath
        strPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & str_dir
    End Sub

    Private Sub cmdColorSet_Click(sender As Object, e As EventArgs) Handles cmdDropBkCol.Click
        ' The dialog opens on the working color. The chosen color updates only the working copy
        ' and the button, not the global.
        ColorDialog1.Color = l_bkColorDrop
        If (ColorDialog1.ShowDialog() = DialogResult.OK) Then
            l_bkColorDrop = ColorDialog1.Color
            cmdDropBkCol.BackColor = l_bkColorDrop
        End If
    End Sub

    Private Sub cmdRFBkCol_Click(sender As Object, e As EventArgs) Handles cmdRFBkCol.Click
        ColorDialog1.Color = l_bkColorRF
        If (ColorDialog1.ShowDialog() = DialogResult.OK) Then
            l_bkColorRF = ColorDialog1.Color
            cmdRFBkCol.BackColor = l_bkColorRF
        End If
    End Sub

    Private Sub cmdBattBkCol_Click(sender As Object, e As EventArgs) Handles cmdBattBkCol.Click
        ColorDialog1.Color = l_bkColorBatt
        If (ColorDialog1.ShowDialog() = DialogResult.OK) Then
            l_bkColorBatt = ColorDialog1.Color
            cmdBattBkCol.BackColor = l_bkColorBatt
        End If
    End Sub

    Private Sub cmdAllColDefault_Click(sender As Object, e As EventArgs) Handles cmdAllColDefault.Click
        System.Media.SystemSounds.Asterisk.Play()
        If (MsgBox("警告表示色、上限・下限警告表示色を含めて、全てデフォルトに設定しますが、よろしいですか？", vbOKCancel + vbQuestion, Nothing) = MsgBoxResult.Ok) Then
            ' Unlike the single-color buttons, this writes the globals directly, including the
            ' upper and lower limit colors. These therefore take effect whether the dialog then
            ' closes with OK or Cancel.
            g_col_DropBkCol = Color.Yellow
            g_col_BattBkCol = Color.Yellow
            g_col_RFBkCol = Color.Yellow
            g_col_UpperLimitBkCol = Color.Red
            g_col_LowerLimitBkCol = Color.Orange
            ' Working copies and buttons are resynced so a later OK commits the defaults rather
            ' than the older working colors.
            l_bkColorDrop = g_col_DropBkCol
            l_bkColorRF = g_col_RFBkCol
            l_bkColorBatt = g_col_BattBkCol
            cmdDropBkCol.BackColor = g_col_DropBkCol
            cmdRFBkCol.BackColor = g_col_RFBkCol
            cmdBattBkCol.BackColor = g_col_BattBkCol
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs)
    End Sub

    Private Sub txtDropCnt_TextChanged(sender As Object, e As EventArgs) Handles txtDropCnt.TextChanged

    End Sub

    Private Sub txtDropCnt_Enter(sender As Object, e As EventArgs) Handles txtDropCnt.Enter
        txtDropCnt.Focus()
        txtDropCnt.SelectAll()
    End Sub

    Private Sub chkTempDisp_CheckedChanged(sender As Object, e As EventArgs) Handles chkTempDisp.CheckedChanged
        l_chk_temp_disp = IIf(chkTempDisp.Checked, 1, 0)
    End Sub

    ''' <summary>
    ''' Holds bit 0 of the manual sampling setting, merged into g_chk_ManuSamp on OK.
    ''' </summary>
    Private Sub chkManuSamp_CheckedChanged(sender As Object, e As EventArgs) Handles chkManuSamp.CheckedChanged
        l_chk_ManuSamp = IIf(chkManuSamp.Checked, 1, 0)
    End Sub

    Private Sub chkEachCompare_CheckedChanged(sender As Object, e As EventArgs) Handles chkEachCompare.CheckedChanged
        ' Committed to g_chk_CompareEach only on OK.
        l_chk_CompareEach = IIf(chkEachCompare.Checked, 1, 0)
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
