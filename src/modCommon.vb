' Holds application helpers: Win32 menu constants and user32 declarations with shared globals for
' a menu handle and item count, Shift JIS lead and trail byte tests, a byte-at-a-time Shift JIS to
' string appender, and VB6-style Left/Mid/Right helpers. ShiftJisByte_ToStr uses LIB_iskanji to
' hold a lead byte across calls and VB6Strings.Left to trim a decoded pair, so callers must feed
' it bytes in stream order.
Imports System.Text

Module modCommon
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' アプリケーション固有の関数、定数を定義するモジュール
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    '------------------------------------------------------------------------------------------------------
    ' Definitions for menu functions
    '------------------------------------------------------------------------------------------------------
    Public Const MF_BYPOSITION As Integer = &H400
    Public Const MF_REMOVE As Integer = &H1000

    Public Const MF_GRAYED As Integer = &H1     'メニュー無効
    Public Const MF_ENABLED As Integer = &H0    'メニュー有効

    ''' <summary>
    ''' GetSystemMenu returns the window's system menu handle that GetMenuItemCount, RemoveMenu and
    ''' EnableMenuItem take; DrawMenuBar repaints the menu bar after changes.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    Public Declare Function GetMenuItemCount Lib "user32.dll" (ByVal hMenu As IntPtr) As Integer
    Public Declare Function DrawMenuBar Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' With MF_BYPOSITION in the flags, uPosition is a zero-based item index rather than a command
    ''' ID.
    ''' </summary>
    Public Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal uPosition As Integer, ByVal uFlags As Integer) As Boolean
    Public Declare Function EnableMenuItem Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal uPosition As Integer, ByVal uEnable As Integer) As Boolean

    ''' <summary>
    ''' These are module-level, so all code in the project shares one menu handle and one count.
    ''' </summary>
    Public g_menu As IntPtr
    Public g_menuCount As Integer

    '
    '漢字:１ 漢字２の場合は０を返す
    '       １を返す場合，２バイト目の漢字
    '
    Public Function LIB_iskanji(ByVal p_chr As Byte)
        ' No As clause, so the result is an Object holding 0 or 1, which callers use directly in
        ' If, where 1 counts as True. Example: 0x82 gives 1, 0xB1 gives 0, 0xE0 gives 1, 0xFD
        ' gives 0.
        If p_chr < &H81 Then '0x81 以上が第一バイト
            LIB_iskanji = 0
        ElseIf p_chr < &HA0 Then '0xa0 未満が第一バイトの範囲
            LIB_iskanji = 1
        ElseIf p_chr < &HE0 Then '0xe0 未満が第一バイトチェック（漢字外）
            LIB_iskanji = 0
        ElseIf p_chr < &HFD Then '0xfd 未満が第一バイトの範囲
            LIB_iskanji = 1
        Else
            LIB_iskanji = 0 'これ以上は漢字外
        End If
    End Function
    '
    '漢字:１ 漢字２の場合は０を返す
    '       １を返す場合，２バイト目の漢字
    '
    Public Function LIB_iskanji2(ByVal p_chr As Byte)
        ' Example: 0x3F gives 0, 0x40 gives 1, 0x7F gives 0 and 0x80 gives 1, so the trail range
        ' has a gap at 0x7F only.
        If p_chr < &H40 Then '0x40 以上が第二バイト
            LIB_iskanji2 = 0
        ElseIf p_chr < &H7F Then '0x7f 未満が第二バイトの範囲
            LIB_iskanji2 = 1
        ElseIf p_chr < &H80 Then '0x80 以外が第二バイト
            LIB_iskanji2 = 0
        ElseIf p_chr < &HFD Then '0xfd 未満が第二バイトの範囲
            LIB_iskanji2 = 1
        Else
            LIB_iskanji2 = 0 'これ以上は漢字外
        End If
    End Function

    '***************************************************************************************
    ' 機能 :Shift JISの電文を文字列連結する関数
    ' 機能説明: 引数１で与えられた電文を、
    ' 引数２で与えられた文字列に連結する
    ' 引数 : p_str-R/W-CHAR*   -文字列
    ' : p_bytDat-R/ -unsigned char  -1byte のデータ
    ' 備考 :
    '***************************************************************************************
    Function ShiftJisByte_ToStr(ByRef p_str As String, ByVal p_bytDat As Byte) As Integer
        Dim strTemp As String
        ' Static, so a pending lead byte survives between calls and is shared by every caller;
        ' bytes must come from one stream, in order.
        Static sbytTemp As Byte
        Dim i2bytes(1) As Byte
        '-----------------------------------------------
        'データチェック
        '-----------------------------------------------
        If IsNothing(p_str) = True Then
            ' A Nothing target becomes an empty string so the concatenations below always have a
            ' string to extend.
            p_str = ""
        End If

        If p_bytDat = 0 Then
            ' A zero byte appends nothing and discards any pending lead byte, acting as a reset.
            sbytTemp = 0
        Else
            ' A nonzero stored byte means the previous call saw a lead byte; this byte completes
            ' the pair whatever its value.
            If sbytTemp Then
                '--------------------------------------------
                '漢字２バイトが揃った
                '--------------------------------------------
                i2bytes(0) = sbytTemp : i2bytes(1) = p_bytDat
                ' Cleared before decoding so that the next byte starts a new character.
                sbytTemp = &H0
                '----------------------------------------
                'p_bytDat は漢字の２バイト目なので p_str に
                '連結してもよいか、まずチェックする
                '----------------------------------------
                strTemp = System.Text.Encoding.GetEncoding(932).GetString(i2bytes)

                ' If the decoded text contains a NUL, only its first character is kept.
                If InStr(strTemp, Chr(&H0)) > 0 Then
                    '漢字2バイト目が null の場合の対処
                    strTemp = VB6Strings.Left(strTemp, 1)
                End If

                '----------------------------------
                '漢字 1 バイト目と 2 バイト目の連結
                '----------------------------------
                p_str = p_str + strTemp
            Else
                '--------------------------------------------
                'Shift JIS 漢字１バイト目かどうか確認
                'Shift JIS 漢字１バイト目だと分かった場合
                '--------------------------------------------
                If LIB_iskanji(p_bytDat) Then
                    ' A lead byte appends nothing yet; it waits for the next call to supply the
                    ' trail byte.
                    sbytTemp = p_bytDat
                Else
                    '--------------------------------------------
                    '一般文字の場合
                    '--------------------------------------------
                    p_str = p_str + Chr(p_bytDat)
                End If

            End If
        End If
        ' Always returns 0; the result is carried only in p_str.
        Return 0
    End Function

    ''' <summary>
    ''' VB6-style helpers with 1-based positions that return the whole string or an empty one
    ''' instead of throwing when a length runs past the end; stTarget must not be Nothing.
    ''' </summary>
    Public Class VB6Strings
        Public Shared Function Left(ByVal stTarget As String, ByVal iLength As Integer) As String 'VB6
            If iLength <= stTarget.Length Then
                Return stTarget.Substring(0, iLength)
            Else
                Return stTarget
            End If
        End Function
        ''' <summary>
        ''' Example: Mid("COM12", 4) is "12"; a start past the end gives an empty string. iStart
        ''' must be at least 1.
        ''' </summary>
        Public Shared Function Mid(ByVal stTarget As String, ByVal iStart As Integer) As String
            If iStart <= stTarget.Length Then
                Return stTarget.Substring(iStart - 1)
            Else
                Return String.Empty
            End If
        End Function
        Public Shared Function Mid(ByVal stTarget As String, ByVal iStart As Integer, ByVal iLength As Integer) As String
            If iStart <= stTarget.Length Then
                ' Example: Mid("abc", 2, 5) runs past the end and returns "bc" instead of
                ' throwing.
                If (iStart + iLength - 1) <= stTarget.Length Then
                    Return stTarget.Substring(iStart - 1, iLength)
                Else
                    Return stTarget.Substring(iStart - 1)
                End If
            Else
                Return String.Empty
            End If
        End Function
        Public Shared Function Right(ByVal stTarget As String, ByVal iLength As Integer) As String 'VB6
            If iLength <= stTarget.Length Then
                ' Example: Right("abcdef", 2) is "ef", and Right("ab", 5) is "ab".
                Return stTarget.Substring(stTarget.Length - iLength)
            Else
                Return stTarget
            End If
        End Function
    End Class
End Module
