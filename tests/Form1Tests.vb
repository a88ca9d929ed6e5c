' Drives Form1 as a user would: clicks its buttons and reads its labels. Modal windows are
' answered from a WinForms timer started before the click.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New mp32.Form1
    ''' <summary>
    ''' Shared, so every test writes its songs into one temp folder. CreateDirectory also returns a
    ''' folder that already exists, and FullName gives its full path.
    ''' </summary>
    Private Shared ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mp32 tests")).FullName
    Private message As String

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test gets a fresh, shown form, and
        ' Dispose closes it afterwards.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Makes an .mp3 file named name for the dialogs to choose.
    Private Function Song(ByVal name As String) As String
        Dim mp3 As String = Path.Combine(folder, name & ".mp3")
        ' New Byte(99) holds 100 zero bytes, so the file exists and has content. A file of the
        ' same name from an earlier test is overwritten.
        File.WriteAllBytes(mp3, New Byte(99) {})
        Return mp3
    End Function

    ' Once a modal window opens: types file into a file dialog's name box, notes a message box's
    ' text, then presses its button labelled button.
    Private Sub Answer(ByVal button As String, Optional ByVal file As String = "")
        ' PerformClick blocks inside the modal window's message loop, so the answer must come from
        ' a UI timer that ticks within that loop.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' The last visible modal form counts as the window that just opened. While none is
                ' open, the tick returns and polling goes on.
                Dim dialog As Form = Application.OpenForms.OfType(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                ' Stopping before the click means each Answer call handles exactly one window.
                timer.Stop()
                Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ' If the window type has no such private field, message keeps its earlier value.
                If text IsNot Nothing Then message = text.GetValue(dialog)
                For Each control As Control In dialog.Controls
                    ' Only an editable combo box takes file, so the default "" leaves a name box
                    ' empty.
                    If TypeOf control Is ComboBox AndAlso CType(control, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then control.Text = file
                Next
                ' First throws if no button carries exactly that text.
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
            End Sub
        timer.Start()
    End Sub

    Private Sub Play(ByVal file As String)
        ' Answer must start before the click, because the click does not return until the dialog
        ' closes.
        Answer("Open", file)
        form.Button1.PerformClick()
        form.Button2.PerformClick()
    End Sub

    Private Sub Wait(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        ' DoEvents lets Form1's timer tick and update its labels while the test waits.
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Label1 once Timer1 has ticked.
    Private Function Position() As Double
        Wait(300)
        Return CDbl(form.Label1.Text)
    End Function

    <Fact()> Public Sub OpenThenPlayShowsTheChosenTrack()
        ' This file sits in the folder but is not chosen, so the label must show only the typed
        ' file.
        Song("First Song")
        Play(Song("Second Song"))
        Assert.Equal("Second Song", form.Label2.Text)
    End Sub

    <Fact()> Public Sub PlayWithNoFileShowsTheMessageAndGoesOn()
        Answer("OK")
        form.Button2.PerformClick()
        Assert.Equal("WRONG BUTTON PRESSED", message)
        Assert.Equal("Label2", form.Label2.Text)
        Play(Song("First Song"))
        Assert.Equal("First Song", form.Label2.Text)
    End Sub

    <Fact()> Public Sub PauseHoldsThePositionAndSecondPressLetsItRun()
        Play(Song("First Song"))
        form.Button4.PerformClick()
        Dim held As Double = Position()
        ' Two equal readings 300 ms apart show that the position stands still while paused.
        Assert.Equal(held, Position())
        form.Button4.PerformClick()
        Assert.True(Position() > held)
        ' Paused, then PLAY or STOP, then PLAY: the next press pauses again.
        For Each other As Button In {form.Button2, form.Button3}
            form.Button4.PerformClick()
            other.PerformClick()
            form.Button2.PerformClick()
            form.Button4.PerformClick()
            held = Position()
            Assert.Equal(held, Position())
        Next
    End Sub

    <Fact()> Public Sub StopPutsThePositionBackTo0()
        Play(Song("First Song"))
        Wait(500)
        form.Button3.PerformClick()
        Assert.Equal(0, Position())
    End Sub

    <Fact()> Public Sub RewindGoes3SecondsBackNeverBelow0AndFastForwardGoes6On()
        Play(Song("First Song"))
        form.Button4.PerformClick()
        Dim start As Double = Position()
        form.Button6.PerformClick()
        Assert.Equal(start + 6, Position(), 3)
        form.Button5.PerformClick()
        Assert.Equal(start + 3, Position(), 3)
        form.Button5.PerformClick()
        form.Button5.PerformClick()
        ' With start near 0, the steps go 6.05, then 3.05, then 0.05, then -2.95, which is held at
        ' 0.
        Assert.Equal(0, Position())
    End Sub

    <Fact()> Public Sub TimerShowsSecondsAndTheScrollBarFollowsUpTo1000()
        Play(Song("First Song"))
        Wait(1200)
        form.Button4.PerformClick()
        Dim seconds As Double = Position()
        Assert.InRange(seconds, 1.0, 3.0)
        ' CInt rounds to the nearest whole second, so 1.6 s gives 2.
        Assert.Equal(CInt(seconds), form.HSB.Value)
        For press As Integer = 1 To 200
            form.Button6.PerformClick()
        Next
        ' 200 presses of 6 s each add 1200 s, so the label passes 1000 while the scroll bar stops
        ' there.
        Assert.Equal(seconds + 1200, Position(), 3)
        Assert.Equal(1000, form.HSB.Value)
    End Sub

    <Fact()> Public Sub ApendQueuesTheChosenFileAndCancelAddsNothing()
        Play(Song("First Song"))
        For Each name As String In {"Second Song", "Third Song"}
            Answer("Open", Song(name))
            form.Button7.PerformClick()
        Next
        Answer("Cancel")
        form.Button7.PerformClick()
        ' The private field is read by reflection. Typed as Object, currentPlaylist is then
        ' resolved late, at run time.
        Dim media As Object = GetType(mp32.Form1).GetField("media", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        Assert.Equal(3, media.currentPlaylist.count)
    End Sub
End Class
