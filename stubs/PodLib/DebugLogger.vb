' A replacement for the iPod library's DebugLogger: a plain text log that the program turns on
' and off, one time-stamped line per call while it is on.
Option Strict On

Imports System.IO

Namespace PodLib

    Public NotInheritable Class DebugLogger

        Private Shared ReadOnly sync As New Object()
        Private Shared logFile As String

        Private Sub New()
        End Sub

        ''' <summary>Turns logging on; later lines are appended to the given file.</summary>
        Public Shared Sub StartLogging(ByVal file As String)
            SyncLock sync
                logFile = file
            End SyncLock
        End Sub

        ''' <summary>Turns logging off. Calls to LogUnhandledException then write nothing.</summary>
        Public Shared Sub StopLogging()
            SyncLock sync
                logFile = Nothing
            End SyncLock
        End Sub

        ''' <summary>Appends "yyyy-MM-dd HH:mm:ss.fff text" to the log while logging is on.</summary>
        Public Shared Sub LogUnhandledException(ByVal text As String)
            SyncLock sync
                If String.IsNullOrEmpty(logFile) Then Return
                File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & "  " & text & Environment.NewLine)
            End SyncLock
        End Sub

    End Class

End Namespace
