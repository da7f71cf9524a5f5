' Appends a block of text to a log file named for the current day, in a LOG folder under the
' current working directory, and creates the folder first when it is absent. Each call writes a
' separator line stamped with the current time, then the text, encoded as Shift_JIS. Returns 1 on
' success, or 0 after showing the exception in a message box.
Imports System.IO

Module modSaveText
  Private Const C_LOG_DIR = "\LOG"

  '*******************************************************************************
  'モジュール値：エラー文字列をファイルに保存
  '引数：
  'イベント：なし
  'メソッド：
  'クラス：なし
  '備考：modCsvの関数を参考に
  '*******************************************************************************
  Public Function TextSaveToFile(ByRef p_text As String) As Integer

    Dim strFileName As String
    Dim objFileWrite
    Dim strErrStep As Integer
    Dim iRetcd As Integer

    strErrStep = -1
    Try
      If System.IO.Directory.Exists(System.Environment.CurrentDirectory & C_LOG_DIR) = False Then
        MkDir(System.Environment.CurrentDirectory & C_LOG_DIR)
      End If

      Dim dtNow As Date = Now
      ' Year already has four digits, so Right(..., 4) keeps it, and month and day are
      ' zero-padded: month 3 becomes "03" and day 5 becomes "05", so file names sort in date
      ' order.
      strFileName = VB6Strings.Right("20" & Year(dtNow), 4) + VB6Strings.Right("0" & Month(dtNow), 2) + VB6Strings.Right("0" & DateAndTime.Day(dtNow), 2)
      strFileName = System.Environment.CurrentDirectory & C_LOG_DIR & "\" & strFileName & ".LOG"

      ' The append flag True adds to an existing file for the same day instead of overwriting it.
      objFileWrite = New StreamWriter(strFileName, True, System.Text.Encoding.GetEncoding("shift_jis"))

      strErrStep = 1

      objFileWrite.Write("-----------(保存時間 " & Now & ")-------------" & vbCrLf)
      objFileWrite.Write(p_text)
      objFileWrite.Close()

      strErrStep = -1

      iRetcd = 1

    Catch ex As Exception
      Dim err_msg As String

      iRetcd = 0
      err_msg = ex.ToString
      MsgBox(err_msg)
      ' strErrStep is 1 only between the open and the close, so the writer is closed here only
      ' when the failure happened after it was opened.
      If (strErrStep >= 0) Then
        If IsNothing(objFileWrite) = False Then
          objFileWrite.Close()
        End If
      End If

    End Try

    TextSaveToFile = iRetcd
  End Function

End Module
