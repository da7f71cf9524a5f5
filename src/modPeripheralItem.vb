' Queries WMI for network adapter configurations and builds a display list of the adapters that
' have IP enabled. Each entry is taken from the adapter caption and gets the first four-part
' address appended when one is found. The caller's array is resized and filled in place, and the
' function returns how many entries it wrote. An error inside the loop shows a message box naming
' the last step reached.
Imports System.Management

Module modPeripheralItem


  '*******************************************************************************
  'モジュール値：ネットワークのアダプタまたはデバイスの数を返す
  '引数：objList 取得した名称を格納
  'イベント：なし
  'メソッド：なし
  'クラス：なし
  '*******************************************************************************
  Public Function GetNetworkAdapterList(ByRef objList() As String) As Integer

    Dim intCnt As Integer
    Dim strQuery As String = "SELECT * FROM Win32_NetworkAdapterConfiguration"
    Dim Searcher As New ManagementObjectSearcher(strQuery)
    Dim DeviceList As ManagementObjectCollection
    Dim strErrStep As String

    ' Get runs outside the Try, so an exception from the WMI query reaches the caller instead of
    ' the message box.
    DeviceList = Searcher.Get
    strErrStep = ""
    intCnt = 0
    Try
      strErrStep = "ネットワークアダプター検出開始"
      Dim Device As ManagementObject
      For Each Device In DeviceList
        strErrStep = "For Each OK!"

        'IPアドレスが有効なNICを検出した場合
        If DirectCast(Device.Item("IPEnabled"), Boolean) Then
          Console.WriteLine(Device.Item("Caption"))

          '格納している配列の要素数を宣言
          ReDim Preserve objList(intCnt)
          strErrStep = "DirectCat IPEnabled OK!"

          Dim tmp_strPath As Object
          Dim strname As String
          ' A caption such as "[00000001] Some Adapter" splits on "]" into two parts, and the
          ' second part is trimmed to "Some Adapter"; a caption with no "]" is used whole.
          tmp_strPath = Split(Device.Item("Caption").ToString, "]")
          strErrStep = "Split(Caption) OK!"
          If UBound(tmp_strPath) > 0 Then
            strname = tmp_strPath(1).ToString.Trim
          Else
            strname = Device.Item("Caption").ToString
          End If

          strErrStep = "Ubound OK!(" & strname & ")"
          objList(intCnt) = strname

          strErrStep = "For Each DirectCat IPAddress 実行前(" & strname & ")"

          For Each ipaddress As String In DirectCast(Device.Item("IPAddress"), String())

            '最初の有効なアドレスを取得
            Dim tmp_strArr As String()
            tmp_strArr = Split(ipaddress, ".")
            strErrStep = "Split()" & ipaddress & "OK!"
            If UBound(tmp_strArr) = 3 Then
              objList(intCnt) = objList(intCnt) & " [" & ipaddress & "]"
              Exit For
            End If
          Next ipaddress

          intCnt = intCnt + 1
          strErrStep = "Next Adapter check!" & intCnt

        End If
      Next Device
      strErrStep = "Try End"
    Catch ex As Exception
      ' After an error, the count reached so far is still returned, and objList may hold one more
      ' slot than that count if the failure came after the ReDim.
      MsgBox("GetNetworkAdapterList intCnt:" & intCnt & vbCrLf & strErrStep)
    End Try

    GetNetworkAdapterList = intCnt

  End Function

End Module
