''' <summary>
''' Opens, closes, reads and writes a serial port passed in late-bound as Object, showing message
''' boxes on errors and returning 0 for success or -1 for failure. modSerial2_comOpened is set to 1
''' after a successful open and to 0 when a close is requested. Closing runs on a worker thread that
''' reads the port from the shared objSerial field while the caller polls IsOpen. Received bytes are
''' fed one at a time into a module string buffer, which is cleared after each read.
''' </summary>
Module modSerial2

    Public modSerial2_comOpened As Integer
    Private l_recvString As String
    Private objSerial As Object   'コールバック関数に渡すためのModuleを通さないオブジェクトの参照変数


    Public Function modSerial2Open(ByVal p_objSerial As Object, ByVal p_strPortName As String, ByVal p_baudRate As Integer, ByVal p_encoding As System.Text.Encoding) As Object


        ' Each step updates currentProc so the catch blocks can report the stage where setup or
        ' opening failed.
        Dim currentProc As String = "SerialOpen 開始"
        Try
            currentProc = "SerialOpen ボーレート設定:" & p_objSerial.BaudRate
            p_objSerial.BaudRate = p_baudRate

            currentProc = "SerialOpen Encoding:"
            p_objSerial.Encoding = p_encoding
            currentProc = "SerialOpen " & p_strPortName
            p_objSerial.PortName = p_strPortName

            currentProc = "SerialOpen Open 直前!" & "(" & p_strPortName & ")"

            p_objSerial.Open()

            modSerial2_comOpened = 1

            modSerial2Open = 0
            Exit Function
        Catch ex As System.UnauthorizedAccessException
            MsgBox(p_strPortName & "は、既に他のアプリケーションで使用しています！", MsgBoxStyle.Critical)
        Catch ex As ArgumentException
            MsgBox("エラーが発生しました. " & currentProc & vbCrLf & "？？？", , "SerialOpen")
        Catch ex As Exception
            MsgBox("エラーが発生しました. " & currentProc & vbCrLf & ex.Message.ToString, , "SerialOpen")
        End Try

        ' Reached only after a caught exception; success exits earlier with 0.
        Return -1

    End Function
    Public Function modSerial2Close(ByVal p_objSerial As Object) As Integer
        If p_objSerial.IsOpen Then ''シリアルポートが開いている場合。
            Try

                ' Stored in the module field because the thread procedure takes no arguments.
                objSerial = p_objSerial


                ' Must be cleared before the thread starts, since Serial2Close_Proc closes only
                ' while this flag is 0.
                modSerial2_comOpened = 0
                modSerial2Close = -1
                Dim closeThread As New Threading.Thread(AddressOf Serial2Close_Proc)
                closeThread.Start()
                ' Polls 11 times at 100 ms, so it waits about 1.1 s before giving up and leaving
                ' the result at -1.
                For i As Integer = 0 To 10
                    System.Threading.Thread.Sleep(100)
                    If p_objSerial.IsOpen = False Then
                        modSerial2Close = 0
                        Exit For
                    End If
                Next
            Catch ex As Exception
                MsgBox("エラーが発生しました. " & ex.Message.ToString, , "modSerialClose")
                modSerial2Close = -1
            End Try
        End If
    End Function
    Private Sub Serial2Close_Proc()
        If objSerial.IsOpen Then ''シリアルポートが開いている場合。
            If modSerial2_comOpened = 0 Then
                Try
                    ' Exceptions from Close are ignored on the worker thread.
                    objSerial.Close()
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub
    Public Delegate Function txtRecvDelegate(ByVal p_str As String, ByVal p_iTime As Integer) As Integer

    Public Function modSerial2Recv(ByVal form As System.Windows.Forms.Form, ByVal p_SerialPort As Object, ByVal p_DebugDispType As Integer) As Integer
        Dim recvData() As Byte
        Dim idx As Integer
        Static recvNum As Byte = 0
        Const DEBUG_DISP_FMT_END As Integer = &H1
        Dim wFormat(1) As Object

        Dim recvSize As Integer = p_SerialPort.BytesToRead()
        idx = 0 'シフトJIS文字列の変換用インデックス
        ' With no bytes waiting, recvSize - 1 is -1, giving an empty array, so the loop does
        ' nothing.
        ReDim recvData(recvSize - 1)
        For idx = 0 To (recvData.Length - 1)

            recvData(idx) = p_SerialPort.ReadByte()

            '日本語文字コードの可能性?
            modCommon.ShiftJisByte_ToStr(l_recvString, recvData(idx))
        Next

        ' Dumps the raw bytes only when bit 0 of p_DebugDispType is clear; for example, 2 dumps
        ' but 3 does not.
        If (p_DebugDispType And DEBUG_DISP_FMT_END) = 0 Then
            modDumpStr.dump_str(recvData, recvData.Length)
        End If

        l_recvString = ""
    End Function
    Public Function modSerial2WriteByte(ByVal objSerial As Object, ByVal p_byte As Byte) As Integer
        Dim sendBuf(1) As Byte
        ' Returns -1 without writing when the port is closed.
        If Not objSerial.IsOpen Then
            modSerial2WriteByte = -1
            Exit Function
        End If

        sendBuf(0) = &HD
        objSerial.Write(sendBuf, 0, 1)
        modSerial2WriteByte = 0
    End Function
End Module
