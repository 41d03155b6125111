' A replacement for the iPod library's exceptions: the one thrown when no device folder is found.
Option Strict On

Namespace PodLib.Exceptions

    ''' <summary>No device is connected: IDUMP_DEVICE is unset, or names a folder without a database.</summary>
    Public Class IPodNotFoundException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
