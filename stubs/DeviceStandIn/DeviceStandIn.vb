Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>
''' Stand-in for the wireless transmitters and their receiver, on the device side of the virtual
''' ports (socat's DEV3 and DEV4). On the input port it sends one frame per channel ID at a set
''' interval, and answers the device-read queries with the model code; it prints every line the
''' program sends on either port, and now and then sends a line on the output port.
''' Usage: DeviceStandIn input-device [output-device] [--ids 1,2,3,4] [--interval ms]
'''        [--model code] [--mux]
''' </summary>
Public Module DeviceStandIn
    Private ReadOnly s_console As New Object
    Private s_ids As Integer() = {1, 2, 3, 4}
    Private s_interval As Integer = 500
    Private s_model As String = "A002"
    Private s_mux As Boolean

    Public Function Main(args As String()) As Integer
        ' Each line goes out at once, also when the output is a pipe.
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Dim devices As New List(Of String)
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--ids"
                    i += 1
                    s_ids = args(i).Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CInt(s)).ToArray()
                Case "--interval"
                    i += 1
                    s_interval = CInt(args(i))
                Case "--model"
                    i += 1
                    s_model = args(i)
                Case "--mux"
                    s_mux = True
                Case Else
                    devices.Add(args(i))
            End Select
            i += 1
        End While
        If devices.Count = 0 Then
            Console.Error.WriteLine("usage: DeviceStandIn input-device [output-device] [--ids 1,2,3,4] [--interval ms] [--model code] [--mux]")
            Return 2
        End If

        Dim input As Stream = New FileStream(devices(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        StartThread(Sub() ReadLines(devices(0), input, True))
        If s_ids.Length > 0 Then StartThread(Sub() SendFrames(input))
        If devices.Count > 1 Then
            Dim output As Stream = New FileStream(devices(1), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            StartThread(Sub() ReadLines(devices(1), output, False))
            StartThread(Sub() SendNowAndThen(output))
        End If
        Console.WriteLine("DeviceStandIn on " & String.Join(", ", devices))
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    Private Sub StartThread(p_work As ThreadStart)
        Dim t As New Thread(p_work) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Send(p_port As Stream, p_line As String)
        Dim bytes = Encoding.ASCII.GetBytes(p_line)
        SyncLock p_port
            p_port.Write(bytes, 0, bytes.Length)
            p_port.Flush()
        End SyncLock
    End Sub

    ''' <summary>
    ''' A frame as the receiver passes it on: ":" then hex pairs, byte 0 the channel ID, bytes 6
    ''' and 7 the reading as four decimal digits, from pair 15 an option-0, an option-1 and an
    ''' option-2 record and the 5C end mark, then the pair that makes the byte sum 0 modulo 256.
    ''' </summary>
    Public Function Frame(p_id As Integer, p_reading As Integer) As String
        Dim bytes As New List(Of Byte) From {CByte(p_id), &H0, &H0, &H30, &H0, &H0,
            Bcd(p_reading \ 100), Bcd(p_reading Mod 100), &H0, &H0, &H0, &H0, &H0, &H0, &H1}
        bytes.Add(&H30) : bytes.AddRange(Encoding.ASCII.GetBytes(Format(p_reading / 100, "+0000.00")))
        bytes.Add(&H31) : bytes.AddRange(Encoding.ASCII.GetBytes(Format(p_id, "0000")))
        bytes.Add(&H32) : bytes.AddRange(Encoding.ASCII.GetBytes("000"))
        bytes.Add(&H5C)
        bytes.Add(CByte((256 - bytes.Sum(Function(b) CInt(b)) Mod 256) Mod 256))
        Return ":" & String.Concat(bytes.Select(Function(b) b.ToString("X2"))) & vbCrLf
    End Function

    Private Function Bcd(p_twoDigits As Integer) As Byte
        Return CByte((p_twoDigits \ 10) * 16 + p_twoDigits Mod 10)
    End Function

    Private Sub SendFrames(p_port As Stream)
        Dim n As Integer = 0
        Do
            For Each id In s_ids
                ' Readings move from frame to frame and differ between channels.
                Send(p_port, Frame(id, (1000 + n * 37 + id * 250) Mod 10000))
            Next
            n += 1
            Thread.Sleep(s_interval)
        Loop
    End Sub

    Private Sub SendNowAndThen(p_port As Stream)
        Dim n As Integer = 0
        Do
            Thread.Sleep(5000)
            n += 1
            Send(p_port, "OUT " & n & vbCrLf)
        Loop
    End Sub

    ''' <summary>Prints each line the program sends, and answers the device-read queries.</summary>
    Private Sub ReadLines(p_device As String, p_reply As Stream, p_answer As Boolean)
        Dim port As New FileStream(p_device, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim line As New StringBuilder
        Dim buf(255) As Byte
        Do
            Dim count = port.Read(buf, 0, buf.Length)
            If count <= 0 Then Thread.Sleep(50) : Continue Do
            For i As Integer = 0 To count - 1
                If buf(i) <> 13 And buf(i) <> 10 Then
                    line.Append(ChrW(buf(i)))
                ElseIf line.Length > 0 Then
                    Dim text = line.ToString()
                    line.Clear()
                    SyncLock s_console
                        Console.WriteLine(IO.Path.GetFileName(p_device) & "> " & text)
                    End SyncLock
                    If p_answer Then Answer(p_reply, text)
                End If
            Next
        Loop
    End Sub

    Private Sub Answer(p_port As Stream, p_query As String)
        If p_query.Contains("DBF370C2") Then
            Send(p_port, If(s_mux, ":F3FF", ":F370" & s_model) & vbLf)
        ElseIf p_query.Contains("DBF3042E") Then
            Send(p_port, ":F304" & s_model & vbLf)
        End If
    End Sub
End Module
