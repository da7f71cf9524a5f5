''' <summary>
''' Scale conversion dialog opened from the 変換... cell of frmTaniKeisuMinMax. OK works out
''' Offset1, Keisu and Offset2 so that (raw + Offset1) * Keisu + Offset2, as SetPanelDatas
''' computes it, maps the input range onto the shown range.
''' </summary>
Public Class frmAutoCalc
    Public set_flg As Boolean
    Public sglOffset1 As Single
    Public sglKeisu As Single
    Public sglOffset2 As Single

    Public Sub New()
        InitializeComponent()
        ' The grid's unit list, so the saved indexes comb1 and comb2 stay valid.
        For Each objTani As Object In frmTaniKeisuMinMax.cmbTani.Items
            ComboBox1.Items.Add(objTani)
            ComboBox2.Items.Add(objTani)
        Next
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The caller converts every box with CSng, so each must hold a number.
        For Each txtBox As TextBox In {txtMinBefore, txtMaxBefore, txtMinAfter, txtMaxAfter, TextBox1, TextBox2, TextBox3, TextBox4}
            If Not IsNumeric(txtBox.Text) Then
                MsgBox("数値を入力してください。", MsgBoxStyle.Exclamation)
                txtBox.Focus()
                Exit Sub
            End If
        Next
        Dim sglMinBefore As Single = CSng(txtMinBefore.Text)
        Dim sglMaxBefore As Single = CSng(txtMaxBefore.Text)
        Dim sglMinAfter As Single = CSng(txtMinAfter.Text)
        Dim sglMaxAfter As Single = CSng(txtMaxAfter.Text)
        If sglMinBefore = sglMaxBefore Then
            MsgBox("変換前の最小値と最大値が同じです。", MsgBoxStyle.Exclamation)
            txtMaxBefore.Focus()
            Exit Sub
        End If

        sglOffset1 = -sglMinBefore
        sglKeisu = (sglMaxAfter - sglMinAfter) / (sglMaxBefore - sglMinBefore)
        sglOffset2 = sglMinAfter
        set_flg = True
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
