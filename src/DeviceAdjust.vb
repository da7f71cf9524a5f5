''' <summary>
''' Device adjustment window, opened by Pass once the password matches.
''' </summary>
Public Class DeviceAdjust
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "デバイス調整"
    End Sub
End Class
