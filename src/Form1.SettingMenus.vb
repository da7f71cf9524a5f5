' Handles the main form's settings menus. The coefficient, upper limit, lower limit and moving
' average items all reuse one frmKeisuInput dialog: each sets its mode field l_UpperLowerSel,
' caption and starting values before ShowDialog, and copies results into shared g_ variables only
' on OK. The general settings item runs frmSetting, then reapplies compare mode, may drop display
' panels, reloads the ini profile and rebuilds the menu, in that order. The file name box opens a
' save dialog and keeps the chosen full path in g_strSaveDirPath. Option Strict Off lets the
' handlers call Checked on untyped objects and assign IIf results directly.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub 係数の入力ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 係数の入力ToolStripMenuItem.Click

        ' Mode -1 is also used by the moving average item. The limit items use 1 for upper and 0
        ' for lower.
        frmKeisuInput.l_UpperLowerSel = -1

        frmKeisuInput.Text = "係数の入力"
        frmKeisuInput.lblName.Text = "係数の入力"
        ' Format with an empty pattern gives the general text form of the coefficient, so 1.5
        ' shows as "1.5".
        frmKeisuInput.txtTaniInput.Text = Format(g_sglKeisuVal(0), "")
        If frmKeisuInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The stored value is parsed from this form's lblEtcText label, not from the dialog.
            ' Val takes the leading number, so "2.5abc" gives 2.5 and an empty label gives 0.
            g_sglKeisuVal(0) = Val(lblEtcText.Text)
        End If
    End Sub

    Private Sub 上限設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上限設定ToolStripMenuItem.Click

        frmKeisuInput.l_UpperLowerSel = 1

        frmKeisuInput.Text = "上限設定"
        frmKeisuInput.lblName.Text = "上限設定"

        frmKeisuInput.cmdBkCol.Visible = True
        ' The colour is seeded in both the field and the button, so it survives when the user
        ' closes without picking a new one.
        frmKeisuInput.l_BkColor = g_col_UpperLimitBkCol
        frmKeisuInput.cmdBkCol.BackColor = g_col_UpperLimitBkCol
        If frmKeisuInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g_col_UpperLimitBkCol = frmKeisuInput.l_BkColor
            ' Only slot 0 of the flag array is written here.
            g_chkUpperLimit(0) = IIf(frmKeisuInput.chkLimit.Checked = True, True, False)
        End If
        ' The dialog instance is shared, so the colour button is hidden again and its colour
        ' reset. The coefficient and moving average items would otherwise show it.
        frmKeisuInput.cmdBkCol.BackColor = SystemColors.ButtonFace
        frmKeisuInput.cmdBkCol.Visible = False
    End Sub

    Private Sub 下限値の設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 下限値の設定ToolStripMenuItem.Click

        frmKeisuInput.l_UpperLowerSel = 0

        frmKeisuInput.Text = "下限値設定"
        frmKeisuInput.lblName.Text = "下限値設定"

        frmKeisuInput.cmdBkCol.Visible = True
        ' This mirrors the upper limit flow, using the lower limit colour and flag slot 0.
        frmKeisuInput.l_BkColor = g_col_LowerLimitBkCol
        frmKeisuInput.cmdBkCol.BackColor = g_col_LowerLimitBkCol
        If frmKeisuInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g_col_LowerLimitBkCol = frmKeisuInput.l_BkColor
            g_chkLowerLimit(0) = IIf(frmKeisuInput.chkLimit.Checked = True, True, False)
        End If
        frmKeisuInput.cmdBkCol.BackColor = SystemColors.ButtonFace
        frmKeisuInput.cmdBkCol.Visible = False
    End Sub
    Private Sub chkUpperLimit_CheckedChanged(sender As Object, e As EventArgs)
        g_chkUpperLimit = IIf(sender.checked, 1, 0)
    End Sub
    Private Sub chkLowerLimit_CheckedChanged(sender As Object, e As EventArgs)
        g_chkLowerLimit = IIf(sender.checked, 1, 0)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click


        ' The settings dialog starts from the values currently in this form's text boxes.
        frmSetting.txtDropCnt.Text = txtDropCnt.Text
        frmSetting.txtBatteryLower.Text = txtBatteryLower.Text

        If frmSetting.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SetCompareMode()

            ' When the panel layout changed, up to 32 panels are taken off the form and their
            ' slots cleared before the profile is reloaded.
            If l_Change_Disp_Panels <> 0 Then
                For i As Integer = 0 To 31
                    If Not IsNothing(objDispPanel(i)) Then
                        Me.Controls.Remove(objDispPanel(i).pnlDispPanel)
                        objDispPanel(i) = Nothing
                    End If
                Next
            End If
            ' The ini path is built from the current directory. txtFileName_Click sets
            ' RestoreDirectory so that browsing does not move this base.
            SetProfileDatas(Me, Environment.CurrentDirectory & "\" & C_INI_FILE_PATH)

            Call Form1_Setup_Menu()

        End If

    End Sub
    ''' <summary>
    ''' A single flag switches every settings menu and the file name box together, so none can stay
    ''' enabled alone.
    ''' </summary>
    Private Sub ExecMenuControl(p_enabled As Boolean)

        ファイルToolStripMenuItem.Enabled = p_enabled
        設定ToolStripMenuItem.Enabled = p_enabled
        サンプリングSToolStripMenuItem.Enabled = p_enabled
        移動平均AToolStripMenuItem.Enabled = p_enabled
        係数HToolStripMenuItem.Enabled = p_enabled
        ModeOToolStripMenuItem.Enabled = p_enabled
        txtFileName.Enabled = p_enabled

    End Sub

    Private Sub 移動平均設定AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 移動平均設定AToolStripMenuItem.Click

        frmKeisuInput.l_UpperLowerSel = -1

        frmKeisuInput.Text = "移動平均"
        frmKeisuInput.lblName.Text = "移動平均"
        ' The dialog starts from the label's text, not from g_ave_max.
        frmKeisuInput.txtTaniInput.Text = lbl_ave_max.Text
        If frmKeisuInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lbl_ave_max.Text = Format(Val(lblEtcText.Text), "")
            ' The variable is read back from the reformatted label, so both agree. "8.0" becomes
            ' 8, then the text "8", then 8.
            g_ave_max = Val(lbl_ave_max.Text)
        End If

    End Sub

    Private Sub txtFileName_Click(sender As Object, e As EventArgs) Handles txtFileName.Click
        Dim l_pos As Integer
        ' Example: "C:\data\Test.csv" splits at position 7, giving the file name "Test.csv" and
        ' the folder "C:\data".
        l_pos = g_strSaveDirPath.LastIndexOf("\")
        If l_pos >= 0 Then
            SaveFileDialog1.FileName = g_strSaveDirPath.Substring(l_pos + 1)
        Else
            SaveFileDialog1.FileName = "Test001"
        End If
        ' This check needs a position above 0. A path such as "\x" gets the file name "x" but
        ' keeps the whole string as its folder.
        If l_pos > 0 Then
            SaveFileDialog1.InitialDirectory = g_strSaveDirPath.Substring(0, l_pos)
        Else
            SaveFileDialog1.InitialDirectory = g_strSaveDirPath
        End If

        SaveFileDialog1.Filter =
            "All files (*.*)|*.*"
        ' This restores the process current directory after the dialog closes, which the ini path
        ' in the settings handler relies on.
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The full path is kept for saving, but the box shows only the file name. The program
            ' splits paths at "\", so a "/" that the dialog gives off Windows is turned into one.
            g_strSaveDirPath = SaveFileDialog1.FileName.Replace(IO.Path.DirectorySeparatorChar, "\"c)
            ' The box shows only the name after the last "\".
            l_pos = g_strSaveDirPath.LastIndexOf("\")
            If l_pos >= 0 Then
                txtFileName.Text = g_strSaveDirPath.Substring(l_pos + 1)
            Else
                txtFileName.Text = "Test002"
            End If
        End If

    End Sub

    Private Sub ExtTaniMenuSel(p_no As Integer)
        ' Exactly one of the five Ext items ends up checked for p_no 0 to 4. Any other value
        ' unchecks all five.
        If p_no = 0 Then
            Ext1ToolStripMenuItem.Checked = True
        Else
            Ext1ToolStripMenuItem.Checked = False
        End If
        If p_no = 1 Then
            Ext2ToolStripMenuItem.Checked = True
        Else
            Ext2ToolStripMenuItem.Checked = False
        End If
        If p_no = 2 Then
            Ext3ToolStripMenuItem.Checked = True
        Else
            Ext3ToolStripMenuItem.Checked = False
        End If
        If p_no = 3 Then
            Ext4ToolStripMenuItem.Checked = True
        Else
            Ext4ToolStripMenuItem.Checked = False
        End If
        If p_no = 4 Then
            Ext5ToolStripMenuItem.Checked = True
        Else
            Ext5ToolStripMenuItem.Checked = False
        End If
    End Sub
    Private Sub Ext1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ext1ToolStripMenuItem.Click
        Dim objTmp

        ' Every unit item GetTaniMenuItemObj returns for indexes 0 to 21 is unchecked, and Nothing
        ' entries are skipped. The automatic unit choice is turned off too, so only the Ext item
        ' stays selected.
        For i As Integer = 0 To 21
            objTmp = GetTaniMenuItemObj(i)
            If Not IsNothing(objTmp) Then
                objTmp.Checked = False
            End If
        Next
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        ' The unit is the menu item's visible text, kept in slot 0.
        g_strMenuTani(0) = Ext1ToolStripMenuItem.Text
        Call ExtTaniMenuSel(0)
    End Sub
    Private Sub Ext2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ext2ToolStripMenuItem.Click

        Dim objTmp

        For i As Integer = 0 To 21
            objTmp = GetTaniMenuItemObj(i)
            If Not IsNothing(objTmp) Then
                objTmp.Checked = False
            End If
        Next
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        g_strMenuTani(0) = Ext2ToolStripMenuItem.Text
        ' Ext2 maps to index 1 in ExtTaniMenuSel. It is otherwise the same as Ext1.
        Call ExtTaniMenuSel(1)
    End Sub

    Private Sub Ext3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ext3ToolStripMenuItem.Click
        Dim objTmp

        For i As Integer = 0 To 21
            objTmp = GetTaniMenuItemObj(i)
            If Not IsNothing(objTmp) Then
                objTmp.Checked = False
            End If
        Next
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        g_strMenuTani(0) = Ext3ToolStripMenuItem.Text
        ' Ext3 maps to index 2.
        Call ExtTaniMenuSel(2)
    End Sub

    Private Sub Ext4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ext4ToolStripMenuItem.Click

        Dim objTmp

        For i As Integer = 0 To 21
            objTmp = GetTaniMenuItemObj(i)
            If Not IsNothing(objTmp) Then
                objTmp.Checked = False
            End If
        Next
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        g_strMenuTani(0) = Ext4ToolStripMenuItem.Text
        ' Ext4 maps to index 3.
        Call ExtTaniMenuSel(3)
    End Sub

    Private Sub Ext5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ext5ToolStripMenuItem.Click
        Dim objTmp

        For i As Integer = 0 To 21
            objTmp = GetTaniMenuItemObj(i)
            If Not IsNothing(objTmp) Then
                objTmp.Checked = False
            End If
        Next
        AutoTaniToolStripMenuItem.Checked = False
        g_AutoTaniChecked(0) = False
        g_strMenuTani(0) = Ext5ToolStripMenuItem.Text
        ' Ext5 maps to index 4, the last one ExtTaniMenuSel checks.
        Call ExtTaniMenuSel(4)
    End Sub

End Class
