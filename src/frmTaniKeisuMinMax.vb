''' <summary>
''' Edits per-channel settings in a DataGridView with one row per channel from 1 to g_maxChannel:
''' unit, comment, coefficient, two offsets, upper and lower limit, battery-low level and display
''' decimal places. GridDisp copies the global per-channel arrays into rows when the form loads.
''' Grid and combo-box handlers then normalise edits and lay combo boxes over the unit and
''' decimal-point cells. cmdOk_Click writes every row back to the globals. The fields l_cellRow and
''' l_cellCol are shared by the click, scroll, key and edit handlers to remember the cell in use,
''' and "無効" marks a disabled limit or decimal point.
''' </summary>
Public Class frmTaniKeisuMinMax
    Public l_BkColor As Color
    ''' <summary>
    ''' Row and column of the last selected cell. A second click on the same cell opens a combo
    ''' overlay, and the LostFocus, scroll, key and content-click handlers use these to know which
    ''' cell to update.
    ''' </summary>
    Dim l_cellRow As Integer
    Dim l_cellCol As Integer
    Dim l_cellEdit As String
    ''' <summary>
    ''' Grid column indexes. Column 0 holds the read-only "chN" label, so data columns start at 1
    ''' and C_MAX_COL equals the last index. The order must match the argument order of Rows.Add in
    ''' GridDisp.
    ''' </summary>
    Const C_TANI = 1
    Const C_COMMENT = 2
    Const C_KEISU = 3
    Const C_OFF1 = 4
    Const C_OFF2 = 5
    Const C_SCALE = 6
    Const C_COL_HI = 7
    Const C_COL_LO = 8
    Const C_BAT_LOW = 9
    Const C_POINT = 10
    Const C_MAX_COL = 10

    Dim PatxtBox() As String = Enumerable.Repeat("0", 128).ToArray()
    Dim VAtxtBox() As String = Enumerable.Repeat("0", 128).ToArray()
    Dim slct() As Integer = Enumerable.Repeat(1, 32).ToArray()

    ''' <summary>
    ''' Rebuilds all rows from the global arrays. Row index is channel number minus one, so channel
    ''' 1 is row 0. The cleared grid is refilled in channel order so that intLp - 1 always names the
    ''' row just added.
    ''' </summary>
    Private Sub GridDisp()
        Dim strLowerLimit As String
        Dim strUpperLimit As String
        Dim strOffoset1 As String
        Dim strOffoset2 As String
        Dim strBattLevel As String
        Dim strPoint As String
        Dim intLp As Integer
        '
        DataGridView1.Rows.Clear()
        '
        DataGridView1.Columns(0).ReadOnly = True
        ' Unit and decimal-point cells are read-only, so they cannot be typed into and change only
        ' through the overlaid combo boxes.
        DataGridView1.Columns(C_TANI).ReadOnly = True
        DataGridView1.Columns(C_POINT).ReadOnly = True
        For intLp = 0 To C_POINT
            DataGridView1.Columns(intLp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        '
        For intLp = 1 To g_maxChannel
            ' A zero enable flag shows "無効" instead of the number. The limit stays in the global
            ' array, so CellBeginEdit and the space toggle can bring it back.
            If (g_chkUpperLimit(intLp) = 0) Then
                strUpperLimit = "無効"
            Else
                strUpperLimit = Format(g_sglUpperLimit(intLp), "")
            End If
            If (g_chkLowerLimit(intLp) = 0) Then
                strLowerLimit = "無効"
            Else
                strLowerLimit = Format(g_sglLowerLimit(intLp), "")
            End If
            strBattLevel = Format(g_sglBattLevelLimit(intLp), "")
            strOffoset1 = Format(g_sglOff1Val(intLp), "")
            strOffoset2 = Format(g_sglOff2Val(intLp), "")
            '小数点
            strPoint = IIf(g_intDispPoint(intLp) < 0, "無効", Format(g_intDispPoint(intLp), ""))
            ' Arguments follow the column constants: label, unit, comment, coefficient, offset 1,
            ' offset 2, scale button text, upper, lower, battery, point.
            Call DataGridView1.Rows.Add("ch" & Format(intLp, ""),
                                        g_strMenuTani(intLp),
                                        g_strTaniComment(intLp),
                                        Format(g_sglKeisuVal(intLp), ""),
                                        strOffoset1,
                                        strOffoset2,
                                        "変換...",
                                        strUpperLimit,
                                        strLowerLimit,
                                        strBattLevel,
                                        strPoint
                                         )
            DataGridView1.Item(C_SCALE, intLp - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Item(C_SCALE, intLp - 1).Style.BackColor = Color.FromArgb(&HC0, &HC0, &HFF)
            DataGridView1.Item(C_COL_HI, intLp - 1).ToolTipText = "選択後、スペースキーで「無効」に切り替えます。"
            DataGridView1.Item(C_COL_LO, intLp - 1).ToolTipText = "選択後、スペースキーで「無効」に切り替えます。"
        Next
        '
        'カンボボックス初期化
        ComboInit_Tani()
        ' Both combo lists are refilled on every redraw and stay hidden until a second click on
        ' their column.
        cmbTani.Visible = False
        '
        'カンボボックス初期化
        ComboInit_Point()
        cmbDispPoint.Visible = False
        '
    End Sub
    ''' <summary>
    ''' Copies the stored colours onto the three colour buttons and locks the grid and buttons while
    ''' Form1 is running or monitoring. It then fills the grid and selects the first unit cell.
    ''' </summary>
    Private Sub frmTaniKeisuMinMax_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bEnableEdit As Boolean
        '
        cmdUpperBkCol.BackColor = g_col_UpperLimitBkCol
        cmdLowerBkCol.BackColor = g_col_LowerLimitBkCol
        cmdLowBattCol.BackColor = g_col_BattBkCol
        '
        If ((g_frmForm1.l_flgRunning Or g_frmForm1.l_flgMonitor) <> 0) Then
            DataGridView1.ReadOnly = True
        Else
            DataGridView1.ReadOnly = False
        End If
        '
        bEnableEdit = If(DataGridView1.ReadOnly, False, True)
        cmdUpperBkCol.Enabled = bEnableEdit
        cmdLowerBkCol.Enabled = bEnableEdit
        cmdLowBattCol.Enabled = bEnableEdit
        cmdOk.Enabled = bEnableEdit
        '
        Call GridDisp()
        ' Requires at least one row, that is, a g_maxChannel of 1 or more, or row 0 does not
        ' exist.
        DataGridView1.CurrentCell = DataGridView1(C_TANI, 0)
    End Sub
    ''' <summary>
    ''' Handles both single and double clicks. A click on a new cell only records it. A later click
    ''' on the same cell in the unit or decimal-point column, with the grid editable, places the
    ''' matching combo box exactly over the cell and focuses it.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick, DataGridView1.CellDoubleClick
        Dim cellPos As Rectangle
        '
        If (l_cellRow = DataGridView1.CurrentCell.RowIndex And l_cellCol = DataGridView1.CurrentCell.ColumnIndex) Then
            '2回以上クリックされた場合の処理
            If (l_cellCol = C_TANI And DataGridView1.ReadOnly = False) Then
                '単位
                'セルの位置を取得する
                cellPos = DataGridView1.GetCellDisplayRectangle(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex, False)
                'コンボボックスの位置を決める
                cmbTani.Top = cellPos.Top + DataGridView1.Top
                ' The cell rectangle is relative to the grid, so the grid's own Top and Left are
                ' added to get form coordinates.
                cmbTani.Left = cellPos.Left + DataGridView1.Left
                cmbTani.Width = cellPos.Width
                cmbTani.Height = cellPos.Height
                'コンボボックスに現在の値を表示
                cmbTani.Text = DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value
                'コンボボックスを表示する
                cmbTani.Visible = True
                cmbTani.Focus()
                ' Leaving here stops the decimal-point check below from running for the same
                ' click.
                Exit Sub
            End If
            If (l_cellCol = C_POINT And DataGridView1.ReadOnly = False) Then
                '点
                'セルの位置を取得する
                cellPos = DataGridView1.GetCellDisplayRectangle(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex, False)
                'コンボボックスの位置を決める
                cmbDispPoint.Top = cellPos.Top + DataGridView1.Top
                cmbDispPoint.Left = cellPos.Left + DataGridView1.Left
                cmbDispPoint.Width = cellPos.Width
                cmbDispPoint.Height = cellPos.Height
                'コンボボックスに現在の値を表示
                cmbDispPoint.Text = DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value
                'コンボボックスを表示する
                cmbDispPoint.Visible = True
                cmbDispPoint.Focus()
            End If
        Else
            l_cellRow = DataGridView1.CurrentCell.RowIndex
            l_cellCol = DataGridView1.CurrentCell.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' Commits the combo text into the remembered cell when focus leaves, for example by clicking
    ''' elsewhere. The Visible test skips a second write after Enter has already hidden the box.
    ''' </summary>
    Private Sub cmbTani_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTani.LostFocus
        If cmbTani.Visible = True Then
            DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = cmbTani.Text
            cmbTani.Visible = False
        End If
    End Sub
    Private Sub cmbDispPoint_LostFocus(sender As Object, e As EventArgs) Handles cmbDispPoint.LostFocus
        If cmbDispPoint.Visible = True Then
            DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = cmbDispPoint.Text
            cmbDispPoint.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the combo Text is copied to the cell, so the position of an entry in this list is not
    ''' used anywhere in this class.
    ''' </summary>
    Private Sub ComboInit_Tani()
        cmbTani.Items.Clear()
        Call cmbTani.Items.Add("自動")
        Call cmbTani.Items.Add("Pa")
        Call cmbTani.Items.Add("hPa")
        Call cmbTani.Items.Add("kPa")
        Call cmbTani.Items.Add("kPaA")
        Call cmbTani.Items.Add("MPa")
        Call cmbTani.Items.Add("atm")
        Call cmbTani.Items.Add("toor")
        Call cmbTani.Items.Add("psi")
        Call cmbTani.Items.Add("mbar")
        Call cmbTani.Items.Add("bar")
        Call cmbTani.Items.Add("mmHg")
        Call cmbTani.Items.Add("cmHg")
        Call cmbTani.Items.Add("inchHg")
        Call cmbTani.Items.Add("mmH2O")
        Call cmbTani.Items.Add("cmH2O")
        Call cmbTani.Items.Add("inchH2OO")
        Call cmbTani.Items.Add("kgf/cm2")
    End Sub
    ''' <summary>
    ''' When cmdOk_Click saves this column, "無効" becomes -1 and each digit becomes its integer
    ''' value.
    ''' </summary>
    Private Sub ComboInit_Point()
        cmbDispPoint.Items.Clear()
        Call cmbDispPoint.Items.Add("無効")
        Call cmbDispPoint.Items.Add("0")
        Call cmbDispPoint.Items.Add("1")
        Call cmbDispPoint.Items.Add("2")
        Call cmbDispPoint.Items.Add("3")
        Call cmbDispPoint.Items.Add("4")
    End Sub

    ''' <summary>
    ''' Enter writes to the grid's current cell, not the remembered one. The column test makes sure
    ''' that cell is still a unit cell.
    ''' </summary>
    Private Sub cmbTani_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbTani.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (DataGridView1.CurrentCell.ColumnIndex = C_TANI) Then
                DataGridView1.CurrentCell.Value = cmbTani.Text
                cmbTani.Visible = False
                'これがないとピッ！という警告音がなる
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter handling as cmbTani_KeyDown, for the decimal-point column.
    ''' </summary>
    Private Sub cmbDispPoint_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbDispPoint.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (DataGridView1.CurrentCell.ColumnIndex = C_POINT) Then
                DataGridView1.CurrentCell.Value = cmbDispPoint.Text
                cmbDispPoint.Visible = False
                'これがないとピッ！という警告音がなる
                e.Handled = True
            End If
        End If
    End Sub

    '縦スクロールを選択セル位置に反映
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        Dim cellPos As Rectangle
        '
        If (cmbTani.Visible = True) Then
            'コンボボックスが出ている間に縦スクロールされたらコンボボックスの位置を変更
            'セルの位置を取得する
            cellPos = DataGridView1.GetCellDisplayRectangle(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex, False)
            'コンボボックスの位置を決める
            cmbTani.Top = cellPos.Top + DataGridView1.Top
            cmbTani.Left = cellPos.Left + DataGridView1.Left
            cmbTani.Width = cellPos.Width
            cmbTani.Height = cellPos.Height
            '
            l_cellRow = DataGridView1.CurrentCell.RowIndex
            l_cellCol = DataGridView1.CurrentCell.ColumnIndex
            Exit Sub
        End If
        ' Same repositioning, for the decimal-point overlay.
        If (cmbDispPoint.Visible = True) Then
            'コンボボックスが出ている間に縦スクロールされたらコンボボックスの位置を変更
            'セルの位置を取得する
            cellPos = DataGridView1.GetCellDisplayRectangle(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex, False)
            'コンボボックスの位置を決める
            cmbDispPoint.Top = cellPos.Top + DataGridView1.Top
            cmbDispPoint.Left = cellPos.Left + DataGridView1.Left
            cmbDispPoint.Width = cellPos.Width
            cmbDispPoint.Height = cellPos.Height
            '
            l_cellRow = DataGridView1.CurrentCell.RowIndex
            l_cellCol = DataGridView1.CurrentCell.ColumnIndex
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Copies the colour buttons and every row back into the global arrays, then calls
    ''' SetAutoTaniCheck and Form1.MinMaxClear after all channels are stored. It does nothing while
    ''' the grid is locked.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim intLp As Integer
        If (DataGridView1.ReadOnly = True) Then
            Exit Sub
        End If
        '
        g_col_UpperLimitBkCol = cmdUpperBkCol.BackColor
        g_col_LowerLimitBkCol = cmdLowerBkCol.BackColor
        g_col_BattBkCol = cmdLowBattCol.BackColor
        For intLp = 1 To g_maxChannel
            ' Empty cells fall back to defaults: unit "MPa/G", an empty comment and coefficient 1.
            g_strMenuTani(intLp) = ConvObjToString(DataGridView1.Rows(intLp - 1).Cells(C_TANI).Value, "MPa/G")
            g_strTaniComment(intLp) = ConvObjToString(DataGridView1.Rows(intLp - 1).Cells(C_COMMENT).Value, "")
            g_sglKeisuVal(intLp) = ConvObjToSingle(DataGridView1.Rows(intLp - 1).Cells(C_KEISU).Value, 1)
            ' A "無効" cell clears the enable flag but keeps the old limit in the global so it can
            ' be restored. Otherwise Val reads the leading number, so "12.5abc" saves 12.5.
            If (DataGridView1.Rows(intLp - 1).Cells(C_COL_HI).Value.ToString = "無効") Then
                g_chkUpperLimit(intLp) = 0
            Else
                g_chkUpperLimit(intLp) = 1
                g_sglUpperLimit(intLp) = Val(DataGridView1.Rows(intLp - 1).Cells(C_COL_HI).Value)
            End If
            If (DataGridView1.Rows(intLp - 1).Cells(C_COL_LO).Value.ToString = "無効") Then
                g_chkLowerLimit(intLp) = 0
            Else
                g_chkLowerLimit(intLp) = 1
                g_sglLowerLimit(intLp) = Val(DataGridView1.Rows(intLp - 1).Cells(C_COL_LO).Value)
            End If
            If (DataGridView1.Rows(intLp - 1).Cells(C_POINT).Value.ToString = "無効") Then
                g_intDispPoint(intLp) = -1
            Else
                ' For example, "3" saves 3. Text with no leading number gives 0 through Val.
                g_intDispPoint(intLp) = CInt(Val(DataGridView1.Rows(intLp - 1).Cells(C_POINT).Value))
            End If
            ' Empty battery and offset cells save as 1.
            g_sglBattLevelLimit(intLp) = ConvObjToSingle(DataGridView1.Rows(intLp - 1).Cells(C_BAT_LOW).Value, 1)
            g_sglOff1Val(intLp) = ConvObjToSingle(DataGridView1.Rows(intLp - 1).Cells(C_OFF1).Value, 1)
            g_sglOff2Val(intLp) = ConvObjToSingle(DataGridView1.Rows(intLp - 1).Cells(C_OFF2).Value, 1)
        Next
        Call SetAutoTaniCheck()
        Form1.MinMaxClear()
    End Sub
    ''' <summary>
    ''' Entering a limit cell records it as the remembered cell. The whole limit column becomes
    ''' editable unless this cell shows "無効", so a disabled cell stays locked until the space toggle
    ''' or CellBeginEdit gives it a number.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Dim colIndex As Integer
        Dim rowIndex As Integer
        '
        colIndex = e.ColumnIndex
        rowIndex = e.RowIndex
        If (colIndex = C_COL_LO Or colIndex = C_COL_HI) Then
            l_cellCol = colIndex
            l_cellRow = rowIndex
            If (IsNothing(DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value) = False) Then
                If (DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value.ToString <> "無効") Then
                    DataGridView1.Columns(l_cellCol).ReadOnly = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the text typed into a cell into the value the cell keeps, column by column. Header
    ''' indexes (negative) are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim colIndex As Integer = e.ColumnIndex
        Dim rowIndex As Integer = e.RowIndex
        '
        If (colIndex < 0 Or rowIndex < 0) Then Exit Sub
        '
        Dim objVal As Object
        Dim sglVal As Single
        Dim strVal As String
        '
        If (colIndex = C_COL_LO Or colIndex = C_COL_HI) Then
            l_cellCol = colIndex
            l_cellRow = rowIndex
            ' An emptied limit cell, or one whose text starts with a space, becomes "無効".
            ' Otherwise the text is replaced by its Val number, so "80kPa" becomes 80.
            If (IsNothing(DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value) = True) Then
                strVal = "無効"
                DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = strVal
                Exit Sub
            End If
            If (Mid(DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value.ToString, 1, 1) = " ") Then
                strVal = "無効"
                DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = strVal
                Exit Sub
            End If
            strVal = DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value
            DataGridView1.Rows(l_cellRow).Cells(colIndex).Value = Val(strVal)
            Exit Sub
        End If
        If (colIndex = C_KEISU) Then
            objVal = DataGridView1.Rows(rowIndex).Cells(colIndex).Value
            ' An empty coefficient becomes 1. The "1" argument is converted to the Single
            ' parameter.
            sglVal = ConvObjToSingle(objVal, "1")
            DataGridView1.Rows(rowIndex).Cells(colIndex).Value = sglVal
            Exit Sub
        End If
        If (colIndex = C_COMMENT) Then
            objVal = DataGridView1.Rows(rowIndex).Cells(colIndex).Value
            strVal = ConvObjToString(objVal, "")
            DataGridView1.Rows(rowIndex).Cells(colIndex).Value = strVal
            Exit Sub
        End If
        If (colIndex = C_OFF1 Or colIndex = C_OFF2) Then
            objVal = DataGridView1.Rows(rowIndex).Cells(colIndex).Value
            ' Empty offsets become 0, and other text becomes its leading number.
            sglVal = ConvObjToSingle(objVal, "0")
            DataGridView1.Rows(rowIndex).Cells(colIndex).Value = sglVal
            Exit Sub
        End If
        If (colIndex = C_POINT) Then
            objVal = DataGridView1.Rows(rowIndex).Cells(colIndex).Value
            ' The decimal-point cell is stored as a number, so "2" becomes 2 and "無効" becomes 0.
            sglVal = ConvObjToSingle(objVal, "0")
            DataGridView1.Rows(rowIndex).Cells(colIndex).Value = sglVal
            Exit Sub
        End If
        '電圧低下 警告
        If (colIndex = C_BAT_LOW) Then
            ' Zero, empty or non-numeric input all come out as 0 and are then replaced by
            ' C_VAL_BAT_LOW_DEF.
            objVal = DataGridView1.Rows(rowIndex).Cells(colIndex).Value
            sglVal = ConvObjToSingle(objVal, "0")
            If sglVal = 0 Then sglVal = C_VAL_BAT_LOW_DEF 'デフォルト値7とする
            DataGridView1.Rows(rowIndex).Cells(colIndex).Value = sglVal
            Exit Sub
        End If

    End Sub
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
    End Sub
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
    End Sub
    ''' <summary>
    ''' When editing starts on a limit or decimal-point cell showing "無効", the cell is refilled with
    ''' that channel's stored value (row + 1). The user then edits a number instead of the word, and
    ''' cmdOk_Click will re-enable the flag.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Dim colIndex As Integer = e.ColumnIndex
        Dim rowIndex As Integer = e.RowIndex
        '
        If (colIndex < 0 Or rowIndex < 0) Then Exit Sub
        '
        Dim sglVal As Single
        If (colIndex = C_COL_HI Or colIndex = C_COL_LO Or colIndex = C_POINT) Then
            If (IsNothing(DataGridView1.Rows(rowIndex).Cells(colIndex).Value) = False) Then
                If (DataGridView1.Rows(rowIndex).Cells(colIndex).Value.ToString = "無効") Then
                    If colIndex = C_COL_HI Then
                        sglVal = g_sglUpperLimit(rowIndex + 1)
                    ElseIf (colIndex = C_COL_LO) Then
                        sglVal = g_sglLowerLimit(rowIndex + 1)
                    ElseIf (colIndex = C_POINT) Then
                        ' A disabled decimal point is stored as a negative number, so editing
                        ' starts from that value, for example -1.
                        sglVal = g_intDispPoint(rowIndex + 1)
                    End If
                    DataGridView1.Rows(rowIndex).Cells(colIndex).Value = sglVal
                End If
            End If
            Exit Sub
        End If
    End Sub
    Private Sub frmTaniKeisuMinMax_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
    End Sub
    Private Sub DataGridView1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles DataGridView1.PreviewKeyDown
        If (l_cellCol = C_COL_LO Or l_cellCol = C_COL_HI) Then
            ' スペースキー押下により無効判定
            If (DataGridView1.ReadOnly = False) Then
                ' On Space the column is made read-only first so the space is not
                ' typed into the cell; the cell then toggles between "無効" and the stored limit.
                ' Any other key makes the column editable again.
                If (e.KeyValue = Keys.Space) Then
                    DataGridView1.Columns(l_cellCol).ReadOnly = True
                    ' Restoring uses channel l_cellRow + 1. For example, a lower-limit cell in row
                    ' 0 toggles with g_sglLowerLimit(1).
                    If (DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value.ToString = "無効") Then
                        If (l_cellCol = C_COL_LO) Then
                            DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = g_sglLowerLimit(l_cellRow + 1)
                        ElseIf (l_cellCol = C_COL_HI) Then
                            DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = g_sglUpperLimit(l_cellRow + 1)
                        ElseIf (l_cellCol = C_POINT) Then
                            DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = g_intDispPoint(l_cellRow + 1)
                        End If
                    Else
                        DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value = "無効"
                    End If
                Else
                    DataGridView1.Columns(l_cellCol).ReadOnly = False
                End If
            End If
        End If
    End Sub
    ' スケール変換...クリック
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim colIndex As Integer
        Dim rowIndex As Integer
        '
        colIndex = e.ColumnIndex
        rowIndex = e.RowIndex
        If (colIndex < 0 Or rowIndex < 0) Then Exit Sub
        l_cellCol = colIndex
        l_cellRow = rowIndex
        If (IsNothing(DataGridView1.Rows(l_cellRow).Cells(l_cellCol).Value) = True) Then Exit Sub
        ' Opens frmAutoCalc only for the scale column with an editable grid. The row's unit is
        ' preloaded onto three labels, along with the saved scale settings, combo indexes and
        ' radio choice.
        If (l_cellCol = C_SCALE And DataGridView1.ReadOnly = False) Then
            frmAutoCalc.Text = "スケール変換設定(ch" & Format(l_cellRow + 1, "") & ")"
            frmAutoCalc.Label19.Text = DataGridView1.Rows(l_cellRow).Cells(C_TANI).Value
            frmAutoCalc.Label16.Text = DataGridView1.Rows(l_cellRow).Cells(C_TANI).Value
            frmAutoCalc.Label6.Text = DataGridView1.Rows(l_cellRow).Cells(C_TANI).Value
            frmAutoCalc.txtMinBefore.Text = g_sglPBScaleMin(l_cellRow)
            frmAutoCalc.txtMaxBefore.Text = g_sglPBScaleMax(l_cellRow)
            frmAutoCalc.txtMinAfter.Text = g_sglPAScaleMin(l_cellRow)
            frmAutoCalc.txtMaxAfter.Text = g_sglPAScaleMax(l_cellRow)
            frmAutoCalc.TextBox1.Text = g_sglVBScaleMax(l_cellRow)
            frmAutoCalc.TextBox2.Text = g_sglVBScaleMin(l_cellRow)
            frmAutoCalc.TextBox3.Text = g_sglScaleMax(l_cellRow)
            frmAutoCalc.TextBox4.Text = g_sglScaleMin(l_cellRow)
            frmAutoCalc.ComboBox1.SelectedIndex = g_comb1(l_cellRow)
            frmAutoCalc.ComboBox2.SelectedIndex = g_comb2(l_cellRow)
            If (g_chkRadioBotton(l_cellRow) = 1) Then
                frmAutoCalc.RadioButton1.Checked = True
            Else
                frmAutoCalc.RadioButton3.Checked = True
            End If
            ' After OK with set_flg, the offsets and coefficient from the dialog go into the grid
            ' cells only. They reach the globals when cmdOk_Click runs. set_flg is cleared, so a
            ' later session copies values only if the dialog sets it again.
            If (frmAutoCalc.ShowDialog() = DialogResult.OK) Then
                If (frmAutoCalc.set_flg = True) Then
                    DataGridView1.Rows(l_cellRow).Cells(C_OFF1).Value = Format(frmAutoCalc.sglOffset1, "")
                    DataGridView1.Rows(l_cellRow).Cells(C_OFF2).Value = Format(frmAutoCalc.sglOffset2, "")
                    DataGridView1.Rows(l_cellRow).Cells(C_KEISU).Value = Format(frmAutoCalc.sglKeisu, "")
                    g_sglPBScaleMin(l_cellRow) = CSng(frmAutoCalc.txtMinBefore.Text)
                    g_sglPBScaleMax(l_cellRow) = CSng(frmAutoCalc.txtMaxBefore.Text)
                    g_sglPAScaleMin(l_cellRow) = CSng(frmAutoCalc.txtMinAfter.Text)
                    g_sglPAScaleMax(l_cellRow) = CSng(frmAutoCalc.txtMaxAfter.Text)
                    g_sglVBScaleMax(l_cellRow) = CSng(frmAutoCalc.TextBox1.Text)
                    g_sglVBScaleMin(l_cellRow) = CSng(frmAutoCalc.TextBox2.Text)
                    g_sglScaleMax(l_cellRow) = CSng(frmAutoCalc.TextBox3.Text)
                    g_sglScaleMin(l_cellRow) = CSng(frmAutoCalc.TextBox4.Text)
                    frmAutoCalc.set_flg = False

                    If (frmAutoCalc.RadioButton1.Checked = True) Then
                        g_chkRadioBotton(l_cellRow) = 1
                    Else
                        g_chkRadioBotton(l_cellRow) = 0
                    End If
                End If
                ' Combo selections are saved on any OK, even when set_flg was not set.
                g_comb1(l_cellRow) = frmAutoCalc.ComboBox1.SelectedIndex
                g_comb2(l_cellRow) = frmAutoCalc.ComboBox2.SelectedIndex
            End If
        End If
    End Sub
    ''' <summary>
    ''' The chosen colour is only shown on the button and is stored when cmdOk_Click copies
    ''' BackColor. The dialog opens on the saved colour, not on one picked earlier in this session.
    ''' </summary>
    Private Sub cmdUpperBkCol_Click(sender As Object, e As EventArgs) Handles cmdUpperBkCol.Click
        ColorDialog1.Color = g_col_UpperLimitBkCol
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            cmdUpperBkCol.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the lower-limit colour.
    ''' </summary>
    Private Sub cmdLowerBkCol_Click(sender As Object, e As EventArgs) Handles cmdLowerBkCol.Click
        ColorDialog1.Color = g_col_LowerLimitBkCol
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            cmdLowerBkCol.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub cmdMiddleBkCol_Click(sender As Object, e As EventArgs) Handles cmdMiddleBkCol.Click
    End Sub

    ''' <summary>
    ''' Same pattern for the battery-low colour.
    ''' </summary>
    Private Sub cmdLowBattCol_Click(sender As Object, e As EventArgs) Handles cmdLowBattCol.Click
        ColorDialog1.Color = g_col_BattBkCol
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            cmdLowBattCol.BackColor = ColorDialog1.Color
        End If

    End Sub
    ''' <summary>
    ''' Nothing or empty text returns p_val. Otherwise Val reads the leading number, so "abc" gives
    ''' 0, not the default.
    ''' </summary>
    Private Function ConvObjToSingle(p_obj As Object, p_val As Single) As Single
        Dim sglRet As Single
        If (IsNothing(p_obj) = True OrElse p_obj.ToString = "") Then
            sglRet = p_val
        Else
            sglRet = Val(p_obj.ToString)
        End If
        Return sglRet
    End Function
    ''' <summary>
    ''' Nothing or empty text returns p_str. Otherwise it returns the object's own text unchanged.
    ''' </summary>
    Private Function ConvObjToString(p_obj As Object, p_str As String) As String
        Dim str As String
        If (IsNothing(p_obj) = True OrElse p_obj.ToString = "") Then
            str = p_str
        Else
            str = p_obj.ToString
        End If
        Return str
    End Function

End Class
