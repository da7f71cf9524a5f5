Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Stand-in for the receive notification that Windows gives and Mono's SerialPort does not:
''' Mono never raises DataReceived. This host runs ValsaRen.exe, found beside it, in its own
''' process with the host's arguments, and while it runs raises DataReceived, from a thread of
''' its own as the .NET Framework does, on each open SerialPort of the open forms that has bytes
''' waiting.
''' </summary>
Public Module SerialEventHost
    <STAThread>
    Public Function Main(args As String()) As Integer
        SerialEventPump.Start()
        Dim strExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ValsaRen.exe")
        Return AppDomain.CurrentDomain.ExecuteAssembly(strExe, args)
    End Function
End Module

''' <summary>Raises DataReceived on the open ports of the open forms while bytes wait.</summary>
Public Module SerialEventPump
    Private s_thread As Thread
    Private ReadOnly s_raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived",
        BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
    Private ReadOnly s_chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs),
        BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)

    Public Sub Start()
        If s_thread IsNot Nothing Then Return
        s_thread = New Thread(AddressOf Pump) With {.IsBackground = True, .Name = "SerialEventPump"}
        s_thread.Start()
    End Sub

    Private Sub Pump()
        Do
            Thread.Sleep(10)
            For Each port In OpenPorts()
                Try
                    If port.IsOpen AndAlso port.BytesToRead > 0 Then s_raise.Invoke(port, New Object() {s_chars})
                Catch ex As Exception
                    ' A port closed while it was checked or read: the next round sees it closed.
                End Try
            Next
        Loop
    End Sub

    Private Function OpenPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        Try
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                For Each fld In frm.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    If GetType(SerialPort).IsAssignableFrom(fld.FieldType) Then
                        Dim port = TryCast(fld.GetValue(frm), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen Then ports.Add(port)
                    End If
                Next
            Next
        Catch ex As InvalidOperationException
            ' The form list changed while it was read: the next round reads it again.
        End Try
        Return ports
    End Function
End Module
