' A small writer of the iPod music database (iPod_Control/iTunes/iTunesDB) in the chunk format of
' shared/ITUNESDB.md, for the tests and for the sample device folder stubs/device.
Option Strict On

Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace iDumpClassic2013.Tests

    ''' <summary>One track (an mhit with its string mhods).</summary>
    Public Class DbTrack
        ''' <summary>
        ''' The track's id, written at mhit offset 16. Playlists refer to tracks by this number
        ''' (mhip offset 24), so it must match the ids in DbPlaylist.TrackIds.
        ''' </summary>
        Public Id As Integer
        ''' <summary>
        ''' Written as a full 64-bit value at mhit offset 112.
        ''' </summary>
        Public DbId As ULong
        Public Title As String = ""
        Public Artist As String = ""
        Public Album As String = ""
        Public Genre As String = ""
        Public Composer As String = ""
        Public Comment As String = ""
        Public DescriptionText As String = ""
        ''' <summary>
        ''' The default text means every track gets a type 6 mhod unless this is set to empty.
        ''' </summary>
        Public FileType As String = "MPEG audio file"
        ''' <summary>The location in the database's form, such as ":iPod_Control:Music:F00:ABCD.mp3".</summary>
        Public Location As String = ""
        ''' <summary>
        ''' Written as one byte at mhit offset 30, 1 for true and 0 for false.
        ''' </summary>
        Public IsCompilation As Boolean
        ''' <summary>Stars, 0 to 5 (written as stars x 20).</summary>
        Public Rating As Integer
        ''' <summary>
        ''' A Long, but Put32 keeps only its low 32 bits.
        ''' </summary>
        Public FileSize As Long
        ''' <summary>
        ''' Written at mhit offset 40.
        ''' </summary>
        Public LengthMs As Long
        ''' <summary>
        ''' Written at mhit offset 44. TrackCount follows at 48.
        ''' </summary>
        Public TrackNumber As Integer
        ''' <summary>Tracks on the album.</summary>
        Public TrackCount As Integer
        ''' <summary>
        ''' Written at mhit offset 52. BitRate follows at 56.
        ''' </summary>
        Public Year As Integer
        ''' <summary>kbps.</summary>
        Public BitRate As Integer
        ''' <summary>
        ''' Disc fields go to mhit offsets 92 and 96.
        ''' </summary>
        Public DiscNumber As Integer
        Public DiscCount As Integer
        ''' <summary>
        ''' Written at mhit offset 104 as seconds since Epoch1904. For example, a value one minute
        ''' after Epoch1904 is stored as 60.
        ''' </summary>
        Public DateAdded As New DateTime(2013, 1, 1, 12, 0, 0)
        ''' <summary>1 audio, 2 video, 4 podcast.</summary>
        Public MediaType As Integer = 1

        ''' <summary>The file's path under a device root: the location's ':'-separated parts.</summary>
        Public Function PathUnder(ByVal root As String) As String
            ' Builds the path from the device root plus each ':'-separated part of Location. The
            ' leading ':' gives an empty entry, which RemoveEmptyEntries drops. For example, root
            ' R and ":iPod_Control:Music:F00:ABCD.mp3" give R/iPod_Control/Music/F00/ABCD.mp3 with
            ' the platform's separator. An empty Location gives just the root.
            Dim parts As New List(Of String) From {root}
            parts.AddRange(Location.Split(New Char() {":"c}, StringSplitOptions.RemoveEmptyEntries))
            Return Path.Combine(parts.ToArray())
        End Function
    End Class

    ''' <summary>One playlist (an mhyp with its name mhod and one mhip per track id).</summary>
    Public Class DbPlaylist
        ''' <summary>
        ''' Written as mhod type 1. An empty name writes no name mhod at all.
        ''' </summary>
        Public Name As String = ""
        ''' <summary>
        ''' Written as a 64-bit value at mhyp offset 28.
        ''' </summary>
        Public Id As ULong
        ''' <summary>
        ''' Sets byte 20 of the mhyp header to 1 and adds a type 100 mhod of 264 zero bytes.
        ''' </summary>
        Public IsMaster As Boolean
        ''' <summary>
        ''' Written as a 16-bit value at mhyp offset 42.
        ''' </summary>
        Public IsPodcast As Boolean
        ''' <summary>Writes smart-playlist mhods (types 50 and 51).</summary>
        Public IsSmart As Boolean
        ''' <summary>Track ids in playlist order.</summary>
        Public TrackIds As New List(Of Integer)
    End Class

    ''' <summary>
    ''' Callers fill Tracks and Playlists, then call ToBytes, Write or WriteToDevice. Every chunk is
    ''' built bottom-up: the children's bytes come first, then the header is filled in and laid over
    ''' the front. Nothing checks that playlist track ids exist in Tracks, or that ids are unique.
    ''' </summary>
    Public Class ITunesDbWriter

        ''' <summary>
        ''' Written to the mhlt in list order. The mhlt stores the count at its offset 8.
        ''' </summary>
        Public Tracks As New List(Of DbTrack)
        ''' <summary>Playlists in file order; the master (named after the device) should come first.</summary>
        Public Playlists As New List(Of DbPlaylist)
        ''' <summary>Also writes the podcast data set (mhsd type 3, a repeat of the playlists) as iTunes does.</summary>
        Public WritePodcastDataSet As Boolean = True

        ''' <summary>
        ''' The zero point for DateAdded seconds at mhit offset 104.
        ''' </summary>
        Private Shared ReadOnly Epoch1904 As New DateTime(1904, 1, 1, 0, 0, 0)

        ' ---- whole file ----

        Public Function ToBytes() As Byte()
            ' Data set 1 holds the track list and set 2 the playlist list. Each DataSet call wraps
            ' exactly one list chunk.
            Dim sets As New List(Of Byte()) From {DataSet(1, TrackList()), DataSet(2, PlaylistList())}
            ' PlaylistList runs again here, so set 3 is freshly built from the same Playlists and
            ' differs from set 2 only in its type field.
            If WritePodcastDataSet Then sets.Add(DataSet(3, PlaylistList()))
            ' The mhbd header is 104 bytes, with the file's total length at 8. The fill lambda
            ' runs after all sets are built, so sets.Count (2 or 3) is final when it is stored at
            ' offset 20.
            Return Chunk("mhbd", 104, True, sets, Sub(h)
                                                       Put32(h, 12, 1)
                                                       Put32(h, 16, &H19)
                                                       Put32(h, 20, sets.Count)
                                                       Put64(h, 24, &H5A4D504C45444231UL)
                                                   End Sub)
        End Function

        Public Sub Write(ByVal dbFile As String)
            ' GetFullPath turns a bare file name into a path under the current folder. Without it,
            ' GetDirectoryName would give an empty string, and CreateDirectory would throw.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(dbFile)))
            ' Any existing database at this path is replaced.
            File.WriteAllBytes(dbFile, ToBytes())
        End Sub

        ''' <summary>Writes root/iPod_Control/iTunes/iTunesDB.</summary>
        Public Sub WriteToDevice(ByVal root As String)
            Write(DatabasePath(root))
        End Sub

        ''' <summary>
        ''' Gives the fixed location of the database under a device root, for writing and for
        ''' callers that need the same path.
        ''' </summary>
        Public Shared Function DatabasePath(ByVal root As String) As String
            Return Path.Combine(root, "iPod_Control", "iTunes", "iTunesDB")
        End Function

        ' ---- chunks ----

        Private Function DataSet(ByVal type As Integer, ByVal child As Byte()) As Byte()
            ' The mhsd header is 96 bytes, with the total length at 8 and the set type at 12.
            Return Chunk("mhsd", 96, True, {child}, Sub(h) Put32(h, 12, type))
        End Function

        Private Function TrackList() As Byte()
            ' ConvertAll keeps the order of Tracks, so the file order matches the list order.
            Return ListChunk("mhlt", Tracks.ConvertAll(AddressOf TrackChunk))
        End Function

        ''' <summary>An mhlt or mhlp: the number of items at 8, then the items.</summary>
        Private Shared Function ListChunk(ByVal tag As String, ByVal items As List(Of Byte())) As Byte()
            ' With totalAt8 False, offset 8 holds the item count rather than a length. For
            ' example, five tracks store 5 there, and the chunk is 92 bytes plus the five mhits.
            Return Chunk(tag, 92, False, items, Sub(h) Put32(h, 8, items.Count))
        End Function

        ''' <summary>
        ''' Mhods are added in a fixed type order, and empty strings are skipped, so the mhod count
        ''' varies. For example, sample track 104 has no Artist, Album or DescriptionText, so it
        ''' gets 6 mhods (types 1, 2, 5, 6, 8, 12).
        ''' </summary>
        Private Shared Function TrackChunk(ByVal t As DbTrack) As Byte()
            Dim mhods As New List(Of Byte())
            AddString(mhods, 1, t.Title)
            AddString(mhods, 2, t.Location)
            AddString(mhods, 3, t.Album)
            AddString(mhods, 4, t.Artist)
            AddString(mhods, 5, t.Genre)
            AddString(mhods, 6, t.FileType)
            AddString(mhods, 8, t.Comment)
            AddString(mhods, 12, t.Composer)
            AddString(mhods, 14, t.DescriptionText)
            ' The mhit header is 388 bytes. Its children are only the string mhods.
            Return Chunk("mhit", 388, True, mhods, Sub(h)
                                                       ' The count is read inside the fill lambda, after
                                                       ' every AddString call has run.
                                                       Put32(h, 12, mhods.Count)
                                                       Put32(h, 16, t.Id)
                                                       Put32(h, 20, 1)
                                                       h(30) = CByte(If(t.IsCompilation, 1, 0))
                                                       ' For example, 4 stars are stored as 80. CByte
                                                       ' throws an OverflowException for a Rating below 0
                                                       ' or above 12, because the product leaves 0 to 255.
                                                       h(31) = CByte(t.Rating * 20)
                                                       ' Only the low 32 bits of FileSize and LengthMs
                                                       ' reach the file (see Put32).
                                                       Put32(h, 36, t.FileSize)
                                                       Put32(h, 40, t.LengthMs)
                                                       Put32(h, 44, t.TrackNumber)
                                                       Put32(h, 48, t.TrackCount)
                                                       Put32(h, 52, t.Year)
                                                       Put32(h, 56, t.BitRate)
                                                       Put32(h, 92, t.DiscNumber)
                                                       Put32(h, 96, t.DiscCount)
                                                       ' CLng rounds the fractional TotalSeconds to the
                                                       ' nearest whole second, with ties going to the even
                                                       ' number. A DateAdded before Epoch1904 gives a
                                                       ' negative value that Put32 wraps.
                                                       Put32(h, 104, CLng((t.DateAdded - Epoch1904).TotalSeconds))
                                                       ' Writes the full 64 bits, unlike the 32-bit fields
                                                       ' before it.
                                                       Put64(h, 112, t.DbId)
                                                       Put32(h, 208, t.MediaType)
                                                   End Sub)
        End Function

        ''' <summary>A string mhod, left out when the text is empty (as iTunes does).</summary>
        Private Shared Sub AddString(ByVal list As List(Of Byte()), ByVal type As Integer, ByVal text As String)
            ' Both null and "" are skipped, so the mhod is absent rather than empty.
            If String.IsNullOrEmpty(text) Then Return
            ' The text is stored as UTF-16 little-endian, 2 bytes per character. For example,
            ' "Morning Tone" (12 characters) gives 24 bytes.
            Dim s As Byte() = Encoding.Unicode.GetBytes(text)
            ' The body is a 16-byte sub-header followed by the text. For 24 text bytes the body is
            ' 40 bytes, and the finished mhod is 64 bytes.
            Dim body(16 + s.Length - 1) As Byte
            Put32(body, 0, 1)
            ' The length at offset 4 is in bytes, not characters: 24 for "Morning Tone". Bytes 12
            ' to 15 stay zero.
            Put32(body, 4, s.Length)
            Put32(body, 8, 1)
            Array.Copy(s, 0, body, 16, s.Length)
            ' DataObject adds the 24-byte mhod header in front of the body.
            list.Add(DataObject(type, body))
        End Sub

        ''' <summary>An mhod with a 24-byte header followed by body.</summary>
        Private Shared Function DataObject(ByVal type As Integer, ByVal body As Byte()) As Byte()
            ' Offset 4 holds the header length (24). Offset 8 holds 24 plus the body length,
            ' because Chunk is asked to write the total.
            Return Chunk("mhod", 24, True, {body}, Sub(h) Put32(h, 12, type))
        End Function

        Private Function PlaylistList() As Byte()
            ' Called once per playlist data set, so each call yields fresh arrays from the current
            ' Playlists.
            Return ListChunk("mhlp", Playlists.ConvertAll(AddressOf PlaylistChunk))
        End Function

        Private Shared Function PlaylistChunk(ByVal p As DbPlaylist) As Byte()
            Dim mhods As New List(Of Byte())
            AddString(mhods, 1, p.Name)
            ' The type 100 mhod is 24 header bytes plus 264 zero bytes, 288 bytes in all.
            If p.IsMaster Then mhods.Add(DataObject(100, New Byte(263) {}))   ' list-view settings: skipped by readers
            If p.IsSmart Then
                ' These two mhods are always written together for a smart playlist: 72 zero bytes,
                ' then "SLst" followed by 132 NUL characters (136 ASCII bytes).
                mhods.Add(DataObject(50, New Byte(71) {}))                   ' smart playlist data
                mhods.Add(DataObject(51, Encoding.ASCII.GetBytes("SLst" & New String(ChrW(0), 132))))  ' smart rules
            End If
            ' This is a copy, so adding the mhips below leaves mhods.Count counting only the mhods
            ' for offset 12. The mhods come before the mhips.
            Dim children As New List(Of Byte())(mhods)
            For i As Integer = 0 To p.TrackIds.Count - 1
                ' Positions count from 0 in TrackIds order. For example, "Road Trip" {103, 101}
                ' gives 103 at position 0 and 101 at position 1.
                children.Add(EntryChunk(p.TrackIds(i), i))
            Next
            ' The mhyp header is 108 bytes. Its total length at 8 covers the mhods and every mhip.
            Return Chunk("mhyp", 108, True, children, Sub(h)
                                                          Put32(h, 12, mhods.Count)
                                                          ' The number of mhips, one per entry in TrackIds,
                                                          ' duplicates included.
                                                          Put32(h, 16, p.TrackIds.Count)
                                                          h(20) = CByte(If(p.IsMaster, 1, 0))
                                                          Put64(h, 28, p.Id)
                                                          ' A 16-bit field, set to 1 for a podcast playlist
                                                          ' and 0 otherwise.
                                                          Put16(h, 42, If(p.IsPodcast, 1, 0))
                                                      End Sub)
        End Function

        ''' <summary>An mhip naming a track id, with its position mhod (type 100).</summary>
        Private Shared Function EntryChunk(ByVal trackId As Integer, ByVal position As Integer) As Byte()
            ' A 20-byte body holding the position in its first 4 bytes. The mhod around it is 44
            ' bytes.
            Dim pos(19) As Byte
            Put32(pos, 0, position)
            ' The mhip header is 76 bytes. Offset 12 records its single child mhod, and offset 24
            ' the track id. The whole chunk is 76 + 44 = 120 bytes.
            Return Chunk("mhip", 76, True, {DataObject(100, pos)}, Sub(h)
                                                                       Put32(h, 12, 1)
                                                                       Put32(h, 24, trackId)
                                                                   End Sub)
        End Function

        ''' <summary>A chunk: header (tag, header length, and the total length at 8 when asked) then its children.</summary>
        Private Shared Function Chunk(ByVal tag As String, ByVal headerLength As Integer, ByVal totalAt8 As Boolean, ByVal children As IEnumerable(Of Byte()), ByVal fill As Action(Of Byte())) As Byte()
            ' The header starts as all zeros. Fields no caller sets stay zero.
            Dim header(headerLength - 1) As Byte
            ' Only the first 4 characters of the tag are written. A tag shorter than 4 characters
            ' makes GetBytes throw.
            Encoding.ASCII.GetBytes(tag, 0, 4, header, 0)
            Put32(header, 4, headerLength)
            Using ms As New MemoryStream()
                ' The header goes in first as a placeholder, so the stream's length includes it.
                ms.Write(header, 0, header.Length)
                For Each c In children
                    ms.Write(c, 0, c.Length)
                Next
                ' The total length is known only now that the children are written. That is why
                ' the header is filled after this point and copied back in.
                Dim result As Byte() = ms.ToArray()
                ' For example, an mhod with a 40-byte body gives a result of 64 bytes, so 64 is
                ' stored at offset 8.
                If totalAt8 Then Put32(header, 8, result.Length)
                ' The fill runs last, so it can overwrite anything already in the header.
                ' ListChunk relies on this to put its item count at offset 8.
                fill(header)
                ' Overwrites the placeholder at the front of result with the finished header.
                Array.Copy(header, result, header.Length)
                Return result
            End Using
        End Function

        Private Shared Sub Put16(ByVal b As Byte(), ByVal offset As Integer, ByVal value As Integer)
            ' CUShort throws for values outside 0 to 65535. BitConverter uses the machine's byte
            ' order, which is little-endian on the usual platforms.
            Array.Copy(BitConverter.GetBytes(CUShort(value)), 0, b, offset, 2)
        End Sub

        Private Shared Sub Put32(ByVal b As Byte(), ByVal offset As Integer, ByVal value As Long)
            ' The mask keeps CUInt from throwing on values that do not fit. For example, -1 is
            ' written as FF FF FF FF, and &H100000005 is written as 5. Integer arguments widen to
            ' Long.
            Array.Copy(BitConverter.GetBytes(CUInt(value And &HFFFFFFFFL)), 0, b, offset, 4)
        End Sub

        Private Shared Sub Put64(ByVal b As Byte(), ByVal offset As Integer, ByVal value As ULong)
            ' Writes 8 bytes in the machine's byte order, like Put16 and Put32.
            Array.Copy(BitConverter.GetBytes(value), 0, b, offset, 8)
        End Sub

        ' ---- the sample device (stubs/device) ----

        ''' <summary>
        ''' Adds 2100 tracks "Copy 1000" to "Copy 3099", each on the first track's file, to the playlist.
        ''' </summary>
        Public Sub AddOver2000Tracks(ByVal playlist As DbPlaylist)
            ' Throws if Tracks is empty. The copies take only the template's Location and
            ' FileSize; every other field, DbId included, keeps its default.
            Dim template As DbTrack = Tracks(0)
            ' Makes 2100 ids, which must not clash with existing ones (the sample uses 101 to
            ' 105).
            For id As Integer = 1000 To 3099
                Tracks.Add(New DbTrack With {.Id = id, .Title = "Copy " & id, .Location = template.Location, .FileSize = template.FileSize})
                ' The ids are appended after the playlist's existing entries. For example, "Road
                ' Trip" (2 entries) grows to 2102.
                playlist.TrackIds.Add(id)
            Next
        End Sub

        ''' <summary>
        ''' The name of the sample's master playlist. SearchTests expects the device box to show
        ''' this text.
        ''' </summary>
        Public Const SampleDeviceName As String = "Sample iPod"

        ''' <summary>The sample device's database content (file sizes as in stubs/device).</summary>
        Public Shared Function Sample() As ITunesDbWriter
            ' A new writer is built on every call, so tests can change the result freely without
            ' affecting other tests.
            Dim w As New ITunesDbWriter()
            w.Tracks.Add(New DbTrack With {
                .Id = 101, .DbId = &H1000000000000065UL, .Title = "Morning Tone", .Artist = "The Sine Waves", .Album = "Test Patterns",
                .Genre = "Electronic", .Composer = "Ada Oscillator", .Comment = "Has a front cover", .Year = 2011,
                .TrackNumber = 1, .TrackCount = 3, .DiscNumber = 1, .DiscCount = 2, .Rating = 4, .BitRate = 32,
                .LengthMs = 1000, .FileSize = 5814, .Location = ":iPod_Control:Music:F00:ABCD.mp3", .DateAdded = New DateTime(2013, 5, 1, 9, 30, 0)})
            w.Tracks.Add(New DbTrack With {
                .Id = 102, .DbId = &H1000000000000066UL, .Title = "Evening Tone", .Artist = "The Sine Waves", .Album = "Test Patterns",
                .Genre = "Electronic", .Composer = "Ada Oscillator", .Comment = "Second of the set", .Year = 2011,
                .TrackNumber = 2, .TrackCount = 3, .DiscNumber = 1, .DiscCount = 2, .Rating = 3, .BitRate = 32,
                .LengthMs = 1500, .FileSize = 6574, .Location = ":iPod_Control:Music:F00:EFGH.mp3", .DateAdded = New DateTime(2013, 5, 1, 9, 31, 0)})
            w.Tracks.Add(New DbTrack With {
                .Id = 103, .DbId = &H1000000000000067UL, .Title = "Square Dance", .Artist = "Pulse Width", .Album = "Duty Cycles",
                .Genre = "Folk", .Composer = "Ben Square", .Comment = "From a compilation", .Year = 2009,
                .TrackNumber = 5, .TrackCount = 10, .DiscNumber = 2, .DiscCount = 2, .Rating = 5, .BitRate = 32, .IsCompilation = True,
                .LengthMs = 2000, .FileSize = 8538, .Location = ":iPod_Control:Music:F01:IJKL.mp3", .DateAdded = New DateTime(2013, 6, 2, 18, 0, 0)})
            ' This track has no Artist or Album, so its mhit carries no type 3 or type 4 mhod.
            w.Tracks.Add(New DbTrack With {
                .Id = 104, .DbId = &H1000000000000068UL, .Title = "Untitled Hum", .Genre = "Ambient", .Composer = "Unknown Hummer",
                .Comment = "No artist or album", .Year = 2015, .TrackNumber = 1, .TrackCount = 1, .DiscNumber = 1, .DiscCount = 1,
                .Rating = 1, .BitRate = 32, .LengthMs = 1000, .FileSize = 4446, .Location = ":iPod_Control:Music:F01:MNOP.mp3",
                .DateAdded = New DateTime(2014, 1, 15, 8, 0, 0)})
            ' The only sample track with MediaType 4 and a DescriptionText, so it is the only one
            ' with a type 14 mhod.
            w.Tracks.Add(New DbTrack With {
                .Id = 105, .DbId = &H1000000000000069UL, .Title = "Weekly Beeps Episode 1", .Artist = "Beep Radio", .Album = "Weekly Beeps",
                .Genre = "Podcast", .Composer = "Carla Host", .Comment = "Podcast episode", .DescriptionText = "The first episode of the weekly beeps.",
                .Year = 2013, .TrackNumber = 1, .TrackCount = 52, .DiscNumber = 1, .DiscCount = 1, .BitRate = 32, .MediaType = 4,
                .LengthMs = 2500, .FileSize = 10503, .Location = ":iPod_Control:Music:F02:QRST.mp3", .DateAdded = New DateTime(2013, 7, 7, 7, 0, 0)})
            ' The master playlist comes first and lists all five tracks in the order of Tracks.
            w.Playlists.Add(New DbPlaylist With {.Name = SampleDeviceName, .Id = &H2000000000000001UL, .IsMaster = True, .TrackIds = New List(Of Integer) From {101, 102, 103, 104, 105}})
            w.Playlists.Add(New DbPlaylist With {.Name = "Road Trip", .Id = &H2000000000000002UL, .TrackIds = New List(Of Integer) From {103, 101}})
            ' A smart playlist's track ids are still written as ordinary mhips, after the type 50
            ' and 51 mhods.
            w.Playlists.Add(New DbPlaylist With {.Name = "Top Rated", .Id = &H2000000000000003UL, .IsSmart = True, .TrackIds = New List(Of Integer) From {103, 101}})
            w.Playlists.Add(New DbPlaylist With {.Name = "Podcasts", .Id = &H2000000000000004UL, .IsPodcast = True, .TrackIds = New List(Of Integer) From {105}})
            Return w
        End Function

        ''' <summary>
        ''' Writes the sample device's database to root/iPod_Control/iTunes/iTunesDB. Each track's
        ''' FileSize is taken from its audio file under root when that file exists.
        ''' </summary>
        Public Shared Function WriteSampleDevice(ByVal root As String) As ITunesDbWriter
            ' The file sizes in Sample are used as they stand for any track whose file is absent
            ' under root.
            Dim w As ITunesDbWriter = Sample()
            For Each t In w.Tracks
                Dim f As String = t.PathUnder(root)
                ' The size on disk replaces the sample value, so the database matches the files
                ' that are actually there.
                If File.Exists(f) Then t.FileSize = New FileInfo(f).Length
            Next
            w.WriteToDevice(root)
            ' The writer is returned so callers can read the tracks and sizes that were written.
            Return w
        End Function

    End Class

End Namespace
