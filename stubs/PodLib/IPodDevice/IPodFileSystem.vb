' A replacement for the iPod library's device file system (IPodDevice.FileSystems), reading a device
' folder: it maps the database's ":iPod_Control:Music:F00:ABCD.mp3" locations to real files under the
' device root and copies them off the device in blocks.
Option Strict On

Imports System.IO

Namespace PodLib.IPodDevice.FileSystems

    Public Class IPodFileSystem

        Private Const CopyBlockSize As Integer = 64 * 1024

        ''' <summary>Raised after each block of a copy: the file's length and the bytes copied so far.</summary>
        Public Event FileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)

        Public Sub New(ByVal root As String)
            RootPath = Path.GetFullPath(root)
            DriveLetter = RootPath.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        End Sub

        ''' <summary>The device root as a real directory path.</summary>
        Friend ReadOnly Property RootPath As String

        ''' <summary>The device root without a trailing separator: "E:" or "/media/ipod". Locations are appended to it.</summary>
        Public ReadOnly Property DriveLetter As String

        ''' <summary>When set, a copy is made in one block without progress events.</summary>
        Public Property FailsafeMode As Boolean

        Public ReadOnly Property IPodControlPath As String
            Get
                Return DevicePath("iPod_Control")
            End Get
        End Property

        Public ReadOnly Property ITunesFolderPath As String
            Get
                Return DevicePath("iPod_Control", "iTunes")
            End Get
        End Property

        Public ReadOnly Property ITunesLockPath As String
            Get
                Return DevicePath("iPod_Control", "iTunes", "iTunesLock")
            End Get
        End Property

        Public ReadOnly Property ITunesSDPath As String
            Get
                Return DevicePath("iPod_Control", "iTunes", "iTunesSD")
            End Get
        End Property

        Public ReadOnly Property PhotoDBPath As String
            Get
                Return DevicePath("Photos", "Photo Database")
            End Get
        End Property

        Public ReadOnly Property PhotoFolderPath As String
            Get
                Return DevicePath("Photos")
            End Get
        End Property

        Public ReadOnly Property PlayCountsPath As String
            Get
                Return DevicePath("iPod_Control", "iTunes", "Play Counts")
            End Get
        End Property

        Friend ReadOnly Property ITunesDBPath As String
            Get
                Return DevicePath("iPod_Control", "iTunes", "iTunesDB")
            End Get
        End Property

        ''' <summary>The capacity of the volume that holds the device folder, in bytes (0 if unknown).</summary>
        Public ReadOnly Property TotalSize As Long
            Get
                Try
                    Return New DriveInfo(Path.GetPathRoot(RootPath)).TotalSize
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        Private Function DevicePath(ByVal ParamArray parts As String()) As String
            Return Path.Combine(RootPath, Path.Combine(parts))
        End Function

        ''' <summary>
        ''' The real path of a device file. DriveLetter followed by a ':'-separated location maps to
        ''' the file under the root, as does a bare location; any other path is used as given. A
        ''' location whose letter case differs from the files on disk is matched without case.
        ''' </summary>
        Friend Function ResolvePath(ByVal devicePath As String) As String
            Dim location As String = devicePath
            If location.StartsWith(DriveLetter, StringComparison.OrdinalIgnoreCase) Then
                location = location.Substring(DriveLetter.Length)
            ElseIf Not location.StartsWith(":") Then
                Return devicePath
            End If
            Dim parts As String() = location.Split(New Char() {":"c, "/"c, "\"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim current As String = RootPath
            For Each part As String In parts
                Dim exact As String = Path.Combine(current, part)
                If Not File.Exists(exact) AndAlso Not Directory.Exists(exact) AndAlso Directory.Exists(current) Then
                    For Each entry As String In Directory.GetFileSystemEntries(current)
                        If String.Equals(Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) Then
                            exact = entry
                            Exit For
                        End If
                    Next
                End If
                current = exact
            Next
            Return current
        End Function

        Public Function FileExists(ByVal devicePath As String) As Boolean
            Return File.Exists(ResolvePath(devicePath))
        End Function

        ''' <summary>Copies a device file to destination (overwriting it) in blocks, raising FileCopyProgress.</summary>
        Public Sub CopyFileFromDevice(ByVal devicePath As String, ByVal destination As String)
            Dim source As String = ResolvePath(devicePath)
            If FailsafeMode Then
                File.Copy(source, destination, True)
                Return
            End If
            Using input As New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.Read)
                Using output As New FileStream(destination, FileMode.Create, FileAccess.Write)
                    Dim length As Long = input.Length
                    Dim done As Long = 0
                    Dim buffer(CopyBlockSize - 1) As Byte
                    Do
                        Dim n As Integer = input.Read(buffer, 0, buffer.Length)
                        If n <= 0 Then Exit Do
                        output.Write(buffer, 0, n)
                        done += n
                        RaiseEvent FileCopyProgress(length, done)
                    Loop
                End Using
            End Using
        End Sub

    End Class

End Namespace
