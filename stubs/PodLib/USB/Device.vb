' A replacement for the iPod library's USB Device notifications: instead of USB plug events it polls
' the device folder named by IDUMP_DEVICE and reports when its iTunesDB appears or goes.
Option Strict On

Imports System.Threading

Namespace PodLib.USB

    Public NotInheritable Class Device

        Private Const PollMilliseconds As Integer = 1000

        ''' <summary>Raised when the device folder's database appears (and reads).</summary>
        Public Shared Event IPodConnected(ByVal iPod As IPod)
        ''' <summary>Raised when the device folder's database goes.</summary>
        Public Shared Event IPodDisconnected()

        Private Shared ReadOnly sync As New Object()
        Private Shared pollTimer As Timer
        Private Shared context As SynchronizationContext
        Private Shared connected As Boolean
        Private Shared polling As Boolean

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Starts watching. A device already present counts as connected without an event. Events
        ''' are raised on the calling thread's synchronization context (the UI thread of a form),
        ''' or on a timer thread if there is none.
        ''' </summary>
        Public Shared Sub ListenForDeviceChanges(ByVal handle As IntPtr)
            SyncLock sync
                context = SynchronizationContext.Current
                connected = DevicePresent()
                If pollTimer Is Nothing Then pollTimer = New Timer(AddressOf Poll, Nothing, PollMilliseconds, PollMilliseconds)
            End SyncLock
        End Sub

        Private Shared Function DevicePresent() As Boolean
            Dim root As String = Environment.GetEnvironmentVariable(IPod.DeviceFolderVariable)
            Return Not String.IsNullOrEmpty(root) AndAlso IPod.HasDatabase(root)
        End Function

        Private Shared Sub Poll(ByVal state As Object)
            SyncLock sync
                If polling Then Return
                polling = True
            End SyncLock
            Try
                Dim present As Boolean = DevicePresent()
                If present AndAlso Not connected Then
                    Dim pod As IPod
                    Try
                        pod = IPod.GetConnectedIPhone(IPodLoadAction.ReadOnly)
                    Catch ex As Exception
                        ' Still being written or damaged: try again on the next poll.
                        Return
                    End Try
                    connected = True
                    Raise(Sub() RaiseEvent IPodConnected(pod))
                ElseIf Not present AndAlso connected Then
                    connected = False
                    Raise(Sub() RaiseEvent IPodDisconnected())
                End If
            Finally
                SyncLock sync
                    polling = False
                End SyncLock
            End Try
        End Sub

        Private Shared Sub Raise(ByVal action As Action)
            Dim ctx As SynchronizationContext = context
            If ctx Is Nothing Then
                action()
            Else
                ctx.Post(Sub(s) action(), Nothing)
            End If
        End Sub

    End Class

End Namespace
