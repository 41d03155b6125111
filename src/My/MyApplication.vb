' Handles any exception the application leaves uncaught by logging a notice, passing the exception
' to ReportCrash, then ending the process.
Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            DebugLog("error in program environment. please wait while the data is collected in a report. the report is sent after you click ok.")
            ReportCrash(e.Exception)
            ' Runs only after ReportCrash returns; exit code 1 marks the run as failed.
            Environment.Exit(1)
        End Sub
    End Class
End Namespace
