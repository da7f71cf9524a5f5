''' <summary>
''' Moving average over the last Ave_Max values given to Ave_AddVal.
''' </summary>
Public Class classAve
    Private m_vals As New Queue(Of Single)
    Private m_max As Integer

    Public Sub InitAveMax(ByVal p_max As Integer)
        m_vals.Clear()
        m_max = p_max
    End Sub

    Public Sub Ave_AddVal(ByVal p_val As Single)
        m_vals.Enqueue(p_val)
        ' Drops the oldest values until at most m_max remain; with m_max 3, adding a fourth value
        ' drops the first, and with m_max 0 (before InitAveMax) nothing stays.
        While m_vals.Count > m_max
            m_vals.Dequeue()
        End While
    End Sub

    Public ReadOnly Property Ave_Num As Integer
        Get
            Return m_vals.Count
        End Get
    End Property

    Public ReadOnly Property Ave_Cal As Single
        Get
            ' Read this only when Ave_Num is above zero, since Average throws on an empty queue.
            Return m_vals.Average()
        End Get
    End Property
End Class
