' Wraps a serial port passed in as a late-bound Object to open it, close it, read from it and
' write to it. Opening sets modSerial_comOpened to 1. Closing clears that flag, hands the port to
' a background thread through the objSerial field, and polls until the port reports closed or
' about a second passes. Receiving reads the bytes available at entry, passes each one to
' ShiftJisByte_ToStr, and optionally hex-dumps them.
Imports System.IO.Ports
Imports System.Threading

Module modSerial
  Delegate Function txtRecvDelegate(ByVal p_str As String, ByVal p_iTime As Integer) As Integer

  Public modSerial_comOpened As Integer
  Private l_recvString As String
  Private objSerial
  ''' <summary>
  ''' Returns 0 once the port opens, or -1 after showing a message; UnauthorizedAccessException is
  ''' reported as the port already being used by another application. err_step records which setting
  ''' was being applied when an error occurred.
  ''' </summary>
  Public Function modSerialOpen(ByVal p_objSerial As Object, ByVal p_strPortName As String, ByVal p_baudRate As Integer, ByVal p_encoding As System.Text.Encoding) As Object
    Dim err_step As String

    err_step = "SerialOpen 開始"
    Try
      ' BaudRate is read before it is assigned, so the message reports the port's previous rate.
      err_step = "SerialOpen ボーレート設定:" & p_objSerial.BaudRate
      p_objSerial.BaudRate = p_baudRate

      err_step = "SerialOpen Encoding:"
      p_objSerial.Encoding = p_encoding

      err_step = "SerialOpen " & p_strPortName
      p_objSerial.PortName = p_strPortName

      err_step = "SerialOpen Open 直前!(" & p_strPortName & ")"
      p_objSerial.Open()

      modSerial_comOpened = 1
      modSerialOpen = 0
    Catch ex As UnauthorizedAccessException
      MsgBox(p_strPortName & "は、既に他のアプリケーションで使用しています！", MsgBoxStyle.Critical)
      GoTo _Error_el
    Catch ex As ArgumentException
      MsgBox("エラーが発生しました. " + err_step + vbCrLf + "あれ？", MsgBoxStyle.OkOnly, "SerialOpen")
      GoTo _Error_el
    Catch ex As Exception
      MsgBox("エラーが発生しました. " + err_step + vbCrLf + ex.Message.ToString, MsgBoxStyle.OkOnly, "SerialOpen")
      GoTo _Error_el
    End Try

    Exit Function

_Error_el:
    modSerialOpen = -1
    Exit Function

  End Function

  ''' <summary>
  ''' When the port is not open, nothing is done and the function returns 0, its default value.
  ''' Otherwise Close runs on another thread and this thread checks IsOpen every 100 ms up to 11
  ''' times, returning 0 once the port is closed or -1 if it is still open.
  ''' </summary>
  Public Function modSerialClose(ByVal p_objSerial As Object) As Integer
    If p_objSerial.IsOpen Then
      Try
        ' Both the field and the flag must be set before the thread starts, because
        ' SerialClose_Proc reads objSerial and closes the port only while modSerial_comOpened is
        ' 0.
        objSerial = p_objSerial
        modSerial_comOpened = 0
        Dim wk_ret As Integer
        wk_ret = -1
        Dim closeThread As System.Threading.Thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf SerialClose_Proc))
        closeThread.Start()
        Dim wk_l As Integer
        wk_l = 0
        Do While True
          System.Threading.Thread.Sleep(100)
          If p_objSerial.IsOpen = False Then
            wk_ret = 0
            Exit Do
          End If
          wk_l = wk_l + 1
          If wk_l > 10 Then
            Exit Do
          End If
        Loop
        modSerialClose = wk_ret
      Catch ex As Exception
        MsgBox("エラーが発生しました. " + ex.Message.ToString, MsgBoxStyle.OkOnly, "modSerialClose")
        modSerialClose = -1
      End Try
    End If
  End Function

  ''' <summary>
  ''' Any exception from Close is swallowed, so the polling loop in modSerialClose is the only way a
  ''' caller sees that the close failed.
  ''' </summary>
  Private Sub SerialClose_Proc()
    If objSerial.IsOpen Then
      If modSerial_comOpened = 0 Then
        Try
          objSerial.Close()
        Catch ex As Exception
        End Try
      End If
    End If
  End Sub

  Public Function modSerialRecv(ByVal form As Form, ByVal p_SerialPort As Object, ByVal p_DebugDispType As Integer) As Integer
    Static preRecvReadCode As Byte = 0
    Dim debugDispRecvStr(1) As Object
    Dim bytesRead As Integer
    Dim byte_Array() As Byte
    Dim i As Integer

    ' The count is taken once at entry, so bytes that arrive during the loop are left for the next
    ' call.
    bytesRead = p_SerialPort.BytesToRead
    i = 0
    byte_Array = New Byte(bytesRead - 1) {}
    For i = 0 To byte_Array.Length - 1
      byte_Array(i) = CType(p_SerialPort.ReadByte(), Byte)
      ShiftJisByte_ToStr(l_recvString, byte_Array(i))
    Next
    ' The hex dump runs when bit 0 of p_DebugDispType is clear.
    If (p_DebugDispType And &H1) = 0 Then          '16進ダンプ出力
      modDumpStr.dump_str(byte_Array, byte_Array.Length)
    End If
    ' The text built from this call's bytes is discarded here, so each call starts from an empty
    ' string.
    l_recvString = ""
  End Function

  Public Function modSerialWriteByte(ByVal objSerial As Object, ByVal p_byte As Byte) As Integer
    Dim byteAryWrite() As Byte
    ReDim byteAryWrite(1)
    ' The parameter objSerial shadows the module field of the same name, and the function returns
    ' -1 without writing when that port is closed.
    If objSerial.IsOpen Then
      byteAryWrite(0) = 13                                                  '<CR>付加
      objSerial.Write(byteAryWrite, 0, 1)
      modSerialWriteByte = 0
    Else
      modSerialWriteByte = -1
    End If
  End Function

End Module
