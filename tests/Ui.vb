Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program runs them, and
''' answers the modal dialogs that a step opens: message boxes are recorded and answered with
''' their first button, and other dialogs are handed to the handlers armed with OnDialog.
''' </summary>
Friend Module Ui
    Private s_invoker As Control
    Private ReadOnly s_handlers As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private s_failure As Exception
    Public ReadOnly Messages As New List(Of String)

    Private Sub StartThread()
        If s_invoker IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim startFailure As Exception = Nothing
        Dim uiThread As New Thread(
            Sub()
                Try
                    Dim invoker As New Control
                    invoker.CreateControl()
                    Dim h = invoker.Handle
                    Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
                    AddHandler tmr.Tick, AddressOf AnswerDialogs
                    tmr.Start()
                    s_invoker = invoker
                Catch ex As Exception
                    ' A thread that dies here would leave every test waiting for it.
                    startFailure = ex
                    Return
                Finally
                    ready.Set()
                End Try
                Application.Run()
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        If startFailure IsNot Nothing Then Throw New Exception("UI thread", startFailure)
    End Sub

    ''' <summary>
    ''' Runs a step on the UI thread and waits for it; a failure inside a dialog handler that
    ''' the step opened fails the step.
    ''' </summary>
    Public Sub Run(p_step As Action)
        Run(Function()
                p_step()
                Return True
            End Function)
    End Sub

    Public Function Run(Of T)(p_step As Func(Of T)) As T
        StartThread()
        Dim result As IAsyncResult = s_invoker.BeginInvoke(p_step)
        If Not result.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("UI step")
        Dim value = DirectCast(s_invoker.EndInvoke(result), T)
        Dim failure = Interlocked.Exchange(s_failure, Nothing)
        If failure IsNot Nothing Then Throw New Exception("dialog handler", failure)
        Return value
    End Function

    ''' <summary>Hands the next shown dialog of type T to p_handler, on the UI thread.</summary>
    Public Sub OnDialog(Of T As Form)(p_handler As Action(Of T))
        OnDialog(Function(f) TypeOf f Is T, Sub(f) p_handler(DirectCast(f, T)))
    End Sub

    ''' <summary>Hands the next shown form that p_match accepts to p_handler.</summary>
    Public Sub OnDialog(p_match As Func(Of Form, Boolean), p_handler As Action(Of Form))
        SyncLock s_handlers
            s_handlers.Add(Tuple.Create(p_match, p_handler))
        End SyncLock
    End Sub

    ''' <summary>Waits until p_done holds, checked on the UI thread, or the time is up.</summary>
    Public Function WaitFor(p_done As Func(Of Boolean), Optional p_msec As Integer = 10000) As Boolean
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < p_msec
            If Run(p_done) Then Return True
            Thread.Sleep(50)
        End While
        Return False
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not frm.Visible Then Continue For
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim fields = frm.GetType()
                SyncLock Messages
                    Messages.Add(CStr(fields.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                End SyncLock
                DirectCast(fields.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), Button())(0).PerformClick()
                Continue For
            End If
            Dim handler As Tuple(Of Func(Of Form, Boolean), Action(Of Form))
            SyncLock s_handlers
                handler = s_handlers.FirstOrDefault(Function(h) h.Item1.Invoke(frm))
                If handler IsNot Nothing Then s_handlers.Remove(handler)
            End SyncLock
            If handler Is Nothing Then Continue For
            ' Posted rather than called: a handler that opens a further dialog blocks in that
            ' dialog's loop, where this timer must keep ticking.
            Dim dialog = frm
            s_invoker.BeginInvoke(New Action(
                Sub()
                    Try
                        handler.Item2.Invoke(dialog)
                    Catch ex As Exception
                        Interlocked.CompareExchange(s_failure, ex, Nothing)
                        dialog.Close()
                    End Try
                End Sub))
        Next
    End Sub
End Module
