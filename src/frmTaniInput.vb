Public Class frmTaniInput
    Private l_sglVal As Single

    Private Sub frmTaniInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prefills the box with the text of the first checked unit menu item, checked in order 1
        ' to 5; if none is checked, the box keeps its existing text.
        If Form1.Ext1ToolStripMenuItem.Checked Then
            txtTaniInput.Text = Form1.Ext1ToolStripMenuItem.Text
        ElseIf Form1.Ext2ToolStripMenuItem.Checked Then
            txtTaniInput.Text = Form1.Ext2ToolStripMenuItem.Text
        ElseIf Form1.Ext3ToolStripMenuItem.Checked Then
            txtTaniInput.Text = Form1.Ext3ToolStripMenuItem.Text
        ElseIf Form1.Ext4ToolStripMenuItem.Checked Then
            txtTaniInput.Text = Form1.Ext4ToolStripMenuItem.Text
        ElseIf Form1.Ext5ToolStripMenuItem.Checked Then
            txtTaniInput.Text = Form1.Ext5ToolStripMenuItem.Text
        End If
    End Sub

    Private Sub cmdDelAll_Click(sender As Object, e As EventArgs) Handles cmdDelAll.Click
        System.Media.SystemSounds.Asterisk.Play()
        ' Slots are cleared only if the user confirms with Yes, and the form closes only in that
        ' case.
        If MsgBox($"登録済みの単位を全部削除します。{vbCrLf}よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            For i As Integer = 0 To 4
                Dim mnuItem As ToolStripMenuItem = Form1.GetExtItemMenu(i)
                ' Clearing stops at the first index with no menu item, so any later slots are left
                ' as they are.
                If IsNothing(mnuItem) Then Exit For

                mnuItem.Tag = Nothing
                mnuItem.Visible = False
                g_strUnitExt(i) = ""
            Next
            Me.Close()
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim i As Integer
        For i = 0 To 4
            Dim mnuItem As ToolStripMenuItem = Form1.GetExtItemMenu(i)
            ' Tries slots 0 to 4 in order and stores the text into g_strUnitExt only for the first
            ' slot where SetExtItemMenu returns 0.
            If Form1.SetExtItemMenu(i, txtTaniInput.Text, True) = 0 Then
                g_strUnitExt(i) = txtTaniInput.Text
                Exit For
            End If
        Next
        ' A For loop that finishes without Exit For leaves i at 5, so this means no slot accepted
        ' the unit.
        If i > 4 Then
            MsgBox("単位は、全て登録済みです!", MsgBoxStyle.Critical)
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtTaniInput_Click(sender As Object, e As EventArgs) Handles txtTaniInput.Click
        ' Selects all the text on click so that typing replaces it.
        txtTaniInput.SelectionStart = 0
        txtTaniInput.SelectionLength = txtTaniInput.TextLength
    End Sub

    Private Sub txtTaniInput_TextChanged(sender As Object, e As EventArgs) Handles txtTaniInput.TextChanged

    End Sub
End Class
