''' <summary>
''' Device window opened from the model items under デバイス設定. Its caller sets the port and
''' the mode on Form1 before Show.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblPort.Text = g_frmForm1.com_name
        lblMode.Text = IIf(g_frmForm1.Mode2_flg, "Mode2", "Mode1")
    End Sub
End Class
