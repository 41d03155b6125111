' Shows a progress window for a multi-select run. A timer starts a background worker, which moves
' the progress bar about every 100 ms until DoClose is set and then closes the form. A second
' timer polls the registry Cancel value and sets DoClose when it reads True. Closing the form
' writes Cancel and Status to the registry and sets BooCancelMultiSelect.
Imports System.ComponentModel
Public Class FrmMultiSelect
    Private cc As Long = 0
    Public _DoClose As Boolean = False
    Public Property DoClose() As Boolean
        Get
            Return _DoClose
        End Get
        Set(ByVal value As Boolean)
            _DoClose = value
        End Set
    End Property

    Private Sub FrmMultiSelect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmMultiSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BooCancelMultiSelect = True
        SaveSetting("iDump", "MultiSelect", "Cancel", "True")
        SaveSetting("iDump", "MultiSelect", "Status", True)
    End Sub

    Private Sub FrmMultiSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInfo.Text = LangText(113)
        Control.CheckForIllegalCrossThreadCalls = False
        ProgressBar1.Value = 0
        ' Status stays False while the window is open; FormClosing sets it back to True.
        SaveSetting("iDump", "MultiSelect", "Status", False)
    End Sub

    Private Sub tmrStartWorker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartWorker.Tick
        tmrStartWorker.Enabled = False
        Me.Refresh()
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Cnt As Long = 0
        While True
            Try
                ' Cnt counts worker passes, not finished items: with SelectTotal 50, the 25th pass
                ' shows 50%.
                Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = Cnt / SelectTotal * 100))
                Me.Invoke(New MethodInvoker(Sub() Me.Text = ProgressBar1.Value & "%"))
                Cnt += 1
            Catch ex As Exception
            End Try
            If DoClose = True Then
                ' Close runs through Invoke on the UI thread, which raises FormClosing.
                Me.Invoke(New MethodInvoker(AddressOf Me.Close))
                Exit While
            Else
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(100)
            End If
        End While
    End Sub

    Private Sub tmrMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMonitor.Tick
        ' Cancel is stored as the string "True", which converts when compared with the Boolean
        ' True.
        If GetSetting("iDump", "MultiSelect", "Cancel", CStr(False)) = True Then
            DoClose = True
        End If
    End Sub
End Class
