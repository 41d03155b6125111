' Stand-in for CrashReporter.NET, which sends a crash report by e-mail. Mail can't be sent from
' here: Send writes the report that it would send to a new file in the temp folder and returns.
Imports System.IO
Imports System.Text

Namespace CrashReporterDotNET

    Public Class ReportCrash

        Public Property DebugLogFile As String
        Public Property FromEmail As String
        Public Property ToEmail As String
        Public Property SmtpHost As String
        Public Property Port As Integer
        Public Property UserName As String
        Public Property Password As String
        Public Property EnableSSL As Boolean

        ''' <summary>
        ''' Writes the report to a new file named CrashReport_*.txt in the temp folder.
        ''' </summary>
        Public Sub Send(ByVal exception As Exception)
            Dim report As New StringBuilder
            report.AppendLine("From: " & FromEmail)
            report.AppendLine("To: " & ToEmail)
            report.AppendLine("Server: " & SmtpHost & ":" & Port)
            report.AppendLine("Exception: " & exception.GetType().FullName)
            report.AppendLine("Message: " & exception.Message)
            report.AppendLine(exception.StackTrace)
            If Not String.IsNullOrEmpty(DebugLogFile) AndAlso File.Exists(DebugLogFile) Then
                report.AppendLine("Debug log:")
                report.AppendLine(File.ReadAllText(DebugLogFile))
            End If
            File.WriteAllText(Path.Combine(Path.GetTempPath(), "CrashReport_" & Guid.NewGuid().ToString() & ".txt"), report.ToString())
        End Sub

    End Class

End Namespace
