' Plays MP3 files through one shared Windows Media Player object. Button1 saves a chosen path in
' n, Button2 loads that path and shows the track name, and Timer1 copies the playback position
' into Label1 and HSB. The other buttons pause or resume, seek, close the player or queue files
' onto its playlist. ct holds the pause state between presses.
Imports WMPLib.WMPPlayState

''' <summary>
''' Summary description for Form1.
''' </summary>
Public Class Form1
    Private n As String
    Dim media As New WMPLib.WindowsMediaPlayerClass
    Dim ct As Int16 = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OD.Filter = "MP3 Files (*.mp3) | *.mp3"
        n = OD.Filter
        OD.ShowDialog()
        ' n keeps whatever FileName holds once the dialog closes, and Button2 reads it later.
        n = OD.FileName
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Loading a new file resets the toggle, so the next Button4 press pauses.
        media.URL = n
        ct = 0
        Try
            ' If reading the name throws, the message box appears instead of the error ending the
            ' program.
            Label2.Text = media.currentMedia.name
        Catch ex As Exception
            MsgBox("WRONG BUTTON PRESSED")

        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        media.close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label1.Text = CStr(media.currentPosition)
        ' CInt rounds the seconds and Math.Min caps them at Maximum, so 125.7 s with Maximum 100
        ' sets 100.
        HSB.Value = Math.Min(CInt(media.currentPosition), HSB.Maximum)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' ct toggles between 0 and 1: 0 means the next press pauses, 1 means it resumes. PLAY sets
        ' it back to 0.
        If ct = 0 Then
            media.pause()
            ct = ct + 1
        Else
            ct = 0
            media.play()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Position is in seconds, so this jumps back 3 s.
        media.currentPosition = media.currentPosition - 3
    End Sub

    Private Sub HSB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        media.currentPosition = media.currentPosition + 6
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        OD1.Filter = "MP3 Files (*.mp3) | *.mp3"
        If OD1.ShowDialog() = DialogResult.OK Then
            ' The file is added after the current item, and what is playing does not change.
            media.currentPlaylist.appendItem(media.newMedia(OD1.FileName))
        End If
    End Sub
End Class
