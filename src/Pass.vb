''' <summary>
''' Gate form: a matching TextBox1 entry opens a new DeviceAdjust window and closes this one;
''' otherwise an error is shown. Button2 just closes.
''' </summary>
Public Class Pass

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim s = New DeviceAdjust
        If TextBox1.Text = "<PASSWORD>" Then
            s.Show()
            Me.Close()
        Else
            MessageBox.Show("パスワードが正しくありません。", "エラー")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
