''' <summary>
''' Shows the model that デバイス読込 read from the device on the port in Label1.
''' </summary>
Public Class frmDeviceConfig
    Public device As Integer

    ''' <summary>
    ''' Model names by device code, as デバイス読込 sets them.
    ''' </summary>
    Private ReadOnly l_strModel() As String = {"KSM32", "KSM32A", "KSM32 jump", "DFB use", "KS3200A", "KS3285A", "KS3213A", "KS3219A"}

    Private Sub frmDeviceConfig_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The default instance is shown again on each read, so the model is filled in every time.
        If Me.Visible Then
            lblModel.Text = l_strModel(device)
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub
End Class
