Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests, as the start command does: in a working directory of
''' its own holding its INI file and two virtual port pairs made with socat (COM3 with DEV3 for
''' input, COM4 with DEV4 for output), with the serial event host's pump raising DataReceived
''' and Form1 shown as the main form.
''' </summary>
Friend Module TestProgram
    Public ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "ValsaRen.Tests." & Process.GetCurrentProcess().Id)
    Private ReadOnly s_children As New List(Of Process)
    Private s_started As Boolean
    Public Dev3 As DevicePort
    Public Dev4 As DevicePort

    Public ReadOnly Property IniPath As String
        Get
            Return Path.Combine(WorkDir, Form1.C_INI_FILE_PATH)
        End Get
    End Property

    ''' <summary>The main form; only to be touched on the UI thread, through Ui.Run.</summary>
    Public ReadOnly Property Main As Form1
        Get
            Start()
            Return g_frmForm1
        End Get
    End Property

    Public Sub Start()
        If s_started Then Return
        s_started = True
        ' An earlier test process of the same id left its files and the links of its ports here,
        ' which would pass for the new ones.
        If Directory.Exists(WorkDir) Then Directory.Delete(WorkDir, True)
        Directory.CreateDirectory(WorkDir)
        Environment.CurrentDirectory = WorkDir
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopChildren()
        PortPair(3)
        PortPair(4)
        Dev3 = New DevicePort("DEV3")
        Dev4 = New DevicePort("DEV4")
        File.WriteAllText(IniPath, "[COM]" & vbCrLf & "Port=COM3" & vbCrLf & "PortOut=COM4" & vbCrLf &
                          "[SETTING]" & vbCrLf & "MaxChannel=4" & vbCrLf & "DebugLevel=1" & vbCrLf)
        SerialEventHost.SerialEventPump.Start()
        ShowMain()
    End Sub

    ''' <summary>Shows Form1's default instance, as the program's start does.</summary>
    Public Sub ShowMain()
        Ui.Run(Sub() Global.ValsaRen.My.MyProject.Forms.Form1.Show())
    End Sub

    ''' <summary>
    ''' True while a sampling tick is inside MyClock: the static guard against overlapping ticks,
    ''' compiled as a field of Form1, is set over the whole body, the save included. Once 測定停止
    ''' has returned, a tick that is not inside by then saves nothing, so when this turns False the
    ''' run's last row is in its file, and it stays so.
    ''' </summary>
    Public Function TickRunning() As Boolean
        Return CInt(s_tickGuard.GetValue(g_frmForm1)) <> 0
    End Function

    Private ReadOnly s_tickGuard As FieldInfo = GetType(Form1).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Single(Function(fld) fld.Name.EndsWith("$intDispMsecPrev"))

    ''' <summary>Makes COMn with DEVn in the working directory; returns socat's process.</summary>
    Public Function PortPair(p_no As Integer) As Process
        Dim socat = StartChild("socat", $"pty,raw,echo=0,link=COM{p_no} pty,raw,echo=0,link=DEV{p_no}")
        SpinWait.SpinUntil(Function() File.Exists(Path.Combine(WorkDir, "DEV" & p_no)) And File.Exists(Path.Combine(WorkDir, "COM" & p_no)), 5000)
        Return socat
    End Function

    Public Function StartChild(p_file As String, p_args As String) As Process
        Dim child = Process.Start(New ProcessStartInfo(p_file, p_args) With {
            .UseShellExecute = False, .WorkingDirectory = WorkDir, .RedirectStandardOutput = True, .RedirectStandardError = True})
        SyncLock s_children
            s_children.Add(child)
        End SyncLock
        Return child
    End Function

    Public Sub StopChild(p_child As Process)
        If Not p_child.HasExited Then p_child.Kill()
        p_child.WaitForExit()
    End Sub

    Private Sub StopChildren()
        SyncLock s_children
            For Each child In s_children
                Try
                    If Not child.HasExited Then child.Kill()
                Catch ex As InvalidOperationException
                End Try
            Next
        End SyncLock
    End Sub
End Module

''' <summary>The device side of a virtual port: what the program sends, line by line.</summary>
Friend Class DevicePort
    Private ReadOnly m_write As FileStream
    Private ReadOnly m_lines As New BlockingCollection(Of Byte())

    Public Sub New(p_device As String)
        m_write = New FileStream(Path.Combine(TestProgram.WorkDir, p_device), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim reader = New FileStream(Path.Combine(TestProgram.WorkDir, p_device), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim t As New Thread(
            Sub()
                Dim line As New List(Of Byte)
                Dim buf(255) As Byte
                Do
                    Dim count = reader.Read(buf, 0, buf.Length)
                    For i As Integer = 0 To count - 1
                        If buf(i) = 13 Or buf(i) = 10 Then
                            ' The line keeps the byte that ended it.
                            If line.Count > 0 Then m_lines.Add(line.Concat({buf(i)}).ToArray())
                            line.Clear()
                        Else
                            line.Add(buf(i))
                        End If
                    Next
                Loop
            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub Send(p_text As String)
        Dim bytes = Text.Encoding.ASCII.GetBytes(p_text)
        m_write.Write(bytes, 0, bytes.Length)
        m_write.Flush()
    End Sub

    ''' <summary>
    ''' The next line the program sent, as its bytes with the CR or LF that ended it; Nothing
    ''' when none comes in time.
    ''' </summary>
    Public Function ReadBytes(Optional p_msec As Integer = 5000) As Byte()
        Dim line As Byte() = Nothing
        m_lines.TryTake(line, p_msec)
        Return line
    End Function

    Public Function ReadLine(Optional p_msec As Integer = 5000) As String
        Dim line = ReadBytes(p_msec)
        Return If(line Is Nothing, Nothing, Text.Encoding.GetEncoding(932).GetString(line, 0, line.Length - 1))
    End Function

    Public Sub Clear()
        Dim line As Byte() = Nothing
        While m_lines.TryTake(line)
        End While
    End Sub
End Class
