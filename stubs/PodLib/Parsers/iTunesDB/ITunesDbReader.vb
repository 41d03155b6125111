' A replacement for the iPod library's iTunesDB parser: reads the chunk tree of
' <device root>/iPod_Control/iTunes/iTunesDB (tracks and playlists) as described in ITUNESDB.md.
' Unknown chunks and header tails are skipped by their lengths; a damaged file throws InvalidDataException.
Option Strict On

Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports PodLib.IPodDevice.FileSystems
Imports PodLib.IPodDevice.Tracks

Namespace PodLib.Parsers.iTunesDB

    Friend Class ITunesDbReader

        Private Shared ReadOnly Epoch1904 As New DateTime(1904, 1, 1, 0, 0, 0)
        ''' <summary>The mhod types read as UTF-16 strings; others (binary, UTF-8 URLs) are skipped.</summary>
        Private Shared ReadOnly StringTypes As Long() = {1, 2, 3, 4, 5, 6, 8, 12, 14}

        Private ReadOnly data As Byte()
        Private ReadOnly fileSystem As IPodFileSystem

        Public ReadOnly Tracks As New List(Of Track)
        Public ReadOnly Playlists As New PlaylistCollection

        Private Sub New(ByVal data As Byte(), ByVal fileSystem As IPodFileSystem)
            Me.data = data
            Me.fileSystem = fileSystem
        End Sub

        ''' <summary>Reads the whole database file. Throws FileNotFoundException or InvalidDataException.</summary>
        Public Shared Function Read(ByVal dbFile As String, ByVal fileSystem As IPodFileSystem) As ITunesDbReader
            If Not File.Exists(dbFile) Then Throw New FileNotFoundException("No iTunesDB on the device.", dbFile)
            Dim reader As New ITunesDbReader(File.ReadAllBytes(dbFile), fileSystem)
            reader.Parse()
            Return reader
        End Function

        ' ---- low-level reads, all bounds-checked ----

        Private Sub Need(ByVal offset As Long, ByVal count As Long)
            If offset < 0 OrElse count < 0 OrElse offset + count > data.Length Then
                Throw New InvalidDataException(String.Format("iTunesDB is truncated or damaged at offset {0}.", offset))
            End If
        End Sub

        Private Function U8(ByVal offset As Integer) As Integer
            Need(offset, 1)
            Return data(offset)
        End Function

        Private Function U16(ByVal offset As Integer) As Integer
            Need(offset, 2)
            Return BitConverter.ToUInt16(data, offset)
        End Function

        Private Function U32(ByVal offset As Integer) As Long
            Need(offset, 4)
            Return BitConverter.ToUInt32(data, offset)
        End Function

        Private Function U64(ByVal offset As Integer) As ULong
            Need(offset, 8)
            Return BitConverter.ToUInt64(data, offset)
        End Function

        ''' <summary>Checks a chunk's tag and header length; returns the header length.</summary>
        Private Function Chunk(ByVal offset As Integer, ByVal tag As String, ByVal minHeader As Integer) As Integer
            Need(offset, 8)
            Dim found As String = Encoding.ASCII.GetString(data, offset, 4)
            If found <> tag Then
                Throw New InvalidDataException(String.Format("iTunesDB: expected {0} at offset {1}, found '{2}'.", tag, offset, found))
            End If
            Dim header As Long = U32(offset + 4)
            If header < minHeader Then Throw New InvalidDataException(String.Format("iTunesDB: {0} at offset {1} has a header of {2} bytes.", tag, offset, header))
            Need(offset, header)
            Return CInt(header)
        End Function

        ''' <summary>A chunk's total length (offset 8), checked to lie inside the file and cover the header.</summary>
        Private Function TotalLength(ByVal offset As Integer, ByVal header As Integer) As Integer
            Dim total As Long = U32(offset + 8)
            If total < header Then Throw New InvalidDataException(String.Format("iTunesDB: chunk at offset {0} is shorter than its header.", offset))
            Need(offset, total)
            Return CInt(total)
        End Function

        ' ---- the chunk tree ----

        Private Sub Parse()
            Dim header As Integer = Chunk(0, "mhbd", 24)
            If U32(8) > data.Length Then Throw New InvalidDataException("iTunesDB is shorter than its header says.")
            Dim sets As Long = U32(20)
            Dim pos As Integer = header
            Dim playlistSet As Integer = -1
            Dim podcastSet As Integer = -1
            Dim trackSetFound As Boolean = False
            For i As Long = 1 To sets
                Dim h As Integer = Chunk(pos, "mhsd", 16)
                Dim total As Integer = TotalLength(pos, h)
                Select Case U32(pos + 12)
                    Case 1
                        ReadTrackList(pos + h)
                        trackSetFound = True
                    Case 2
                        If playlistSet < 0 Then playlistSet = pos + h
                    Case 3
                        If podcastSet < 0 Then podcastSet = pos + h
                End Select
                pos += total
            Next
            If Not trackSetFound Then Throw New InvalidDataException("iTunesDB has no track list.")
            ' Playlists refer to tracks, so they are read once all tracks are known.
            If playlistSet >= 0 Then
                ReadPlaylistList(playlistSet)
            ElseIf podcastSet >= 0 Then
                ReadPlaylistList(podcastSet)
            End If
        End Sub

        Private Sub ReadTrackList(ByVal offset As Integer)
            Dim header As Integer = Chunk(offset, "mhlt", 12)
            Dim count As Long = U32(offset + 8)
            Dim pos As Integer = offset + header
            For i As Long = 1 To count
                pos += ReadTrack(pos)
            Next
        End Sub

        ''' <summary>Reads one mhit and its mhods; returns its total length.</summary>
        Private Function ReadTrack(ByVal offset As Integer) As Integer
            Dim header As Integer = Chunk(offset, "mhit", 156)
            Dim total As Integer = TotalLength(offset, header)
            Dim t As New Track(fileSystem) With {
                .Id = U32(offset + 16),
                .IsCompilation = U8(offset + 30) <> 0,
                .Rating = U8(offset + 31) \ 20,
                .FileSize = New TrackSize(U32(offset + 36)),
                .Length = New TrackLength(U32(offset + 40)),
                .TrackNumber = CInt(U32(offset + 44)),
                .TotalTracks = CInt(U32(offset + 48)),
                .Year = CInt(U32(offset + 52)),
                .BitRate = CInt(U32(offset + 56)),
                .DiscNumber = CInt(U32(offset + 92)),
                .TotalDiscCount = CInt(U32(offset + 96)),
                .DateAdded = Epoch1904.AddSeconds(U32(offset + 104)),
                .DBId = U64(offset + 112)
            }
            If header >= 212 Then t.MediaType = CType(U32(offset + 208), MediaType)
            Dim pos As Integer = offset + header
            For i As Long = 1 To U32(offset + 12)
                Dim mhodType As Long
                Dim text As String = Nothing
                pos += ReadDataObject(pos, mhodType, text)
                Select Case mhodType
                    Case 1 : t.Title = text
                    Case 2 : t.FilePath = text
                    Case 3 : t.Album = text
                    Case 4 : t.Artist = text
                    Case 5 : t.Genre = text
                    Case 6 : t.FileType = text
                    Case 8 : t.Comment = text
                    Case 12 : t.Composer = text
                    Case 14 : t.DescriptionText = text
                End Select
            Next
            Tracks.Add(t)
            Return total
        End Function

        ''' <summary>Reads one mhod: its type, and its text for the string types used here. Returns its total length.</summary>
        Private Function ReadDataObject(ByVal offset As Integer, ByRef mhodType As Long, ByRef text As String) As Integer
            Dim header As Integer = Chunk(offset, "mhod", 16)
            Dim total As Integer = TotalLength(offset, header)
            mhodType = U32(offset + 12)
            text = Nothing
            If Array.IndexOf(StringTypes, mhodType) >= 0 Then
                Dim byteLength As Long = U32(offset + 28)
                If 40 + byteLength > total Then Throw New InvalidDataException(String.Format("iTunesDB: string at offset {0} runs past its mhod.", offset))
                text = Encoding.Unicode.GetString(data, offset + 40, CInt(byteLength))
            End If
            Return total
        End Function

        Private Sub ReadPlaylistList(ByVal offset As Integer)
            Dim header As Integer = Chunk(offset, "mhlp", 12)
            Dim count As Long = U32(offset + 8)
            Dim byId As New Dictionary(Of Long, Track)
            For Each t As Track In Tracks
                byId(t.Id) = t
            Next
            Dim pos As Integer = offset + header
            For i As Long = 1 To count
                pos += ReadPlaylist(pos, byId)
            Next
        End Sub

        ''' <summary>Reads one mhyp with its mhods and mhips; returns its total length.</summary>
        Private Function ReadPlaylist(ByVal offset As Integer, ByVal byId As Dictionary(Of Long, Track)) As Integer
            Dim header As Integer = Chunk(offset, "mhyp", 44)
            Dim total As Integer = TotalLength(offset, header)
            Dim isMaster As Boolean = U8(offset + 20) <> 0
            Dim isPodcast As Boolean = U16(offset + 42) = 1
            Dim isSmart As Boolean = False
            Dim name As String = ""
            Dim pos As Integer = offset + header
            For i As Long = 1 To U32(offset + 12)
                Dim mhodType As Long
                Dim text As String = Nothing
                pos += ReadDataObject(pos, mhodType, text)
                If mhodType = 1 Then name = text
                If mhodType = 50 OrElse mhodType = 51 Then isSmart = True
            Next
            Dim entries As New List(Of Track)
            For i As Long = 1 To U32(offset + 16)
                Dim h As Integer = Chunk(pos, "mhip", 28)
                Dim t As Track = Nothing
                If byId.TryGetValue(U32(pos + 24), t) Then entries.Add(t)
                pos += TotalLength(pos, h)
            Next
            Playlists.Add(New Playlist(name, isMaster, isPodcast, isSmart, entries))
            Return total
        End Function

    End Class

End Namespace
