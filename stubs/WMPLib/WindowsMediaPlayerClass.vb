' Stand-in for Windows Media Player's WMPLib, which only Windows has: it holds only what mp32 calls.
' It plays no sound; it keeps what a player keeps: the file loaded, the playlist, the play state
' and a position in seconds that runs on the clock while playing.

Public Enum WMPPlayState
    wmppsStopped
    wmppsPaused
    wmppsPlaying
End Enum

Public Class Media
    Public ReadOnly name As String

    Friend Sub New(ByVal url As String)
        name = System.IO.Path.GetFileNameWithoutExtension(url)
    End Sub
End Class

Public Class Playlist
    Friend ReadOnly items As New System.Collections.Generic.List(Of Media)

    Public Sub appendItem(ByVal item As Media)
        items.Add(item)
    End Sub

    Public ReadOnly Property count() As Integer
        Get
            Return items.Count
        End Get
    End Property
End Class

Public Class WindowsMediaPlayerClass
    Private media As Media
    Private state As WMPPlayState = WMPPlayState.wmppsStopped
    Private position As Double
    Private ReadOnly clock As New System.Diagnostics.Stopwatch
    Public ReadOnly currentPlaylist As New Playlist

    ' Setting URL loads that file and starts playing it; Nothing or "" loads nothing.
    Public WriteOnly Property URL() As String
        Set(ByVal value As String)
            close()
            If value = "" Then Return
            media = newMedia(value)
            currentPlaylist.appendItem(media)
            play()
        End Set
    End Property

    Public ReadOnly Property currentMedia() As Media
        Get
            Return media
        End Get
    End Property

    Public Function newMedia(ByVal url As String) As Media
        Return New Media(url)
    End Function

    Public Property currentPosition() As Double
        Get
            If state = WMPPlayState.wmppsPlaying Then Return position + clock.Elapsed.TotalSeconds
            Return position
        End Get
        Set(ByVal value As Double)
            If media Is Nothing Then Return
            position = Math.Max(0, value)
            clock.Restart()
        End Set
    End Property

    Public Sub play()
        If media Is Nothing OrElse state = WMPPlayState.wmppsPlaying Then Return
        state = WMPPlayState.wmppsPlaying
        clock.Restart()
    End Sub

    Public Sub pause()
        If state <> WMPPlayState.wmppsPlaying Then Return
        position = currentPosition
        state = WMPPlayState.wmppsPaused
    End Sub

    Public Sub close()
        media = Nothing
        currentPlaylist.items.Clear()
        state = WMPPlayState.wmppsStopped
        position = 0
    End Sub
End Class
