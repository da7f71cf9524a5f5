' Loads the application's settings from an INI file into module-level globals and saves them back,
' using the Windows profile-string functions from kernel32. GetProfileDatas reads each key with a
' built-in default and parses the text, and SetProfileDatas writes the same globals back as text.
' Both return 0 on success, or -1 after showing the exception in a message box. Per-channel
' settings are stored as one comma-separated line per key and moved between text and arrays by the
' StringTo*Array and *ArrayToString helpers, so the target arrays must already be allocated before
' a load. The "Sampling" and "DropValHold" keys also have their own small load and save routines,
' and g_chk_ManuSamp decides whether they are used, so that flag must be set before they run.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Runtime.InteropServices
''' <summary>
''' Option Strict Off is what lets the Double returned by Val, and the late-bound Object token
''' arrays, be assigned straight to the Integer, Single, String and Color targets below without
''' explicit conversions.
''' </summary>
Module modIniFile
    ' Declare functions used to read/write to 
    ' settings file.

    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Ansi)>
    Function WritePrivateProfileString(
    ByVal lpAppName As String,
    ByVal lpKeyName As String,
    ByVal lpString As String,
    ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Copies the key's text into lpReturnedString, cut to nSize characters. If the file, section
    ''' or key is missing, it copies lpDefault instead. Every caller here ignores the returned
    ''' length and reads the builder.
    ''' </summary>
    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)>
    Public Function GetPrivateProfileString(
    ByVal lpAppName As String,
    ByVal lpKeyName As String,
    ByVal lpDefault As String,
    ByVal lpReturnedString As System.Text.StringBuilder,
    ByVal nSize As Integer,
    ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)>
    Public Function GetPrivateProfileInt(
       ByVal lpAppName As String,
       ByVal lpKeyName As String,
       ByVal nDefault As Integer,
       ByVal lpFileName As String) As Integer
    End Function

    ' Declare Global constants to use when reading/writing to settings file.
    Public Const C_STR_CH_ID_LIST As String = "CH_ID_LIST"
    Public Const C_STR_FILE_PATH As String = "FILE_PATH"
    ''' <summary>
    ''' These constants are the section names in the file, and the port keys live in a section named
    ''' "COM". Renaming a constant moves its keys to another section, so files saved earlier would
    ''' then load only defaults.
    ''' </summary>
    Public Const C_STR_COM_PORT As String = "COM"
    Public Const C_STR_SETTING As String = "SETTING"
    ''' <summary>
    ''' GetProfileDatas passes the literal "7" as the BatteryLow default rather than this constant,
    ''' so changing the constant alone does not change that default.
    ''' </summary>
    Public Const C_VAL_BAT_LOW_DEF = 7

    ''' <summary>
    ''' Keys are read in a fixed order straight into the globals. If an exception stops the sequence
    ''' partway, the globals assigned before it keep their new values, the rest keep their old ones,
    ''' and -1 is returned.
    ''' </summary>
    Public Function GetProfileDatas(p_obj As Object, p_iniFilePath As String) As Integer
        ' One buffer serves every read and each call replaces its contents. It has room for the
        ' longest list written: 33 numbers of up to 13 characters (-1.234568E+07) and 32 commas
        ' come to 461 characters.
        Dim l_returned_string As New StringBuilder(1024)
        Dim strTmp As String

        Dim l_cnt As Integer

        Try
            ' A missing key or file leaves the default in the buffer, so Port becomes "COM1" and
            ' PortOut becomes an empty string. Each call overwrites whatever the previous read
            ' left in the buffer.
            GetPrivateProfileString(C_STR_COM_PORT, "Port", "COM1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_strComPortName = l_returned_string.ToString
            GetPrivateProfileString(C_STR_COM_PORT, "PortOut", "", l_returned_string, l_returned_string.Capacity, p_iniFilePath) 'RS232 Output
            g_strComPortOutName = l_returned_string.ToString

            ' The default folder under My Documents is only a path string used when the key is
            ' absent. Nothing here checks that the folder exists or creates it.
            GetPrivateProfileString(C_STR_FILE_PATH, "Auto_Save_Path",
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Test_Datas",
                l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_strSaveDirPath = l_returned_string.ToString
            ' The number of ID keys read follows the current size of g_chan_id_list, so that array
            ' must be allocated before this call.
            For i As Integer = 0 To g_chan_id_list.Count - 1
                Dim strIDName As String
                strIDName = "ID_CH" & Format$(i + 1, "00")
                ' Key names are one-based with two digits. Index 0 reads ID_CH01 with default "1",
                ' and index 11 reads ID_CH12 with default "12", so a channel with no key gets the
                ' ID i+1. Text that Val cannot parse gives 0.
                GetPrivateProfileString(C_STR_CH_ID_LIST, strIDName, Format$(i + 1, ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
                g_chan_id_list(i) = Val(l_returned_string.ToString)
            Next
            GetPrivateProfileString(C_STR_SETTING, "UpperLimit", "800", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            ' A one-value default such as "800" fills every element, because StringToSingleArray
            ' copies the first token into any position the text does not reach.
            StringToSingleArray(l_returned_string.ToString, g_sglUpperLimit)

            GetPrivateProfileString(C_STR_SETTING, "LowerLimit", "200", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglLowerLimit)
            GetPrivateProfileString(C_STR_SETTING, "Hysteresis", "10", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglHysteresis)


            strTmp = "MPa/G"
            ' Builds the default Unit list of 33 entries: the first "MPa/G" plus 32 more appended
            ' by this loop.
            For i As Integer = 1 To 32
                strTmp = strTmp & ",MPa/G"
            Next
            GetPrivateProfileString(C_STR_SETTING, "Unit", strTmp, l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToStringArray(l_returned_string.ToString, g_strMenuTani)
            ' Must run after g_strMenuTani has been filled, because the auto flags are derived
            ' from the unit strings just loaded.
            SetAutoTaniCheck()

            ' The single-token default is copied into every element of g_strTaniComment.
            GetPrivateProfileString(C_STR_SETTING, "TaniComment", "圧力", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToStringArray(l_returned_string.ToString, g_strTaniComment)

            GetPrivateProfileString(C_STR_SETTING, "DebugLevel", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_strDebugLevel = l_returned_string.ToString
            GetPrivateProfileString(C_STR_SETTING, "Monitor", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            ' Val reads the leading number and ignores the rest, so "3x" gives 3, and text with no
            ' leading number gives 0.
            g_chkMonitor = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "DropCnt", "3", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_intDropCnt = Val(l_returned_string.ToString)
            'setting
            strTmp = "0"
            ' Builds 33 zeros, "0" followed by 32 copies of ",0", and shares them as the default
            ' for the three Chk keys below.
            For i As Integer = 1 To 32
                strTmp = strTmp & ",0"
            Next
            ' The key is spelled "ChkUppwerLimit" both here and in SetProfileDatas. Changing the
            ' spelling in only one place would make saved values unreadable.
            GetPrivateProfileString(C_STR_SETTING, "ChkUppwerLimit", strTmp, l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToIntegerArray(l_returned_string.ToString, g_chkUpperLimit)
            GetPrivateProfileString(C_STR_SETTING, "ChkLowerLimit", strTmp, l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToIntegerArray(l_returned_string.ToString, g_chkLowerLimit)
            GetPrivateProfileString(C_STR_SETTING, "ChkRsOut", strTmp, l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToIntegerArray(l_returned_string.ToString, g_chkValidRsOut)
            GetPrivateProfileString(C_STR_SETTING, "MaxChannel", "32", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_maxChannel = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ValidChannelDisp", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_ValidChanDisp = Val(l_returned_string.ToString)

            'sampling
            LoadChkDropDisp(p_iniFilePath)
            GetPrivateProfileString(C_STR_SETTING, "TempDisp", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_TempDisp = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "ManuSamp", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_ManuSamp = Val(l_returned_string.ToString)

            ' Forces bit 0 on: 0 becomes 1, 1 stays 1, 2 becomes 3, and 3 stays 3. So only a
            ' stored 2 or 3 reaches the fixed branch below, and any other value loads "Sampling"
            ' from the file.
            g_chk_ManuSamp = g_chk_ManuSamp Or &H1

            ' LoadChkDropDisp has already set g_chk_HoldDropVal above. In the fixed case this
            ' branch overwrites it with 1, so moving that call below the branch would undo the
            ' override.
            If g_chk_ManuSamp <> &H3 Then
                LoadSamplingOnly(p_iniFilePath)
            Else
                ' In the fixed case, neither value is read from the file. The save routines also
                ' skip writing them, so the stored "Sampling" and "DropValHold" values survive
                ' untouched.
                g_strMenuSamp = "0.1 sec"
                g_chk_HoldDropVal = 1
            End If

            GetPrivateProfileString(C_STR_SETTING, "ZoomLowerChannel", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_ZoomPanelCh4 = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "InvalidValString", "", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_strInvalidValString = l_returned_string.ToString

            'time save enable
            GetPrivateProfileString(C_STR_SETTING, "TimeSaveEnable", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chkTimeSave = Val(l_returned_string.ToString)


            GetPrivateProfileString(C_STR_SETTING, "AverageCounts", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_ave_max = Val(l_returned_string.ToString)

            ' Multiplier, the two offsets and every scale key use one-value defaults, so with no
            ' key each channel gets 1 or 0.
            GetPrivateProfileString(C_STR_SETTING, "Multiplier", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglKeisuVal)

            GetPrivateProfileString(C_STR_SETTING, "Offset1", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglOff1Val)
            GetPrivateProfileString(C_STR_SETTING, "Offset2", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglOff2Val)

            GetPrivateProfileString(C_STR_SETTING, "ScaleMax", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglScaleMax)
            GetPrivateProfileString(C_STR_SETTING, "ScaleMin", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglScaleMin)

            GetPrivateProfileString(C_STR_SETTING, "VBScaleMax", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglVBScaleMax)
            GetPrivateProfileString(C_STR_SETTING, "VBScaleMin", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglVBScaleMin)

            GetPrivateProfileString(C_STR_SETTING, "PBScaleMax", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglPBScaleMax)
            GetPrivateProfileString(C_STR_SETTING, "PBScaleMin", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglPBScaleMin)

            GetPrivateProfileString(C_STR_SETTING, "PAScaleMax", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglPAScaleMax)
            GetPrivateProfileString(C_STR_SETTING, "PAScaleMin", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglPAScaleMin)

            GetPrivateProfileString(C_STR_SETTING, "ScaleCheck", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_chkRadioBotton)
            GetPrivateProfileString(C_STR_SETTING, "comb1", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_comb1)
            GetPrivateProfileString(C_STR_SETTING, "comb2", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_comb2)


            ' The default is the OLE color written as decimal text. Color.Yellow is red 255, green
            ' 255, blue 0, which in the 0x00BBGGRR layout is 65535. FromWin32 reads the same
            ' layout back, so the default and saved values both convert to the intended color.
            GetPrivateProfileString(C_STR_SETTING, "BkColDrop", Format$(ColorTranslator.ToOle(System.Drawing.Color.Yellow), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_DropBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            GetPrivateProfileString(C_STR_SETTING, "BkColBattLow", Format$(ColorTranslator.ToOle(System.Drawing.Color.Yellow), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_BattBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            GetPrivateProfileString(C_STR_SETTING, "BkColRFLow", Format$(ColorTranslator.ToOle(System.Drawing.Color.Yellow), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_RFBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            GetPrivateProfileString(C_STR_SETTING, "BkColUpperLimit", Format$(ColorTranslator.ToOle(System.Drawing.Color.Red), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_UpperLimitBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            GetPrivateProfileString(C_STR_SETTING, "BkColLowerLimit", Format$(ColorTranslator.ToOle(System.Drawing.Color.Yellow), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_LowerLimitBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            ' Color.Green is red 0, green 128, blue 0, so its default text is "32768". Color.Red
            ' gives "255".
            GetPrivateProfileString(C_STR_SETTING, "BkColMiddle", Format$(ColorTranslator.ToOle(System.Drawing.Color.Green), ""), l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_col_MiddleBkCol = ColorTranslator.FromWin32(Val(l_returned_string.ToString))
            GetPrivateProfileString(C_STR_SETTING, "SaveFileMSEC", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_TimeMsecSave = Val(l_returned_string.ToString)
            ' UnitMenu keys are zero-based (UnitMenu0, UnitMenu1, ...), unlike the one-based ID_CH
            ' keys. Their count follows the size of g_strUnitExt, and a missing key yields an
            ' empty string.
            For l_cnt = 0 To g_strUnitExt.Count - 1
                GetPrivateProfileString(C_STR_SETTING, "UnitMenu" & Format$(l_cnt, ""), "", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
                g_strUnitExt(l_cnt) = l_returned_string.ToString
            Next
            ' With no keys present, the six ERR_ values default to the codes 1 through 6 in this
            ' order.
            GetPrivateProfileString(C_STR_SETTING, "ERR_UpperLimit", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_UpperLimit = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ERR_LowerLimit", "2", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_LowLimit = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ERR_BattLow", "3", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_BatteryLow = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ERR_RfLow", "4", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_RFLevelLow = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ERR_Drop", "5", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_DataDrop = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "ERR_Other", "6", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_Err_Other = Val(l_returned_string.ToString)
            GetPrivateProfileString(C_STR_SETTING, "Err_SaveCSV", "1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_FileSaveCSV_Err_Info = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "BatteryLow", "7", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToSingleArray(l_returned_string.ToString, g_sglBattLevelLimit)
            ' The one-value default "-1" fills every element of g_intDispPoint with -1.
            GetPrivateProfileString(C_STR_SETTING, "DispPointLimit", "-1", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            StringToIntegerArray(l_returned_string.ToString, g_intDispPoint)

            GetPrivateProfileString(C_STR_SETTING, "LQI", "50", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_sglRFlevelLimit = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "Each_Compare", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_chk_CompareEach = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "MonoStick_SendTiming", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_selMonoStickSendTiming = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "UpperLimit_InFile", "32000", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_RecordMax = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "FileLimit_InFolder", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_FolderInFiles2man = Val(l_returned_string.ToString)

            GetPrivateProfileString(C_STR_SETTING, "Compact_Header", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
            g_CompactHeader = Val(l_returned_string.ToString)

            ' A missing file or key is not an error here, since the API just returns the default.
            ' -1 comes only from exceptions, such as a target array that is Nothing or a value too
            ' large for an Integer.
            GetProfileDatas = 0
        Catch ex As Exception
            MsgBox("GetProfileDatas:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical)
            GetProfileDatas = -1
        End Try
    End Function

    ''' <summary>
    ''' Reads only the "Sampling" key, default "1 sec", into g_strMenuSamp. It uses its own buffer,
    ''' so it can be called alone without a full reload.
    ''' </summary>
    Public Sub LoadSamplingOnly(p_iniFilePath As String)
        Dim l_returned_string As New StringBuilder(256)

        GetPrivateProfileString(C_STR_SETTING, "Sampling", "1 sec", l_returned_string, l_returned_string.Capacity, p_iniFilePath) '2013.01.11日
        g_strMenuSamp = l_returned_string.ToString
    End Sub
    ''' <summary>
    ''' Writes "Sampling" only when g_chk_ManuSamp is not 3, so the fixed "0.1 sec" set by
    ''' GetProfileDatas never replaces the stored value.
    ''' </summary>
    Public Sub SaveSamplingOnly(p_iniFilePath As String)
        If g_chk_ManuSamp <> &H3 Then
            WritePrivateProfileString(C_STR_SETTING, "Sampling", g_strMenuSamp, p_iniFilePath) '2013.01.11日
        End If
    End Sub

    ''' <summary>
    ''' Reads "DropValHold" with default "0". GetProfileDatas calls this before its ManuSamp branch,
    ''' which may overwrite the result.
    ''' </summary>
    Public Sub LoadChkDropDisp(p_iniFilePath As String)
        Dim l_returned_string As New StringBuilder(256)

        GetPrivateProfileString(C_STR_SETTING, "DropValHold", "0", l_returned_string, l_returned_string.Capacity, p_iniFilePath)
        g_chk_HoldDropVal = Val(l_returned_string.ToString)
    End Sub


    ''' <summary>
    ''' Writes the globals back as text under the same sections and keys GetProfileDatas reads. The
    ''' return values of the write calls are ignored, so only an exception produces -1.
    ''' </summary>
    Public Function SetProfileDatas(p_obj As Object, p_iniFilePath As String) As Integer
        Dim l_cnt As Integer
        Dim strTmp As String = ""

        Try

            ' A string global that is Nothing is passed as a null pointer, which makes the API
            ' delete the key. The next load then falls back to that key's default.
            WritePrivateProfileString(C_STR_COM_PORT, "Port", g_strComPortName, p_iniFilePath)
            WritePrivateProfileString(C_STR_COM_PORT, "PortOut", g_strComPortOutName, p_iniFilePath) 'RS232 Output

            WritePrivateProfileString(C_STR_FILE_PATH, "Auto_Save_Path", g_strSaveDirPath, p_iniFilePath)

            For l_cnt = 0 To g_chan_id_list.Count - 2
                WritePrivateProfileString(C_STR_CH_ID_LIST, "ID_CH" & Format$(l_cnt + 1, "00"), Format$(g_chan_id_list(l_cnt), ""), p_iniFilePath)
            Next
            ' Each array is saved as one full comma list, so every channel keeps its own value
            ' rather than the single value used as a default.
            strTmp = SingleArrayToString(g_sglUpperLimit)
            WritePrivateProfileString(C_STR_SETTING, "UpperLimit", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglLowerLimit)
            WritePrivateProfileString(C_STR_SETTING, "LowerLimit", strTmp, p_iniFilePath)

            ' The same ManuSamp rule as in SaveSamplingOnly, evaluated on the value before bit 0
            ' is forced below.
            If g_chk_ManuSamp <> &H3 Then
                WritePrivateProfileString(C_STR_SETTING, "Sampling", g_strMenuSamp, p_iniFilePath)
            End If
            strTmp = StringArrayToString(g_strMenuTani)

            WritePrivateProfileString(C_STR_SETTING, "Unit", strTmp, p_iniFilePath)
            strTmp = StringArrayToString(g_strTaniComment)
            WritePrivateProfileString(C_STR_SETTING, "TaniComment", strTmp, p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "Monitor", Format$(g_chkMonitor, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "DropCnt", Format$(g_intDropCnt, ""), p_iniFilePath)

            strTmp = IntegerArrayToString(g_chkUpperLimit)
            WritePrivateProfileString(C_STR_SETTING, "ChkUppwerLimit", strTmp, p_iniFilePath)
            strTmp = IntegerArrayToString(g_chkLowerLimit)
            WritePrivateProfileString(C_STR_SETTING, "ChkLowerLimit", strTmp, p_iniFilePath)
            strTmp = IntegerArrayToString(g_chkValidRsOut)
            WritePrivateProfileString(C_STR_SETTING, "ChkRsOut", strTmp, p_iniFilePath)
            'setting--
            strTmp = SingleArrayToString(g_sglHysteresis)
            WritePrivateProfileString(C_STR_SETTING, "Hysteresis", strTmp, p_iniFilePath)
            'setting
            WritePrivateProfileString(C_STR_SETTING, "MaxChannel", Format$(g_maxChannel, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ValidChannelDisp", Format$(g_chk_ValidChanDisp, ""), p_iniFilePath)
            'sampling---+
            If g_chk_ManuSamp <> &H3 Then
                ' "DropValHold" is saved only outside the fixed case, matching how the load
                ' overrides it with 1 in that case.
                WritePrivateProfileString(C_STR_SETTING, "DropValHold", Format$(g_chk_HoldDropVal, ""), p_iniFilePath)
            End If
            '2012/1/18
            WritePrivateProfileString(C_STR_SETTING, "TempDisp", Format$(g_chk_TempDisp, ""), p_iniFilePath)
            '\2012/1/18
            g_chk_ManuSamp = g_chk_ManuSamp Or &H1
            ' Bit 0 was just forced on in the global itself, so the program also sees the changed
            ' value after the save. For example, 2 fails the two checks above and is then saved as
            ' 3.
            WritePrivateProfileString(C_STR_SETTING, "ManuSamp", Format$(g_chk_ManuSamp, ""), p_iniFilePath)

            WritePrivateProfileString(C_STR_SETTING, "ZoomLowerChannel", Format$(g_chk_ZoomPanelCh4, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "InvalidValString", g_strInvalidValString, p_iniFilePath)


            WritePrivateProfileString(C_STR_SETTING, "TimeSaveEnable", Format$(g_chkTimeSave, ""), p_iniFilePath)


            WritePrivateProfileString(C_STR_SETTING, "AverageCounts", Format$(g_ave_max, ""), p_iniFilePath)

            strTmp = SingleArrayToString(g_sglKeisuVal)
            WritePrivateProfileString(C_STR_SETTING, "Multiplier", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglOff1Val)
            WritePrivateProfileString(C_STR_SETTING, "Offset1", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglOff2Val)
            WritePrivateProfileString(C_STR_SETTING, "Offset2", strTmp, p_iniFilePath)

            strTmp = SingleArrayToString(g_sglScaleMax)
            WritePrivateProfileString(C_STR_SETTING, "ScaleMax", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglScaleMin)
            WritePrivateProfileString(C_STR_SETTING, "ScaleMin", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglVBScaleMax)
            WritePrivateProfileString(C_STR_SETTING, "VBScaleMax", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglVBScaleMin)
            WritePrivateProfileString(C_STR_SETTING, "VBScaleMin", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglPBScaleMax)
            WritePrivateProfileString(C_STR_SETTING, "PBScaleMax", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglPBScaleMin)
            WritePrivateProfileString(C_STR_SETTING, "PBScaleMin", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglPAScaleMax)
            WritePrivateProfileString(C_STR_SETTING, "PAScaleMax", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_sglPAScaleMin)
            WritePrivateProfileString(C_STR_SETTING, "PAScaleMin", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_chkRadioBotton)
            WritePrivateProfileString(C_STR_SETTING, "ScaleCheck", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_comb1)
            WritePrivateProfileString(C_STR_SETTING, "comb1", strTmp, p_iniFilePath)
            strTmp = SingleArrayToString(g_comb2)
            WritePrivateProfileString(C_STR_SETTING, "comb2", strTmp, p_iniFilePath)

            ' Colors are written as decimal OLE values, the same form the loader's defaults use
            ' and FromWin32 reads back.
            WritePrivateProfileString(C_STR_SETTING, "BkColDrop", Format$(ColorTranslator.ToOle(g_col_DropBkCol), ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "BkColBattLow", Format$(ColorTranslator.ToOle(g_col_BattBkCol), ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "BkColRFLow", Format$(ColorTranslator.ToOle(g_col_RFBkCol), ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "BkColUpperLimit", Format$(ColorTranslator.ToOle(g_col_UpperLimitBkCol), ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "BkColLowerLimit", Format$(ColorTranslator.ToOle(g_col_LowerLimitBkCol), ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "BkColMiddle", Format$(ColorTranslator.ToOle(g_col_MiddleBkCol), ""), p_iniFilePath)

            ' Uses the same zero-based UnitMenu names as the loader, one key per element of
            ' g_strUnitExt.
            For l_cnt = 0 To g_strUnitExt.Count - 1
                WritePrivateProfileString(C_STR_SETTING, "UnitMenu" & Format$(l_cnt, ""), g_strUnitExt(l_cnt), p_iniFilePath)
            Next
            WritePrivateProfileString(C_STR_SETTING, "SaveFileMSEC", Format$(g_chk_TimeMsecSave, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_UpperLimit", Format$(g_Err_UpperLimit, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_LowerLimit", Format$(g_Err_LowLimit, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_BattLow", Format$(g_Err_BatteryLow, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_RfLow", Format$(g_Err_RFLevelLow, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_Drop", Format$(g_Err_DataDrop, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "ERR_Other", Format$(g_Err_Other, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "Err_SaveCSV", Format$(g_FileSaveCSV_Err_Info, ""), p_iniFilePath)
            strTmp = SingleArrayToString(g_sglBattLevelLimit)
            WritePrivateProfileString(C_STR_SETTING, "BatteryLow", strTmp, p_iniFilePath)
            strTmp = IntegerArrayToString(g_intDispPoint)
            WritePrivateProfileString(C_STR_SETTING, "DispPointLimit", strTmp, p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "LQI", Format$(g_sglRFlevelLimit, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "Each_Compare", Format$(g_chk_CompareEach, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "MonoStick_SendTiming", Format$(g_selMonoStickSendTiming, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "UpperLimit_InFile", Format$(g_RecordMax, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "FileLimit_InFolder", Format$(g_FolderInFiles2man, ""), p_iniFilePath)
            WritePrivateProfileString(C_STR_SETTING, "Compact_Header", Format$(g_CompactHeader, ""), p_iniFilePath)


            SetProfileDatas = 0
        Catch ex As Exception
            MsgBox("GetProfileDatas:     " & vbCrLf & ex.ToString)
            SetProfileDatas = -1
        End Try
    End Function
    ''' <summary>
    ''' Joins the values with commas, writing no comma before the first. For example, {800, 12.5,
    ''' -3} gives "800,12.5,-3", and a zero-length array gives an empty string. On an exception it
    ''' shows the message and returns the text built so far, which may be empty.
    ''' </summary>
    Public Function SingleArrayToString(ByVal p_sglArray() As Single) As String
        Dim l_cnt As Integer
        Dim l_tmpstr As String = ""

        Try
            For l_cnt = 0 To UBound(p_sglArray)
                If l_cnt > 0 Then
                    l_tmpstr = l_tmpstr & "," & Format$(p_sglArray(l_cnt), "")
                Else
                    l_tmpstr = Format$(p_sglArray(l_cnt), "")
                End If
            Next
            SingleArrayToString = l_tmpstr
        Catch ex As Exception
            MsgBox("SingleArrayToString:" & vbCrLf & ex.ToString)
            SingleArrayToString = l_tmpstr
        End Try
    End Function
    ''' <summary>
    ''' Same joining rule as SingleArrayToString, applied to Integer arrays, with the same partial
    ''' result on an exception.
    ''' </summary>
    Public Function IntegerArrayToString(ByVal p_intArray() As Integer) As String
        Dim l_cnt As Integer
        Dim l_tmpstr As String = ""

        Try
            For l_cnt = 0 To UBound(p_intArray)
                If l_cnt > 0 Then
                    l_tmpstr = l_tmpstr & "," & Format$(p_intArray(l_cnt), "")
                Else
                    l_tmpstr = Format$(p_intArray(l_cnt), "")
                End If
            Next
            IntegerArrayToString = l_tmpstr
        Catch ex As Exception
            MsgBox("IntegerArrayToString:" & vbCrLf & ex.ToString)
            IntegerArrayToString = l_tmpstr
        End Try
    End Function

    ''' <summary>
    ''' Entries are written as they are. An entry that contains a comma comes back as two tokens on
    ''' reload and shifts every later entry by one. A Nothing entry adds nothing between its commas.
    ''' </summary>
    Public Function StringArrayToString(ByVal p_strArray() As String) As String
        Dim l_cnt As Integer
        Dim l_tmpstr As String = ""

        Try
            For l_cnt = 0 To UBound(p_strArray)
                If l_cnt > 0 Then
                    l_tmpstr = l_tmpstr & "," & p_strArray(l_cnt)
                Else
                    l_tmpstr = p_strArray(l_cnt)
                End If
            Next
            StringArrayToString = l_tmpstr
        Catch ex As Exception
            MsgBox("StringArrayToString:" & vbCrLf & ex.ToString)
            StringArrayToString = l_tmpstr
        End Try
    End Function

    '半角コンマ区切りの文字列を一次元配列へ
    Public Function StringToSingleArray(ByVal p_strTmp As String, ByVal p_sglArray() As Single) As Integer
        ' Fills the caller's existing array in place and never resizes it. The array reference is
        ' passed ByVal, but the elements are shared with the caller. Tokens past UBound are
        ' ignored, and positions with no token copy the first token: "5,6" into four elements
        ' gives 5, 6, 5, 5. The function returns UBound + 1, the value the For loop leaves in l_i,
        ' for example 33 for a 33-element array.
        Dim tokens As Object
        Dim l_i As Integer

        ' String.Split always returns at least one element, so tokens(0) exists even for empty
        ' text. An empty string gives one empty token, and Val turns that into 0 for every
        ' element.
        tokens = p_strTmp.Split(",")
        For l_i = 0 To UBound(p_sglArray)
            If UBound(tokens) >= l_i Then
                p_sglArray(l_i) = Val(tokens(l_i))
            Else
                p_sglArray(l_i) = Val(tokens(0))
            End If
        Next
        StringToSingleArray = l_i
    End Function
    ''' <summary>
    ''' Same rules as StringToSingleArray. The Double from Val is rounded to Integer with banker's
    ''' rounding, so "2.5" gives 2 and "3.5" gives 4. A value outside the Integer range throws an
    ''' exception that the caller's Try catches.
    ''' </summary>
    Public Function StringToIntegerArray(ByVal p_strTmp As String, ByVal p_intArray() As Integer) As Integer
        Dim tokens As Object
        Dim l_i As Integer

        tokens = p_strTmp.Split(",")
        For l_i = 0 To UBound(p_intArray)
            If UBound(tokens) >= l_i Then
                p_intArray(l_i) = Val(tokens(l_i))
            Else
                p_intArray(l_i) = Val(tokens(0))
            End If
        Next
        StringToIntegerArray = l_i
    End Function
    '半角コンマ区切りの文字列を文字列型一次元配列へ
    Public Function StringToStringArray(ByVal p_strTmp As String, ByVal p_strArray() As String) As Integer
        ' Tokens are stored as they are, with no trimming, so "a, b" gives "a" and " b". Missing
        ' positions copy the first token.
        Dim tokens As Object
        Dim l_i As Integer

        tokens = p_strTmp.Split(",")
        For l_i = 0 To UBound(p_strArray)
            If UBound(tokens) >= l_i Then
                p_strArray(l_i) = tokens(l_i)
            Else
                p_strArray(l_i) = tokens(0)
            End If
        Next
        StringToStringArray = l_i
    End Function

    ''' <summary>
    ''' Sets each auto flag to True when its unit string is empty or exactly "自動", and to False
    ''' otherwise. g_AutoTaniChecked needs at least as many elements as g_strMenuTani. No entry may
    ''' be Nothing, because Length is read before the comparison.
    ''' </summary>
    Public Sub SetAutoTaniCheck()
        Dim i As Integer
        For i = 0 To UBound(g_strMenuTani)
            If g_strMenuTani(i).Length > 0 Then
                If g_strMenuTani(i) = "自動" Then
                    g_AutoTaniChecked(i) = True
                Else
                    g_AutoTaniChecked(i) = False
                End If
            Else
                g_AutoTaniChecked(i) = True
            End If
        Next i
    End Sub

End Module
