''' <summary>
''' Renders a byte array as a text hex dump of 16 space-separated two-digit hex values per line,
''' each line followed by two spaces and a quoted text column. In that column, printable ASCII bytes
''' appear as themselves, Shift JIS pairs recognized through LIB_iskanji appear as one decoded
''' character, and other bytes appear as ".". A lead byte in the last position is kept in a static
''' variable and paired with the first byte of the next call.
''' </summary>
Module modDumpStr
    ''' <summary>
    ''' A single double-quote character that brackets each text column.
    ''' </summary>
    Private Const C_KUGIRI As String = """"

    Function dump_str(ByVal p_Bytes() As Byte, ByVal p_size As Integer) As String
        Dim wHex As String
        Dim i As Integer
        Dim strDMP As String
        Dim wBytes(2) As Byte
        Dim ascstr As String
        Dim Kanji As Integer
        Static sbytTemp As Byte

        On Error GoTo Err_Handler

        dump_str = ""

        strDMP = ""
        Kanji = 0

        ' An empty buffer returns an empty string; p_size must not exceed the array length.
        If p_size = 0 Then
            Exit Function
        End If

        For i = 0 To p_size - 1
            ' At each multiple of 16 after the first byte, the previous line's text column is
            ' closed and a new line begins.
            If i > 0 And (i Mod 16) = 0 Then
                dump_str = dump_str + "  " + C_KUGIRI + strDMP + C_KUGIRI & vbCrLf
                strDMP = ""
            End If
            ' Padding, then keeping the last two digits, always yields two hex digits: Hex(10) is
            ' "A", giving "0A".
            wHex = "00" & Hex(p_Bytes(i))
            If (i Mod 16) = 0 Then
                dump_str = dump_str + wHex.Substring(wHex.Length - 2, 2)
            Else
                dump_str = dump_str + " " + wHex.Substring(wHex.Length - 2, 2)
            End If

            ' sbytTemp is nonzero only when an earlier call ended on a lead byte, so this pairs it
            ' with the first byte of this call.
            If LIB_iskanji(sbytTemp) Then
                wBytes(0) = sbytTemp
                wBytes(1) = p_Bytes(i)
                ' Only the two bytes of the pair are decoded, and the trail byte is not shown again
                ' on its own.
                strDMP = System.Text.Encoding.GetEncoding(932).GetString(wBytes, 0, 2)
                sbytTemp = 0
                Kanji = 2
            Else
                ' Kanji 0 marks a free byte, 1 the lead byte of a pair just handled, and 2 its
                ' trail byte, which adds no text.
                If Kanji = 0 Then
                    If LIB_iskanji(p_Bytes(i)) Then
                        ' Example: with 0x82 then 0xA0 at i=0, the pair is decoded into the text
                        ' column at once and Kanji becomes 1; at i=1 Kanji becomes 2 and is reset
                        ' to 0 below, so the trail byte adds nothing. A pair split at column 15
                        ' shows its character on the first line.
                        If (p_size - 1) > i Then
                            wBytes(0) = p_Bytes(i)
                            wBytes(1) = p_Bytes(i + 1)
                            ascstr = System.Text.Encoding.GetEncoding(932).GetString(wBytes)
                            Dim tmp As Integer
                            tmp = InStr(ascstr, vbNullChar, CompareMethod.Binary)
                            If tmp > 0 Then
                                ascstr = VB6Strings.Left(ascstr, 1)
                            End If
                            strDMP = strDMP + ascstr
                            Kanji = 1
                        Else
                            ' A lead byte in the last position waits in sbytTemp and appears in no
                            ' text column of this call.
                            sbytTemp = p_Bytes(i)
                            Kanji = 1
                        End If
                    Else
                        Kanji = 0
                    End If
                Else
                    If Kanji <> 0 Then
                        Kanji = 2
                    End If
                End If
            End If

            If Kanji = 0 Then
                If p_Bytes(i) >= &H20 And p_Bytes(i) <= &H7E Then
                    strDMP = strDMP + Chr(p_Bytes(i))
                Else
                    strDMP = strDMP + "."
                End If
            ElseIf Kanji = 2 Then
                Kanji = 0
            End If
        Next
        If strDMP.Length > 0 Then
            ' Pads the hex part of a short last line to full width at three characters per byte: 5
            ' bytes leave (16-5)*3 = 33 spaces, and a full line of 16 gets none.
            dump_str = dump_str + "  " + Space(((16 - (i Mod 16)) Mod 16) * 3) + C_KUGIRI + strDMP + C_KUGIRI & vbCrLf
        End If

        Exit Function
Err_Handler:
        ' Any error shows a message box, and Resume Next continues with the statement after the
        ' failing one.
        MsgBox("dump_str:" + ErrorToString)
        Resume Next
    End Function
End Module
