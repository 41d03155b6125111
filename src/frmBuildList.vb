''' <summary>
''' A waiting form whose progress bar sweeps until it is told to close. tmrStartWorker starts
''' BackgroundWorker1 once, and DoWork then steps ProgressBar1 every 200 ms. The loop polls DoClose,
''' which tmrMonitor sets from a stored setting or any caller can set through the property.
''' </summary>
Public Class frmBuildList
    Dim cc As Long = 0

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Public _DoClose As Boolean = False

    Public Property DoClose() As Boolean
        Get
            Return _DoClose
        End Get
        Set(ByVal value As Boolean)
            _DoClose = value
        End Set
    End Property

    Private Sub frmBuildList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblInfo.Text = LangText(100)
        ' Turns off the cross-thread check, as frmStart does. DoWork still sets ProgressBar1.Value
        ' and calls Close through Invoke, on the thread that owns the form.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub tmrMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMonitor.Tick
        ' The default is "False", so a missing key keeps the form open until the stored value
        ' reads True.
        If CBool(GetSetting(AppName, AppSettings, "StartSplash2000", CStr(False))) Then
            DoClose = True
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim r As Long = 0
        Do
            ' The flag is read once per step, so closing can lag by up to about 200 ms.
            If DoClose Then
                Me.Invoke(New MethodInvoker(AddressOf Me.Close))
                Exit Do
            End If
            ' r goes 0, 1, …, 100 and then wraps to 0, so a full sweep takes about 20 seconds.
            Me.Invoke(New MethodInvoker(Sub() Me.ProgressBar1.Value = CInt(r)))
            r += 1
            If r > 100 Then
                r = 0
            End If
            Application.DoEvents()
            Threading.Thread.Sleep(200)
        Loop

    End Sub

    Private Sub tmrStartWorker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartWorker.Tick
        ' Disabling the timer first makes this tick run only once. Calling RunWorkerAsync while
        ' the worker is busy throws InvalidOperationException.
        Me.tmrStartWorker.Enabled = False
        Me.Refresh()
        Me.BackgroundWorker1.RunWorkerAsync()
    End Sub


End Class
