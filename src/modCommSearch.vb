' Queries WMI for Plug and Play devices of one device class whose name contains "(COM", turns each
' name into "COMn description" text, and fills a caller-supplied menu through a callback.
' GetCommPortList builds the string array of entries. CommNameSearchAndMenuSet clears the menu and
' calls GetCommPortList. It then zero-pads each port number so that a plain string sort orders the
' ports numerically, and passes each entry to the callback with its 1-based position.
Imports System.Management
Module modCommSearch
    Public Function GetCommPortList(ByRef objList() As String) As Integer
        Dim objWMIService As Object
        Dim objItem As Object
        Dim objItems As Object
        Dim strComputer As String = "."
        Dim lngCnt As Integer
        Dim strBuf As String

        ' The "." host selects the local computer's root\cimv2 namespace through the WMI moniker;
        ' the objects are late-bound, so their members are resolved at run time.
        objWMIService = GetObject("winmgmts:\\" & strComputer & "\root\cimv2")

        objItems = objWMIService.ExecQuery("Select * from Win32_PNPEntity Where (ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}') and (Name like '%(COM%)')")

        lngCnt = objItems.Count
        lngCnt = 0

        ' objList stays Nothing when the query matches no device, which the caller tests with
        ' IsNothing rather than by count.
        objList = Nothing

        For Each objItem In objItems
            Console.WriteLine(objItem.Name)
            Dim tmpObj = Split(objItem.Name.ToString, "(")
            If UBound(tmpObj) > 0 Then
                '------------------------------------------------------
                ' ドライバ名称と、COM名称を関連付けます
                '------------------------------------------------------
                Dim tmp = Left(objItem.Name.ToString, InStrRev(objItem.Name.ToString, "(") - 1).Trim
                strBuf = tmpObj(0)
                ' Example: "USB Serial Device (COM3)" splits into "USB Serial Device " and
                ' "COM3)"; tmp is "USB Serial Device", and the last piece splits at ")" into
                ' "COM3", giving "COM3 USB Serial Device". Only the last parenthesized part is
                ' taken as the port name.
                tmpObj = Split(tmpObj(UBound(tmpObj)), ")")
                If UBound(tmpObj) > 0 Then
                    strBuf = tmpObj(0) & " " & tmp
                Else
                    ' Without a closing parenthesis the port name is unknown and is marked with
                    ' the "？？" prefix.
                    strBuf = "？？ " & tmp
                End If
            Else
                strBuf = objItem.Name.ToString
            End If

            ' The array grows by one element per device, so after the loop it holds exactly lngCnt
            ' entries.
            ReDim Preserve objList(lngCnt)
            objList(lngCnt) = strBuf
            lngCnt += 1
        Next

        GetCommPortList = lngCnt
    End Function

    ''' <summary>
    ''' Returns the number of ports placed in the menu, or 0 when none are found; the callback gets
    ''' position 0 first, then a 1-based position for each port.
    ''' </summary>
    Public Function CommNameSearchAndMenuSet(p_funcMenuSet As Callback) As Integer
        Dim lstCom() As String = Nothing
        Dim i As Integer
        Dim strComNum As String
        Dim varTmp

        '-----------------------------------
        ' スライダーメニューのExit以外の部分を消去
        '-----------------------------------
        p_funcMenuSet.Invoke(&H0, "", True)

        '-----------------------------------
        ' 有効なCOMポートをサーチ
        '-----------------------------------
        GetCommPortList(lstCom)

        If IsNothing(lstCom) Then
            MsgBox("有効なCOMポートが存在しません！", MsgBoxStyle.Critical)
            '-----------------------------------
            ' COM:を消してメニュー再設定
            '-----------------------------------
            p_funcMenuSet.Invoke(&H1, "<なし>", False)
            Return 0
        End If

        '-----------------------------------
        ' COMポート位置番号の先頭に０挿入してソート
        '-----------------------------------
        Dim comparer As StringComparer = StringComparer.OrdinalIgnoreCase
        Dim UBoundNo As Integer = UBound(lstCom)

        For i = 0 To UBoundNo
            ' Characters 4–5 of "COM3 USB..." are "3 "; Val gives 3 and Format gives "03", so the
            ' entry becomes "03,COM3 USB..." and "12,COM12 ..." sorts after it, whereas the raw
            ' names would put COM12 before COM3. This needs every entry to start with "COM".
            strComNum = Mid(lstCom(i), 4, 2)
            lstCom(i) = Format(Val(strComNum), "00") + "," + lstCom(i)
        Next
        Array.Sort(lstCom, comparer)

        '-----------------------------------
        ' メニュー再設定
        '-----------------------------------
        UBoundNo = UBound(lstCom)
        For i = 0 To UBoundNo
            'ソート用の先頭番号を削除
            varTmp = lstCom(i).Split(",")
            ' Positions start at 1 and are passed as Byte; element 1 of the split is the entry
            ' without its sort prefix.
            p_funcMenuSet.Invoke(CByte(i + 1), varTmp(1), True)
        Next

        Return UBound(lstCom) + 1
    End Function

End Module
