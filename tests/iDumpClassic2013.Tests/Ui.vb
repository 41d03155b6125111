Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

Namespace iDumpClassic2013.Tests

    ''' <summary>
    ''' Runs every test body on one thread: the program's default form instances (frmStart and the
    ''' others) belong to the thread that made them, as they do in the program itself.
    ''' </summary>
    Public NotInheritable Class Ui
        Private Shared ReadOnly Work As New BlockingCollection(Of Action)
        Private Shared ReadOnly Worker As Thread = StartThread()

        Private Shared Function StartThread() As Thread
            ' The program's background workers come from the thread pool; the test runner keeps some
            ' of its threads busy, and a worker that waits for a new one falls behind the program.
            ThreadPool.SetMinThreads(16, 16)
            Dim t As New Thread(Sub()
                                    For Each body In Work.GetConsumingEnumerable()
                                        body()
                                    Next
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            Return t
        End Function

        Public Shared Sub Run(ByVal body As Action)
            Dim failure As Exception = Nothing
            Using done As New ManualResetEventSlim
                Work.Add(Sub()
                             Try
                                 body()
                             Catch ex As Exception
                                 failure = ex
                             Finally
                                 done.Set()
                             End Try
                         End Sub)
                done.Wait()
            End Using
            If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        End Sub

        ''' <summary>
        ''' Pumps the message loop until the condition holds, or fails after the given seconds.
        ''' </summary>
        Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
            Dim until As Date = Now.AddSeconds(seconds)
            Do Until condition()
                If Now > until Then Throw New TimeoutException("condition not met in " & seconds & " s")
                Application.DoEvents()
                Thread.Sleep(10)
            Loop
        End Sub

        Public Shared Sub Pump(ByVal milliseconds As Integer)
            Dim until As Date = Now.AddMilliseconds(milliseconds)
            Do While Now < until
                Application.DoEvents()
                Thread.Sleep(10)
            Loop
        End Sub

        ''' <summary>
        ''' The visible open form that fits, from any thread, or Nothing.
        ''' </summary>
        Public Shared Function Shown(ByVal fits As Func(Of Form, Boolean)) As Form
            Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso fits(f))
        End Function

        ''' <summary>
        ''' Answers the next form that fits once it shows, from a timer that ticks inside the modal
        ''' loop that shows it.
        ''' </summary>
        Public Shared Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
            Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       Dim f As Form = Shown(fits)
                                       If f Is Nothing Then Exit Sub
                                       timer.Stop()
                                       timer.Dispose()
                                       answer(f)
                                   End Sub
            timer.Start()
        End Sub

        ''' <summary>
        ''' Runs the action on the thread that made the form (a dialog that a worker thread shows).
        ''' </summary>
        Public Shared Sub OnItsThread(ByVal f As Form, ByVal action As Action)
            If f.InvokeRequired Then f.Invoke(action) Else action()
        End Sub

        ''' <summary>
        ''' Clicks a control the way a mouse click does, including one the form keeps private.
        ''' </summary>
        Public Shared Sub Click(ByVal owner As Object, ByVal controlName As String)
            Dim control As Object = owner.GetType().GetProperty(controlName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner)
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' True when a form of type T showed at some moment while the action ran.
        ''' </summary>
        Public Shared Function ShownWhile(Of T As Form)(ByVal action As Action) As Boolean
            Dim seen As Boolean = False
            Using watch As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler watch.Tick, Sub() seen = seen Or Shown(Function(f) TypeOf f Is T) IsNot Nothing
                watch.Start()
                action()
            End Using
            Return seen
        End Function

        ''' <summary>
        ''' True for a message box; MessageText gives what it says.
        ''' </summary>
        Public Shared Function IsMessageBox(ByVal f As Form) As Boolean
            Return f.GetType().Name = "MessageBoxForm"
        End Function

        Public Shared Function MessageText(ByVal f As Form) As String
            Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
        End Function
    End Class

End Namespace
