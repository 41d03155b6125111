' A replacement for the iPod library's IPod: one device, read from a device folder (its iTunesDB,
' playlists and files). A phone on USB is stood in for by the folder named by IDUMP_DEVICE.
Option Strict On

Imports System.Collections.Generic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports PodLib.Exceptions
Imports PodLib.IPodDevice.FileSystems
Imports PodLib.Parsers.iTunesDB

Namespace PodLib

    ''' <summary>How a device is opened. Both values read the database without changing anything.</summary>
    Public Enum IPodLoadAction
        NoSync
        [ReadOnly]
    End Enum

    Public Class DeviceInfo

        Friend Sub New(ByVal firewireId As String)
            Me.FirewireId = firewireId
        End Sub

        ''' <summary>An id for the device: the SysInfo FirewireGuid if the folder has one, else one made from its path.</summary>
        Public ReadOnly Property FirewireId As String

    End Class

    Public Class IPod

        ''' <summary>The environment variable that names the device folder standing in for a USB device.</summary>
        Friend Const DeviceFolderVariable As String = "IDUMP_DEVICE"

        Private Sub New(ByVal fileSystem As IPodFileSystem, ByVal reader As ITunesDbReader)
            Me.FileSystem = fileSystem
            Tracks = reader.Tracks
            Playlists = reader.Playlists
            DeviceInfo = New DeviceInfo(ReadFirewireId(fileSystem))
        End Sub

        Public ReadOnly Property FileSystem As IPodFileSystem
        Public ReadOnly Property DeviceInfo As DeviceInfo
        ''' <summary>All tracks, in database order.</summary>
        Public ReadOnly Property Tracks As List(Of Track)
        ''' <summary>The playlists in database order; Playlists(0) is the master, named after the device.</summary>
        Public ReadOnly Property Playlists As PlaylistCollection

        ''' <summary>
        ''' Opens the device whose root is drive (for example "E:\" or a folder), reading
        ''' drive/iPod_Control/iTunes/iTunesDB. Throws if the database is missing or damaged.
        ''' </summary>
        Public Shared Function GetiPodByDrive(ByVal drive As String, ByVal action As IPodLoadAction, ByVal iTunesDBPath As String) As IPod
            Dim fs As New IPodFileSystem(drive)
            Dim dbFile As String = If(String.IsNullOrEmpty(iTunesDBPath), fs.ITunesDBPath, iTunesDBPath)
            Return New IPod(fs, ITunesDbReader.Read(dbFile, fs))
        End Function

        ''' <summary>
        ''' Opens the device folder named by IDUMP_DEVICE. Throws IPodNotFoundException when the
        ''' variable is unset or the folder holds no database.
        ''' </summary>
        Public Shared Function GetConnectedIPhone(ByVal action As IPodLoadAction) As IPod
            Dim root As String = Environment.GetEnvironmentVariable(DeviceFolderVariable)
            If String.IsNullOrEmpty(root) Then
                Throw New IPodNotFoundException("No device connected (" & DeviceFolderVariable & " is not set).")
            End If
            If Not HasDatabase(root) Then
                Throw New IPodNotFoundException("No device connected: " & root & " holds no iPod_Control/iTunes/iTunesDB.")
            End If
            Return GetiPodByDrive(root, action, "")
        End Function

        Friend Shared Function HasDatabase(ByVal root As String) As Boolean
            Try
                Return File.Exists(New IPodFileSystem(root).ITunesDBPath)
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function ReadFirewireId(ByVal fs As IPodFileSystem) As String
            Try
                Dim sysInfo As String = Path.Combine(fs.IPodControlPath, "Device", "SysInfo")
                If File.Exists(sysInfo) Then
                    For Each line As String In File.ReadAllLines(sysInfo)
                        If line.StartsWith("FirewireGuid:", StringComparison.OrdinalIgnoreCase) Then
                            Return line.Substring(line.IndexOf(":"c) + 1).Trim()
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Fall back to an id made from the path.
            End Try
            ' The first 8 bytes of the MD5 of the upper-cased root path: the same id for the same folder on every run.
            Using md5 As MD5 = MD5.Create()
                Dim hash As Byte() = md5.ComputeHash(Encoding.UTF8.GetBytes(fs.DriveLetter.ToUpperInvariant()))
                Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
            End Using
        End Function

    End Class

End Namespace
