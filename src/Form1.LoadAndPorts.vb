' Sets up the main monitor form at startup and opens and closes the serial ports for a measurement
' or a monitor-only session. Form1_Load sets the title and default baud rates and fills the input
' COM menu through CommNameSearchAndMenuSet with Menu_CommNameSet as the callback. It then calls
' Form1_Setup_Menu, which loads the INI settings and applies them to the menus and controls.
' cmdOpen_Click and cmdClose_Click start and end a measurement run, and cmdMonitor_Click toggles a
' monitor session using its button Tag as the state. Each opens SerialPort1 on g_strComPortName
' and, when g_chk_CompareEach is set, SerialPort2 on g_strComPortOutName. The click handlers rely
' on l_flgMonitor, l_flgRunning, g_menu and g_menuCount, which are set during setup.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public com_name As String = ""
    Public Mode2_flg As Boolean = False
    Public l_bTextChanged As Boolean = False
    Public sum_e As Boolean = False
    ''' <summary>
    ''' Holds 32 slots, indexes 0 to 31. The loops below touch only the first g_maxChannel of them.
    ''' </summary>
    Public objDispPanel(31) As DispPanel

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmds() As String
        ' The global form reference is set before anything else, so code reached from the later
        ' calls can already use it.
        g_frmForm1 = Me

        Me.Text = "KRONEモニタソフト-MW(V" & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & ")"
        cmds = Environment.GetCommandLineArgs '今回起動されたコマンドラインの一覧を取得する
        ' Element 0 is the executable path, so a first real argument exists only when the length
        ' is above 1. It is appended straight onto the title with no separator.
        If cmds.Length > 1 Then '文字列配列Cmdsの要素数を調べる
            '1つ目の引数を調べる
            Me.Text = Me.Text & cmds(1)
        End If
        l_strBaudRate = "115200"
        l_strOutBaudRate = "115200"

        Dim rc As Integer
        ' The callback receives a menu number and a port name for each item to set. Only a return
        ' of 0 is tested, and it leaves both start buttons disabled.
        rc = CommNameSearchAndMenuSet(AddressOf Menu_CommNameSet)

        If rc = 0 Then
            Me.cmdOpen.Enabled = False
            Me.cmdMonitor.Enabled = False
        End If

        ' The path is built from the current working directory, not the executable's folder, so
        ' starting the program from another directory reads a different INI file.
        g_ini_Filename = Environment.CurrentDirectory & "\" & C_INI_FILE_PATH ' イニシャライズ(設定)ファイル

        ' Setting this flag makes Form1_Setup_Menu build the display panels through
        ' SetDispPanelObj. Setup clears it again at its end.
        l_Change_Disp_Panels = 1

        Call Form1_Setup_Menu()


    End Sub

    Private Sub Form1_Setup_Menu()

        Dim rc As Integer

        ' The INI is read first because every step below applies the globals it fills in.
        Call GetProfileDatas(Me, Environment.CurrentDirectory & "\" & C_INI_FILE_PATH) 'INIファイルから設定を読み込み

        rc = CommNameSearchAndMenuSet(AddressOf Menu_CommNameSet_Out)

        If g_chk_TempDisp <> 0 Then
            Me.lblRfFix.Text = "  Temp"
        Else
            Me.lblRfFix.Text = "RF Level"
        End If

        ' The menu item is enabled only for a single channel. With several channels, any sampling
        ' setting containing "連続" is replaced by "1 sec".
        If g_maxChannel <> 1 Then
            Me.ToolStripMenuItem6.Enabled = False
            If g_strMenuSamp.IndexOf("連続") >= 0 Then
                g_strMenuSamp = "1 sec"
            End If  'g_strMenuSamp.IndexOf("連続")

        Else
            Me.ToolStripMenuItem6.Enabled = True
        End If

        ' A value of 3 forces 0.1 sec sampling and a hold-drop value of 1, and disables the
        ' sampling menu, overriding whatever the INI gave.
        If g_chk_ManuSamp = 3 Then
            g_strMenuSamp = "0.1 sec"
            g_chk_HoldDropVal = 1
            Call SamplingMenu_Enabled(False)
        End If
        ' Bit 1 shows the mode item and the manual button, and bit 2 picks manual over automatic.
        ' For example, a value of 2 checks manual but leaves the button hidden.
        Me.ModeOToolStripMenuItem.Visible = IIf(g_chk_ManuSamp And 1, True, False)       '手動サンプリングチェック
        Me.自動サンプリングToolStripMenuItem.Checked = IIf(g_chk_ManuSamp And 2, False, True)
        Me.手動サンプリングToolStripMenuItem.Checked = IIf(g_chk_ManuSamp And 2, True, False)
        Me.btnManuSmp.Visible = IIf(g_chk_ManuSamp And 1, True, False)  '手動サンプリングボタン見える。
        ' The button stays disabled here. cmdOpen_Click enables it only when both bits are set.
        Me.btnManuSmp.Enabled = False                                   '手動サンプリングボタン使用不可
        Call SearchComMenuSelected(g_strComPortName) 'COM INI設定
        ' The output menu disables the item matching the input port so the same port cannot be
        ' chosen for both. Selection of the output port comes after that.
        Call SearchComOutMenuDisable(g_strComPortName) 'COM INI設定
        Call SearchComOutMenuSelected(g_strComPortOutName) 'COM INI設定

        If g_chk_CompareEach Then   'クール毎比較=　{する}

            ' In the reverse direction, the input menu disables the port already used for
            ' comparator output.
            Call SearchComMenuDisable(g_strComPortOutName) 'COM INI設定

        End If  'クール毎比較=　{する}

        If l_Change_Disp_Panels Then SetDispPanelObj()

        l_flgMonitor = 0
        l_flgRunning = 0
        Me.txtRFlimit.Text = Format(g_sglRFlevelLimit)
        ' The averaging flag is forced to 0, so chkDispType always starts unchecked whatever was
        ' saved.
        l_chkAveCal = 0         'm_CB_DIV
        Me.chkDispType.Checked = IIf(l_chkAveCal, True, False)
        Me.lbl_ave_max.Text = Format(g_ave_max)
        ' Both calls receive g_strMenuSamp after the overrides above.
        Call SetSamplingMenu(g_strMenuSamp)
        Call SetSamplingMSEC(g_strMenuSamp)
        Me.txtDropCnt.Text = Format(g_intDropCnt)
        Me.lblValidChan.Text = Format(g_maxChannel)
        ' Val returns 0 for a non-numeric level. Only a positive level checks debug and makes the
        ' window resizable.
        If Val(g_strDebugLevel) > 0 Then  'INI File
            Me.chkDebug.Checked = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        End If  'Val(g_strDebugLevel) > 0


        Dim i As Int16
        Dim i2 As Integer
        ' The file name box shows the part after the last backslash. For example,
        ' "C:\data\run.csv" gives index 7 and the text "run.csv". With no backslash the index is
        ' -1 and the whole string is used.
        i2 = g_strSaveDirPath.LastIndexOf("\"c)
        If i2 < g_strSaveDirPath.Length Then
            Me.txtFileName.Text = g_strSaveDirPath.Substring(i2 + 1)
        Else
            Me.txtFileName.Text = "TestDayo.csv"
        End If

        ' Five extension slots, 0 to 4, are checked. Empty ones add no menu item.
        For i = 0 To 4
            If g_strUnitExt(i) <> "" Then
                Call SetExtItemMenu(i, g_strUnitExt(i), True)
            End If  'g_strUnitExt(i) <> ""
        Next

        If g_strMenuTani(0) = "" Then g_strMenuTani(0) = "自動"
        Call SetTaniMenu(g_strMenuTani(0))

        Call SetCompareMode()

        If g_chkMonitor Then  'INI File
            Me.cmdMonitor.Visible = True  '開始→
        Else
            Me.cmdMonitor.Visible = False  'モニタ開始(S)
        End If  'g_chkMonitor

        ' The system menu handle and item count are cached here. The click handlers grey and
        ' re-enable item g_menuCount - 1 by position, so the count must be read after the menu is
        ' final.
        g_menu = GetSystemMenu(Me.Handle, False)
        g_menuCount = GetMenuItemCount(g_menu)

        l_Change_Disp_Panels = 0

    End Sub

    Private Sub cmdMonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMonitor.Click
        ' Shift_JIS is passed to both port opens, so text on both lines uses that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")


        ' A Tag of Nothing means monitoring is stopped and "1" means it is running. The same
        ' button both starts and stops the session.
        If IsNothing(Me.cmdMonitor.Tag) Then

            For i As Integer = 0 To objDispPanel.Count - 1
                ' Only panels below g_maxChannel are reset. For example, with 4 channels indexes 0
                ' to 3 are reset, and all bits are cleared for monitoring.
                If i > g_maxChannel - 1 Then
                Else
                    objDispPanel(i).SetFormDefaultText(DispPanel.C_ALL_BITS)
                End If
            Next

            If g_chk_CompareEach Then   'クール毎比較=　{する}
                ' A failure on the comparator port only shows a message. Monitoring still goes on
                ' to open the main port.
                If modSerial2Open(SerialPort2, g_strComPortOutName, Val(l_strOutBaudRate), enc) = 0 Then

                Else
                    'ポートオープン失敗時の処理
                    MsgBox("コンパレータ出力のポートがOpenできません。", MsgBoxStyle.Information + vbOKCancel, Nothing)
                End If
            End If  'クール毎比較=　{する}

            ' A return of 0 from the open is treated as success. Only then are Tag, l_flgMonitor
            ' and the menus switched to the monitoring state.
            If modSerialOpen(SerialPort1, g_strComPortName, Val(l_strBaudRate), enc) = 0 Then

                txtRecv_AppendText("" & "SerialOpen 成功(" & g_strComPortName & ")", 0)
                Me.cmdClose.Enabled = False
                Me.cmdOpen.Enabled = False
                Me.cmdMonitor.Text = "モニタ停止(&M)"
                Me.cmdMonitor.Tag = "1"

                l_flgMonitor = 1

                Call ExecMenuControl(False)
                ' The last system-menu item is greyed out by position. DrawMenuBar repaints the
                ' menu so the change shows.
                EnableMenuItem(g_menu, g_menuCount - 1, MF_BYPOSITION Or MF_GRAYED)     '新規Colオフ
                DrawMenuBar(Me.Handle)
            Else
                'ポートオープン失敗時の処理
                If SerialPort2.IsOpen Then
                    ' When the main port fails, a comparator port opened just above is closed so
                    ' it is not left open. The Tag stays Nothing, so the next click tries to start
                    ' again.
                    modSerial2Close(SerialPort2)
                End If  'SerialPort2.IsOpen
            End If

        Else

            ' The Tag and caption are reset before the close is tried, so the button returns to
            ' its start state even when the close fails.
            Me.cmdMonitor.Tag = Nothing
            Me.cmdMonitor.Text = "モニタ開始(&M)"
            If modSerialClose(SerialPort1) = 0 Then

                ' Open is enabled again, but Close stays disabled because no measurement run is
                ' active.
                Me.cmdOpen.Enabled = True
                Me.cmdClose.Enabled = False
                txtRecv_AppendText("" & "Close 成功" & vbCrLf, 0)

            Else
                txtRecv_AppendText("" & "Close 失敗" & vbCrLf, 0)
            End If 'modSerialClose(SerialPort1)

            ' Menus and the system menu item are restored whatever the close result was.
            Call ExecMenuControl(True)
            ' This turns the last system-menu item back on.
            EnableMenuItem(g_menu, g_menuCount - 1, MF_BYPOSITION Or MF_ENABLED)     '新規Colオン
            DrawMenuBar(Me.Handle)

            If SerialPort2.IsOpen Then
                modSerial2Close(SerialPort2)
            End If  'SerialPort2.IsOpen

            l_flgMonitor = 0

        End If

    End Sub

    Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        Dim enc As System.Text.Encoding
        Dim i As Integer
        Dim Comp_OpenErr As Boolean

        ' With file saving off, the user is only told. The run still starts.
        If chkFileSave.Checked = False Then
            MsgBox("測定データ保存を無効で測定開始します。", MsgBoxStyle.Information)       '測定データ保存を無効にして測定開始しました。
        End If

        enc = System.Text.Encoding.GetEncoding("shift_jis")

        For i = 0 To objDispPanel.Count - 1
            If i > g_maxChannel - 1 Then
            Else
                ' Only the value and RF/battery parts are cleared, unlike the monitor start, which
                ' clears all bits.
                objDispPanel(i).SetFormDefaultText(DispPanel.C_VAL_BIT Or DispPanel.C_RF_BATT_BIT)
            End If
        Next

        If g_chk_CompareEach Then   'クール毎比較=　{する}

            ' An empty output port name counts as an open failure, the same as a failed open.
            If g_strComPortOutName <> "" Then

                If modSerial2Open(SerialPort2, g_strComPortOutName, Val(l_strOutBaudRate), enc) = 0 Then
                Else
                    Comp_OpenErr = True
                End If

            Else
                Comp_OpenErr = True
            End If

            ' The message is informational only. The measurement continues without comparator
            ' output.
            If Comp_OpenErr Then
                'ポートオープン失敗時の処理
                MsgBox("コンパレータ出力のポートがOpenできません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Nothing)
            End If
        End If  'クール毎比較=　{する}


        If modSerialOpen(SerialPort1, g_strComPortName, Val(l_strBaudRate), enc) = 0 Then
            ' ReDim discards earlier data and makes C_MAX_DATA_NUM + 1 slots, 0 to C_MAX_DATA_NUM.
            ' Slot 0 holds the run's start time.
            ReDim l_dateTimeDatas(C_MAX_DATA_NUM) '測定データ格納配列(Record数)

            l_dateTimeDatas(0) = Now
            l_flgRunning = 1
            g_intFileCnt = 0

            lblStartTime.Tag = l_dateTimeDatas(0)
            ' Milliseconds are appended only when g_chk_TimeMsecSave is set. For example, a start
            ' 45 ms into a second gets ".045".
            lblStartTime.Text = Format(lblStartTime.Tag, "yyy/MM/dd HH:mm:ss") & IIf(g_chk_TimeMsecSave, "." & Format(lblStartTime.Tag.Millisecond, "000"), "")
            txtRecv_AppendText("" & "SerialOpen 成功(" & g_strComPortName & ")", 0)

            DispTimerStart()

            Me.cmdClose.Enabled = True
            Me.cmdOpen.Enabled = False
            Me.cmdMonitor.Enabled = False

            Call EnableMenuItem(g_menu, g_menuCount - 1, MF_BYPOSITION Or MF_GRAYED)      '新規Colオフ
            Call DrawMenuBar(Me.Handle)
            Call ExecMenuControl(False)

            ' Both bits must be set for manual sampling. For example, with g_cnt_timer at 0, a
            ' record is saved for index 0, the counter becomes 1, and slot 1 gets the start time.
            If (g_chk_ManuSamp And 3) = 3 Then
                btnManuSmp.Enabled = True
                l_sampling_update = 1
                SaveMeasureDatas(g_cnt_timer, g_cnt_timer, g_CompactHeader)      '自動サンプリング用
                g_cnt_timer += 1
                l_dateTimeDatas(g_cnt_timer) = l_dateTimeDatas(0)
            Else
                btnManuSmp.Enabled = False
            End If

            com_txtDebug("[測定開始]")
        Else
            'ポートオープン失敗時の処理

            If SerialPort2.IsOpen Then
                ' When the main port fails, the comparator port is closed and no run state is set.
                modSerial2Close(SerialPort2)
            End If  'SerialPort2.IsOpen

        End If

    End Sub

    ''' <summary>
    ''' The restore steps run only when the main port closes successfully. l_flgRunning is cleared
    ''' in either case.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        If modSerialClose(SerialPort1) = 0 Then
            Call EnableMenuItem(g_menu, g_menuCount - 1, MF_BYPOSITION Or MF_ENABLED)      '新規Colオン
            Call DrawMenuBar(Me.Handle)
            Me.cmdOpen.Enabled = True
            Me.cmdClose.Enabled = False
            Me.cmdMonitor.Enabled = True
            txtRecv_AppendText("" & "Close 成功" & vbCrLf, 0)
            Dim cnt As Integer
            If (g_chk_ManuSamp And 3) = 3 Then
                cnt = g_cnt_timer + 1
                ' In manual sampling mode, the total record count gains one on close.
                g_cnt_total_record += 1
            Else
                cnt = g_cnt_timer
            End If
            ' The display timer is stopped only when the counter is not negative.
            If g_cnt_timer >= 0 Then
                DispTimerStop()
            End If

            Call ExecMenuControl(True)

            If (g_chk_ManuSamp And 3) = 3 Then
                btnManuSmp.Enabled = False
            End If

            If SerialPort2.IsOpen Then
                modSerial2Close(SerialPort2)
            End If  'SerialPort2.IsOpen

            com_txtDebug("[測定終了]")

        Else
            txtRecv_AppendText("" & "Close 失敗" & vbCrLf, 0)
        End If 'modSerialClose(SerialPort1)

        l_flgRunning = 0

    End Sub

    ''' <summary>
    ''' A p_no of 0 hides all 20 input items and sets their Enabled state. A value from 1 to 20
    ''' renames that single item, shows it and sets its Enabled state. For example, p_no 3 with
    ''' "COM3 xyz" relabels and shows the third item. Numbers above 20 find no item, so nothing
    ''' changes. The properties are set through late binding on Object, which works because Option
    ''' Strict is Off.
    ''' </summary>
    Public Function Menu_CommNameSet(ByVal p_no As Byte, ByVal p_strCommName As String, Optional ByVal p_menuEnabled As Boolean = True) As Boolean
        Dim i As Integer
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim bVisible As Boolean
        Dim objMenu As Object

        If p_no <= 0 Then
            iStart = 1
            iEnd = 20
            bVisible = False
        Else
            iStart = p_no
            iEnd = p_no
            bVisible = True
            objMenu = GetMenuItemObj(p_no)
            If Not IsNothing(objMenu) Then
                objMenu.Text = p_strCommName
            End If
        End If

        For i = iStart To iEnd
            objMenu = GetMenuItemObj(i)
            If Not IsNothing(objMenu) Then
                objMenu.visible = bVisible
                objMenu.Enabled = p_menuEnabled
            End If
        Next

    End Function

    ''' <summary>
    ''' Does the same as Menu_CommNameSet, but for the 20 comparator output items through
    ''' GetMenuItemObj2.
    ''' </summary>
    Public Function Menu_CommNameSet_Out(ByVal p_no As Byte, ByVal p_strCommName As String, Optional ByVal p_menuEnabled As Boolean = True) As Boolean
        Dim i As Integer
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim bVisible As Boolean
        Dim objMenu As Object

        If p_no <= 0 Then
            iStart = 1
            iEnd = 20
            bVisible = False
        Else
            iStart = p_no
            iEnd = p_no
            bVisible = True
            objMenu = GetMenuItemObj2(p_no)
            If Not IsNothing(objMenu) Then
                objMenu.Text = p_strCommName
            End If
        End If

        For i = iStart To iEnd
            objMenu = GetMenuItemObj2(i)
            If Not IsNothing(objMenu) Then
                objMenu.visible = bVisible
                objMenu.Enabled = p_menuEnabled
            End If
        Next

    End Function

    ''' <summary>
    ''' Maps 1 to 20 onto the input port items. Any other number gives Nothing, which every caller
    ''' checks before use.
    ''' </summary>
    Private Function GetMenuItemObj(ByVal p_no As Integer) As Object

        Select Case p_no
            Case 1
                GetMenuItemObj = COM1ToolStripMenuItem
            Case 2
                GetMenuItemObj = COM2ToolStripMenuItem
            Case 3
                GetMenuItemObj = COM3ToolStripMenuItem
            Case 4
                GetMenuItemObj = COM4ToolStripMenuItem
            Case 5
                GetMenuItemObj = COM5ToolStripMenuItem
            Case 6
                GetMenuItemObj = COM6ToolStripMenuItem
            Case 7
                GetMenuItemObj = COM7ToolStripMenuItem
            Case 8
                GetMenuItemObj = COM8ToolStripMenuItem
            Case 9
                GetMenuItemObj = COM9ToolStripMenuItem
            Case 10
                GetMenuItemObj = COM10ToolStripMenuItem
            Case 11
                GetMenuItemObj = COM11ToolStripMenuItem
            Case 12
                GetMenuItemObj = COM12ToolStripMenuItem
            Case 13
                GetMenuItemObj = COM13ToolStripMenuItem
            Case 14
                GetMenuItemObj = COM14ToolStripMenuItem
            Case 15
                GetMenuItemObj = COM15ToolStripMenuItem
            Case 16
                GetMenuItemObj = COM16ToolStripMenuItem
            Case 17
                GetMenuItemObj = COM17ToolStripMenuItem
            Case 18
                GetMenuItemObj = COM18ToolStripMenuItem
            Case 19
                GetMenuItemObj = COM19ToolStripMenuItem
            Case 20
                GetMenuItemObj = COM20ToolStripMenuItem
            Case Else
                GetMenuItemObj = Nothing
        End Select

    End Function

    ''' <summary>
    ''' Maps 1 to 20 onto the output port items. Any other number gives Nothing.
    ''' </summary>
    Private Function GetMenuItemObj2(ByVal p_no As Integer) As Object

        Select Case p_no
            Case 1
                GetMenuItemObj2 = COM1_OutToolStripMenuItem
            Case 2
                GetMenuItemObj2 = COM2_OutToolStripMenuItem
            Case 3
                GetMenuItemObj2 = COM3_OutToolStripMenuItem
            Case 4
                GetMenuItemObj2 = COM4_OutToolStripMenuItem
            Case 5
                GetMenuItemObj2 = COM5_OutToolStripMenuItem
            Case 6
                GetMenuItemObj2 = COM6_OutToolStripMenuItem
            Case 7
                GetMenuItemObj2 = COM7_OutToolStripMenuItem
            Case 8
                GetMenuItemObj2 = COM8_OutToolStripMenuItem
            Case 9
                GetMenuItemObj2 = COM9_OutToolStripMenuItem
            Case 10
                GetMenuItemObj2 = COM10_OutToolStripMenuItem
            Case 11
                GetMenuItemObj2 = COM11_OutToolStripMenuItem
            Case 12
                GetMenuItemObj2 = COM12_OutToolStripMenuItem
            Case 13
                GetMenuItemObj2 = COM13_OutToolStripMenuItem
            Case 14
                GetMenuItemObj2 = COM14_OutToolStripMenuItem
            Case 15
                GetMenuItemObj2 = COM15_OutToolStripMenuItem
            Case 16
                GetMenuItemObj2 = COM16_OutToolStripMenuItem
            Case 17
                GetMenuItemObj2 = COM17_OutToolStripMenuItem
            Case 18
                GetMenuItemObj2 = COM18_OutToolStripMenuItem
            Case 19
                GetMenuItemObj2 = COM19_OutToolStripMenuItem
            Case 20
                GetMenuItemObj2 = COM20_OutToolStripMenuItem
            Case Else
                GetMenuItemObj2 = Nothing
        End Select

    End Function

    Private Sub SearchComMenuSelected(ByVal p_comName As String)
        Dim i As Integer
        Dim bFound As Boolean

        If p_comName.StartsWith("COM") Then
            ' A space is appended so "COM1" matches text starting "COM1 " but not "COM10 ...".
            ' Matching therefore needs the menu text to have a space after the port name.
            p_comName &= " "
            Dim objMenu As Object
            For i = 1 To 20
                objMenu = GetMenuItemObj(i)
                If Not IsNothing(objMenu) Then
                    objMenu.Checked = IIf(objMenu.Text.StartsWith(p_comName), True, False)
                End If
            Next

            bFound = False
            For i = 1 To 20
                objMenu = GetMenuItemObj(i)
                If Not IsNothing(objMenu) AndAlso objMenu.Checked Then
                    bFound = True
                End If
            Next

            ' Open and Monitor are enabled only when some item ended up checked.
            Me.cmdOpen.Enabled = bFound
            Me.cmdMonitor.Enabled = bFound

            If Not bFound Then
                MsgBox("前回起動時に保存された、COMポートが存在しません！" & vbCrLf & "ポート名:" & g_strComPortName & vbCrLf & "「COMM」のメニューより、選択してください。", MsgBoxStyle.Critical)
            End If
        Else
            bFound = False
            ' With no saved COM name, the first item's text is split on spaces. It needs at least
            ' two parts, and the first part becomes the port name. For example, "COM1 xyz" gives
            ' "COM1", and that item is checked.
            If COM1ToolStripMenuItem.Text.Length > 3 Then
                Dim objSplit As Object = Split(COM1ToolStripMenuItem.Text, " ")
                If UBound(objSplit) > 0 Then
                    g_strComPortName = objSplit(0)
                    COM1ToolStripMenuItem.Checked = True
                    bFound = True
                End If
            End If

            If Not bFound Then
                MsgBox("有効なCOMポートがありません！", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    Private Sub SearchComMenuDisable(ByVal p_comName As String)

        ' A name not starting with "COM" changes nothing. Otherwise the matching item is disabled
        ' and every other item is enabled.
        If p_comName.StartsWith("COM") Then
            p_comName &= " "
            For i As Integer = 1 To 20
                Dim objMenu As Object = GetMenuItemObj(i)
                If Not IsNothing(objMenu) Then
                    objMenu.Enabled = IIf(objMenu.Text.StartsWith(p_comName), False, True)
                End If
            Next
        End If

    End Sub

    Private Sub SearchComMenuEnable()

        ' Re-enables all 20 input items, undoing SearchComMenuDisable.
        For i As Integer = 1 To 20
            Dim objMenu As Object = GetMenuItemObj(i)
            If Not IsNothing(objMenu) Then
                objMenu.Enabled = True
            End If
        Next

    End Sub

    Private Sub SearchComOutMenuSelected(ByVal p_comName As String)
        Dim i As Integer
        Dim bFound As Boolean

        If p_comName.StartsWith("COM") Then
            ' Uses the same prefix-with-space matching as the input menu, applied to the output
            ' items.
            p_comName &= " "
            Dim objMenu As Object
            For i = 1 To 20
                objMenu = GetMenuItemObj2(i)
                If Not IsNothing(objMenu) Then
                    objMenu.Checked = IIf(objMenu.Text.StartsWith(p_comName), True, False)
                End If
            Next

            bFound = False
            For i = 1 To 20
                objMenu = GetMenuItemObj2(i)
                If Not IsNothing(objMenu) AndAlso objMenu.Checked Then
                    bFound = True
                End If
            Next
        Else
            bFound = False
            ' Without a COM output name, the error is shown only when per-cycle comparison is on.
            If g_chk_CompareEach AndAlso Not bFound Then
                MsgBox("有効な出力用COMポートが設定されていません！", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

End Class
