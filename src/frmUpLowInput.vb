' Edits per-channel limit settings (a valid mark, upper limit, lower limit, hysteresis and an
' output mark), three background colours and a send-timing choice, all held in global arrays and
' values. Load copies the globals into a ListView with one row per channel. Selecting a row copies
' its cells into the edit controls through UpdateFormItems, and edits flow back into that row
' through UpdateListViewItems. The l_nowLoading flag stops the controls' change events from
' writing back while they are being filled. Within this form the globals are written only by
' cmdOk_Click, so Cancel leaves them as they were.
Option Strict Off
Option Explicit On

Public Class frmUpLowInput
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Shared by all three colour buttons as the dialog's starting colour, so it holds the last
	''' colour picked rather than the clicked button's colour; it is the default Color until the
	''' first pick.
	''' </summary>
	Public l_BkColor As Color
	''' <summary>
	''' The row being edited, set on selection; it stays Nothing until a row is selected, and both
	''' sync methods then do nothing.
	''' </summary>
	Public l_curListViewItem As ListViewItem
	''' <summary>
	''' True while code fills the edit controls, so UpdateListViewItems returns early instead of
	''' writing half-filled values into a row.
	''' </summary>
	Private l_nowLoading As Boolean
	
	''' <summary>
	''' The valid and output cells are read back by searching for these marks, so a row counts as
	''' set when its cell contains the valid mark.
	''' </summary>
	Const C_VLD_STRING As String = "○"
	Const C_IVLD_STRING As String = "　"
	Const C_VLD_RSOUT As String = "○"
	Const C_IVLD_RSOUT As String = "－"

	Const C_CH_CLM_TOP As Integer = 0

	''' <summary>
	''' Column indexes for the mark and channel name; columns 2 to 5 are used as literal indexes
	''' elsewhere.
	''' </summary>
	Const C_CLM_CH_VALID As Integer = 0
	Const C_CLM_CH_NAME As Integer = 1
	
	Private Sub frmUpLowInput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		Dim strValid As String
		Dim li As ListViewItem
		
		l_nowLoading = True
		
		ListView1.Clear()
		
		ListView1.View = View.Details
		
		ListView1.Columns.Add("有効")
		ListView1.Columns.Add("ch番号")
		ListView1.Columns.Add("上限設定")
		ListView1.Columns.Add("下限設定")
		ListView1.Columns.Add("ﾋｽﾃﾘｼｽ")
		ListView1.Columns.Add("無線出力")
		
		ListView1.Columns(0).Width = 60
		ListView1.Columns(1).Width = 60
		ListView1.Columns(2).Width = 80
		ListView1.Columns(3).Width = 80
		ListView1.Columns(4).Width = 80
		ListView1.Columns(5).Width = 80
		
		ListView1.Columns(0).TextAlign = HorizontalAlignment.Center
		ListView1.Columns(1).TextAlign = HorizontalAlignment.Center
		ListView1.Columns(2).TextAlign = HorizontalAlignment.Center
		ListView1.Columns(3).TextAlign = HorizontalAlignment.Center
		ListView1.Columns(4).TextAlign = HorizontalAlignment.Center
		ListView1.Columns(5).TextAlign = HorizontalAlignment.Center
		
		' Rows are 0-based and the global arrays 1-based: row 0 shows "ch1" and
		' g_sglUpperLimit(1). With g_maxChannel at 0 no rows exist, and Items(0) below throws.
		For i = 0 To g_maxChannel - 1
			' Any nonzero flag shows as valid; only the upper-limit flag is read, and cmdOk_Click
			' copies the column back to both flags.
			strValid = IIf(g_chkUpperLimit(i + 1) <> 0, C_VLD_STRING, C_IVLD_STRING)
			li = New ListViewItem(strValid)
			li.SubItems.Add("ch" & Format(i + 1, ""))
			li.SubItems.Add(Format(g_sglUpperLimit(i + 1), ""))
			li.SubItems.Add(Format(g_sglLowerLimit(i + 1), ""))
			li.SubItems.Add(Format(g_sglHysteresis(i + 1), ""))
			li.SubItems.Add(IIf(g_chkValidRsOut(i + 1) <> 0, C_VLD_RSOUT, C_IVLD_RSOUT))
			ListView1.Items.Add(li)
		Next i
		
		'上限・中間・下限色表示パレットに
		cmdUpperBkCol.BackColor = g_col_UpperLimitBkCol
		cmdMiddleBkCol.BackColor = g_col_MiddleBkCol
		cmdLowerBkCol.BackColor = g_col_LowerLimitBkCol
		'送信タイミング
		If g_selMonoStickSendTiming Then
			optSendTiming1.Checked = True
			optSendTiming2.Checked = False
		Else
			optSendTiming1.Checked = False
			optSendTiming2.Checked = True
		End If
		
		'デフォルト設定
		ListView1.Items(0).Selected = True
		
		l_nowLoading = False
	End Sub
	
	Private Sub cmdAllSame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAllSame.Click
		Dim i As Integer
		Dim li As ListViewItem
		
		' Takes the values from the edit controls rather than the selected row, and overwrites
		' every row, including each channel's valid and output marks.
		If MsgBoxResult.Yes = MsgBox("現在選択中の設定を、全てのチャンネルに反映しますか？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) Then
			For i = 0 To g_maxChannel - 1
				li = ListView1.Items(i)
				li.SubItems(C_CLM_CH_VALID).Text = IIf(chkLimit.Checked, C_VLD_STRING, C_IVLD_STRING)
				li.SubItems(2).Text = txtUpperLimit.Text
				li.SubItems(3).Text = txtLowerLimit.Text
				li.SubItems(4).Text = txtHystelisis.Text
				li.SubItems(5).Text = IIf(chkRsOutput.Checked, C_VLD_RSOUT, C_IVLD_RSOUT)
				' The row is the list's own item, changed in place: putting it back at its own index
				' is refused by Mono's ListView.
				
			Next 
		End If
	End Sub
	
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Dim i As Short
		
		g_col_UpperLimitBkCol = cmdUpperBkCol.BackColor
		g_col_LowerLimitBkCol = cmdLowerBkCol.BackColor
		g_col_MiddleBkCol = cmdMiddleBkCol.BackColor

		'送信タイミング
		g_selMonoStickSendTiming = IIf(optSendTiming2.Checked, 0, 1)

		For i = 0 To g_maxChannel - 1
			Dim li As ListViewItem = ListView1.Items(i)
			' One column drives both flags, so the upper and lower limits are always enabled or
			' disabled together.
			g_chkUpperLimit(i + 1) = IIf(li.SubItems(C_CLM_CH_VALID).Text.IndexOf(C_VLD_STRING) >= 0, 1, 0)
			g_chkLowerLimit(i + 1) = g_chkUpperLimit(i + 1)
			' Val reads the leading number, as the unit and limit table does, so an empty or
			' non-numeric cell gives 0.
			g_sglUpperLimit(i + 1) = Val(li.SubItems(2).Text)
			g_sglLowerLimit(i + 1) = Val(li.SubItems(3).Text)
			g_sglHysteresis(i + 1) = Val(li.SubItems(4).Text)
			g_chkValidRsOut(i + 1) = IIf(li.SubItems(5).Text.IndexOf(C_VLD_RSOUT) >= 0, 1, 0)
		Next

		Close()
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Close()
	End Sub
	
	Private Sub ListView1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.SelectedIndexChanged
		Dim i As Integer
		
		' Clicking empty space can raise this event with nothing selected; l_curListViewItem then
		' keeps the last row.
		If ListView1.SelectedIndices.Count > 0 Then
			
			'現在選択中のアイテムを求める
			i = ListView1.SelectedItems(0).Index
			l_curListViewItem = ListView1.Items(i)
			
			'データ更新
			UpdateFormItems()
		End If
	End Sub
	
	Private Sub cmdUpperBkCol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpperBkCol.Click
		
		' Each colour button only changes its own BackColor; the globals take the colours when OK
		' is pressed.
		ColorDialog1.Color = l_BkColor
		If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			l_BkColor = ColorDialog1.Color
			cmdUpperBkCol.BackColor = l_BkColor
		End If
		
	End Sub
	
	Private Sub cmdLowerBkCol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLowerBkCol.Click
		
		ColorDialog1.Color = l_BkColor
		If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			l_BkColor = ColorDialog1.Color
			cmdLowerBkCol.BackColor = l_BkColor
		End If
		
	End Sub
	
	Private Sub cmdMiddleBkCol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMiddleBkCol.Click
		
		ColorDialog1.Color = l_BkColor
		If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			l_BkColor = ColorDialog1.Color
			cmdMiddleBkCol.BackColor = l_BkColor
		End If
		
	End Sub
	
	Private Sub txtUpperLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUpperLimit.KeyPress
		' Enter moves focus forward (upper, lower, hysteresis, then OK); leaving the box raises
		' LostFocus, which commits it to the row. Handled stops the key from reaching the box.
		If CStr(eventArgs.KeyChar) = Chr(13) Then
			eventArgs.Handled = True
			txtLowerLimit.Focus()
		End If
	End Sub
	
	Private Sub txtLowerLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLowerLimit.KeyPress
		If CStr(eventArgs.KeyChar) = Chr(13) Then
			eventArgs.Handled = True
			txtHystelisis.Focus()
		End If
	End Sub
	
	Private Sub txtHystelisis_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHystelisis.KeyPress
		If CStr(eventArgs.KeyChar) = Chr(13) Then
			eventArgs.Handled = True
			cmdOk.Focus()
		End If
	End Sub
	
	Private Sub chkLimit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLimit.CheckedChanged
		
		'設定の更新
		UpdateListViewItems()
		
	End Sub
	
	''' <summary>
	''' Writes all five edit controls into the current row, not just the one that changed, so the
	''' row always mirrors the whole edit panel.
	''' </summary>
	Private Sub UpdateListViewItems()
		Dim i As Integer

		If l_nowLoading Then
			Exit Sub
		End If
		
		If Not IsNothing(l_curListViewItem) Then
			
			' With no selection nothing is written, even if l_curListViewItem is still set.
			If ListView1.SelectedIndices.Count > 0 Then
				'現在選択中のアイテムを求める
				i = ListView1.SelectedItems(0).Index

				l_curListViewItem.SubItems(C_CLM_CH_VALID).Text = IIf(chkLimit.Checked, C_VLD_STRING, C_IVLD_STRING)
				l_curListViewItem.SubItems(2).Text = txtUpperLimit.Text
				l_curListViewItem.SubItems(3).Text = txtLowerLimit.Text
				l_curListViewItem.SubItems(4).Text = txtHystelisis.Text
				l_curListViewItem.SubItems(5).Text = IIf(chkRsOutput.Checked, C_VLD_RSOUT, C_IVLD_RSOUT)

				' The row is changed in place (see cmdAllSame_Click).
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the edit controls, the reverse of UpdateListViewItems.
	''' </summary>
	Private Sub UpdateFormItems()
		If IsNothing(l_curListViewItem) Then
			Exit Sub
		End If

		' Setting Checked below raises CheckedChanged; without this flag that handler would write
		' the row back while the text boxes still hold the previous channel's values.
		l_nowLoading = True

		' For example, the row "ch3" gives the title "ch3" followed by the fixed suffix.
		GroupBox1.Text = l_curListViewItem.SubItems(C_CLM_CH_NAME).Text & "番号設定"

		chkLimit.Checked = IIf(l_curListViewItem.SubItems(C_CLM_CH_VALID).Text.IndexOf(C_VLD_STRING) >= 0, True, False)
		txtUpperLimit.Text = l_curListViewItem.SubItems(2).Text
		txtLowerLimit.Text = l_curListViewItem.SubItems(3).Text
		txtHystelisis.Text = l_curListViewItem.SubItems(4).Text
		chkRsOutput.Checked = IIf(l_curListViewItem.SubItems(5).Text.IndexOf(C_VLD_RSOUT) >= 0, True, False)

		l_nowLoading = False

	End Sub
	
	Private Sub chkRsOutput_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRsOutput.CheckedChanged
		
		'設定の更新
		UpdateListViewItems()
	
	End Sub
	
	''' <summary>
	''' Text edits reach the row only when the box loses focus, so a value typed and never left
	''' stays out of the row.
	''' </summary>
	Private Sub txtUpperLimit_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUpperLimit.LostFocus
		'設定の更新
		UpdateListViewItems()
	End Sub
	
	Private Sub txtLowerLimit_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLowerLimit.LostFocus
		'設定の更新
		UpdateListViewItems()
	End Sub
	
	Private Sub txtHystelisis_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHystelisis.LostFocus
		'設定の更新
		UpdateListViewItems()
	End Sub
End Class
