''' <summary>
''' Builds an outgoing frame in a module-level byte buffer and then writes it to a serial port in
''' one call. Serial_send_byte appends raw bytes. Serial_send_byte_with_BCC appends each value as
''' two ASCII hex digits and adds it to a running sum. Calling it with -1 resets the buffer and the
''' sum, and calling it with -2 appends the sum's two's complement as hex. Serial_send_flush does
''' not clear the size, so each new frame must begin with the -1 call.
''' </summary>
Module modZigBee
  ''' <summary>
  ''' The buffer has 129 elements, indexes 0 through 128.
  ''' </summary>
  Private bytSendBuf(128) As Byte
  Private bytSendSize As Byte = 0
  Private bytSendBCC As Byte


  Private Function byte_to_str(bytDat As Int16) As String
    ' Keeps the low 8 bits as two hex digits, for example 10 gives "0A" and 255 gives "FF".
    Return Right("0" & Hex(bytDat And 255), 2)
  End Function

  ''' <summary>
  ''' A string yields the character code of its first character masked to 8 bits, for example "A"
  ''' gives 65; any type not listed, such as Long, gives -1.
  ''' </summary>
  Private Function Code_to_2byte_ASC(bytObj As Object) As Int16
    ' 正常に終了した場合、変換された2バイトのUniCodeを
    ' エラーとなった場合、0未満を返す
    Dim o_tmp2 As Byte = 0
    Select Case VarType(bytObj)
      Case VariantType.String
        o_tmp2 = Asc(bytObj) And 255
      Case VariantType.Byte
        o_tmp2 = bytObj
      Case VariantType.Integer
        o_tmp2 = bytObj And 255
      Case VariantType.Short
        o_tmp2 = bytObj And 255
      Case Else
        Return -1
    End Select
    Code_to_2byte_ASC = o_tmp2
  End Function

  Public Sub Serial_send_byte(bytObj As Object)
    Dim o_tmp2 As Int16
    o_tmp2 = modZigBee.Code_to_2byte_ASC(bytObj)

    If o_tmp2 >= 0 Then
      ' Bytes are stored only while the size is below 128; extra bytes are dropped without any
      ' error.
      If bytSendSize < UBound(bytSendBuf) Then
        bytSendBuf(bytSendSize) = o_tmp2 And 255
        bytSendSize += 1
      End If
    End If
  End Sub

  Public Sub Serial_send_byte_with_BCC(ByVal bytObj As Object)
    Dim strBCC As String
    Dim wk_tmp As Integer

    wk_tmp = -1

    ' An Integer above 255 is masked to its low byte, so 300 becomes 44; any other type goes
    ' through Code_to_2byte_ASC, so an unsupported type returns -1 and resets the frame.
    If VarType(bytObj) = VariantType.Integer Then
      wk_tmp = bytObj
      If wk_tmp > 255 Then
        wk_tmp = bytObj And 255
      End If
    Else
      wk_tmp = modZigBee.Code_to_2byte_ASC(bytObj)
    End If

    If wk_tmp = -1 Then
      bytSendBCC = 0
      bytSendSize = 0
    ElseIf wk_tmp = -2 Then
      ' For data bytes &H12 and &H34 the sum is &H46, and 256 - &H46 = &HBA is appended as "B"
      ' then "A", so data plus checksum sums to 0 modulo 256. The sum is not cleared here.
      bytSendBCC = (256 - bytSendBCC) And 255

      strBCC = "0" & Hex(bytSendBCC And 255)
      strBCC = Right(strBCC, 2)
      ' Like the data below, the digits are appended only while the buffer has room for both.
      If bytSendSize < UBound(bytSendBuf) Then
        bytSendBuf(bytSendSize) = Asc(Left(strBCC, 1))
        bytSendSize += 1
        bytSendBuf(bytSendSize) = Asc(Mid(strBCC, 2, 1))
        bytSendSize += 1
      End If
    Else
      bytSendBCC = (bytSendBCC + wk_tmp) And 255
      If bytSendSize < UBound(bytSendBuf) Then
        ' For example, &H3A becomes the text "3A" and is stored as the bytes &H33 and &H41.
        strBCC = "0" & Hex(wk_tmp And 255)
        '                                                                   'トランスに対応するための修正(１バイト毎に0xFF注意)
        strBCC = Right(strBCC, 2)                                       'トランスに対応するための修正(１バイト毎に0xFF注意)
        bytSendBuf(bytSendSize) = Asc(Left(strBCC, 1))
        bytSendSize += 1
        bytSendBuf(bytSendSize) = Asc(Mid(strBCC, 2, 1))
        bytSendSize += 1
      End If
    End If

  End Sub

  ''' <summary>
  ''' Returns the number of bytes written, or 0 when the port is closed; in both cases the buffer
  ''' contents and size are left unchanged.
  ''' </summary>
  Function Serial_send_flush(ByVal p_SerialPort) As Int16

    If p_SerialPort.IsOpen Then
      p_SerialPort.Write(bytSendBuf, 0, bytSendSize)

      Serial_send_flush = bytSendSize
    Else
      Serial_send_flush = 0
    End If

  End Function

End Module
