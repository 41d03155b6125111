' A replacement for the iPod library's iTunesDB Playlist and playlist list: the mhyp chunks of a device
' folder's database, in file order.
Option Strict On

Imports System.Collections.Generic
Imports System.ComponentModel

Namespace PodLib.Parsers.iTunesDB

    Public Class Playlist

        Private ReadOnly trackList As New List(Of Track)
        Private bindingList As BindingList(Of Track)

        Friend Sub New(ByVal name As String, ByVal isMaster As Boolean, ByVal isPodcast As Boolean, ByVal isSmart As Boolean, ByVal tracks As IEnumerable(Of Track))
            Me.Name = name
            Me.IsMaster = isMaster
            IsPodcastPlaylist = isPodcast
            IsSmartPlaylist = isSmart
            trackList.AddRange(tracks)
        End Sub

        ''' <summary>The playlist's name; the master playlist's name is the device's name.</summary>
        Public ReadOnly Property Name As String

        Public ReadOnly Property IsMaster As Boolean
        Public ReadOnly Property IsPodcastPlaylist As Boolean
        Public ReadOnly Property IsSmartPlaylist As Boolean

        ''' <summary>The tracks in playlist order.</summary>
        Public ReadOnly Property Tracks As List(Of Track)
            Get
                Return trackList
            End Get
        End Property

        Public ReadOnly Property TrackCount As Integer
            Get
                Return trackList.Count
            End Get
        End Property

        ''' <summary>The tracks in playlist order, as a list a grid can bind to.</summary>
        Public ReadOnly Property BindingTrackList As BindingList(Of Track)
            Get
                If bindingList Is Nothing Then bindingList = New BindingList(Of Track)(New List(Of Track)(trackList))
                Return bindingList
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

    ''' <summary>The device's playlists in file order; item 0 is normally the master playlist.</summary>
    Public Class PlaylistCollection
        Inherits List(Of Playlist)

        ''' <summary>The first playlist with exactly this name, or Nothing.</summary>
        Public Function GetPlaylistByName(ByVal name As String) As Playlist
            Return Find(Function(p) String.Equals(p.Name, name, StringComparison.Ordinal))
        End Function

    End Class

End Namespace
