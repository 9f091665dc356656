Imports System.Threading
Imports Norteza

' Runs each test on its own STA thread against a Form1 created and shown as Sub Main does,
' and answers the modal dialogs the program opens.
Friend Module FormRunner

    Friend Sub RunForm(ByVal body As Action(Of Form1))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(
            Sub()
                Dim handler As ThreadExceptionEventHandler = Sub(s, e) failure = If(failure, e.Exception)
                AddHandler Application.ThreadException, handler
                Dim form As Form1 = Nothing
                Try
                    form = New Form1()
                    form.Show()
                    ' The port scan at load is over once its timer has stopped itself.
                    PumpUntil(Function() Not form.tmrCheckPortsOnLoad.Enabled)
                    Pump(300)
                    If failure Is Nothing Then body(form)
                Catch ex As Exception
                    failure = If(failure, ex)
                Finally
                    If form IsNot Nothing Then form.Dispose()
                    RemoveHandler Application.ThreadException, handler
                End Try
            End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("the form did not finish")
        If failure IsNot Nothing Then Throw New Exception("the program failed: " & failure.ToString(), failure)
    End Sub

    ' Pumps the message queue for the given time.
    Friend Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ' Pumps until the condition holds; False if it never did.
    Friend Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 20000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Raises a control's Click as a mouse click on it does.
    Friend Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

    ' Runs the action once from the message loop as soon as the condition holds, so it can act
    ' while the program waits in a loop of its own.
    Friend Sub WhenTrue(ByVal condition As Func(Of Boolean), ByVal action As Action)
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  If Not condition() Then Return
                                  poll.Dispose()
                                  action()
                              End Sub
        poll.Start()
    End Sub

End Module
