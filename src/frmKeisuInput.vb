''' <summary>
''' Dialog that edits a text value and a background colour; either button copies the text into
''' Form1's label and closes, while Load shows a lower- or upper-limit checkbox chosen by
''' l_UpperLowerSel.
''' </summary>
Public Class frmKeisuInput
    ''' <summary>
    ''' Seeds the colour dialog and is replaced only when that dialog returns OK.
    ''' </summary>
    Public l_BkColor As Color
    ''' <summary>
    ''' Read only in Load, so it must be set before the form loads: 0 selects lower limit, 1 upper,
    ''' anything else hides the checkbox.
    ''' </summary>
    Public l_UpperLowerSel As Long

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Form1.lblEtcText.Text = txtTaniInput.Text
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel also copies the text, exactly as OK does.
        Form1.lblEtcText.Text = txtTaniInput.Text
        Me.Close()
    End Sub

    Private Sub frmKeisuInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtTaniInput.Focus()
        txtTaniInput.SelectAll()
    End Sub

    Private Sub cmdBkCol_Click(sender As Object, e As EventArgs) Handles cmdBkCol.Click
        ColorDialog1.Color = l_BkColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            l_BkColor = ColorDialog1.Color
            cmdBkCol.BackColor = l_BkColor
        End If
    End Sub

    Private Sub frmKeisuInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If l_UpperLowerSel = 0 Then
            chkLimit.Text = "下限設定"
            chkLimit.Visible = True
            ' Checked whenever element 0 is nonzero, e.g. 5 gives True.
            chkLimit.Checked = IIf(g_chkLowerLimit(0) <> 0, True, False)
        ElseIf l_UpperLowerSel = 1 Then
            chkLimit.Text = "上限設定"
            chkLimit.Visible = True
            chkLimit.Checked = IIf(g_chkUpperLimit(0) <> 0, True, False)
        Else
            chkLimit.Visible = False
        End If

    End Sub
End Class
