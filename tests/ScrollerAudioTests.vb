Imports System.Reflection
Imports LyricsTextScroller

' The Scroller's audio and metronome jobs through its default instance (as the Browser opens a
' lyric in it), its menu items and the WMPLib stand-in player.
Public Class ScrollerAudioTests
    Implements IDisposable
    ''' <summary>
    ''' Set by each test that opens a lyric; it stays Nothing otherwise, and Dispose then skips
    ''' closing it.
    ''' </summary>
    Private Scroller As Scroller

    ''' <summary>Each test ends with the Scroller closed as the user does, which closes its player,
    ''' and the default instances gone, so the next one starts afresh.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance of this class for every test and calls Dispose after each
        ' one.
        If Scroller IsNot Nothing Then CloseScroller(Scroller)
        ' Once disposed, the My.Forms default instance is replaced on its next access, so the next
        ' test gets a new Browser.
        Global.LyricsTextScroller.My.MyProject.Forms.Browser.Dispose()
    End Sub

    ''' <summary>Opens a new lyric in the Scroller and links a silent WAV of 30 s to it through the
    ''' Play menu's Audio item; returns the lyric.</summary>
    Private Function OpenWithAudio() As String
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Scroller = OpenInScroller(lyric)
        ' The answer is queued before the menu click, because the click opens the dialog and waits
        ' on it. The WAV sits beside the lyric with the same name and the .wav extension.
        Answer("Open|" & LyricsEditorTests.Wav(Path.ChangeExtension(lyric, ".wav"), 30))
        Scroller.AudioToolStripMenuItem.PerformClick()
        Return lyric
    End Function

    <Fact>
    Public Sub LinkedAudioPlaysPausesAndStops()
        Dim lyric = OpenWithAudio()
        Dim audio = Path.ChangeExtension(lyric, ".wav")
        ' AudioFiles.dat holds pairs of lines: the lyric's path, then its audio's path.
        Assert.Equal({lyric, audio}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
        Assert.Equal(audio, Scroller.Player.URL)
        Scroller.PlayToolStripMenuItem.PerformClick()
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Scroller.Player.playState)
        ' The Pauze item toggles: its first click pauses and its second resumes.
        Scroller.PauzeToolStripMenuItem.PerformClick()
        Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, Scroller.Player.playState)
        Scroller.PauzeToolStripMenuItem.PerformClick()
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Scroller.Player.playState)
        Scroller.StopToolStripMenuItem.PerformClick()
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Scroller.Player.playState)
    End Sub

    <Fact>
    Public Sub DrumBeatLoopLinksAndPlays()
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Dim loop1 = LyricsEditorTests.Wav(Path.Combine(Path.GetDirectoryName(lyric), "beat.wav"), 2)
        Scroller = OpenInScroller(lyric)
        Answer("Open|" & loop1)
        Scroller.DrumBeatToolStripMenuItem.PerformClick()
        ' A drum loop is stored like audio, but its path line carries the <DrumBeatFile> prefix.
        Assert.Equal({lyric, "<DrumBeatFile>" & loop1}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
        Scroller.PlayToolStripMenuItem.PerformClick()
        ' Playing a drum loop leaves the player's URL empty, yet the Stop item is shown.
        Assert.Equal("", Scroller.Player.URL)
        Assert.True(Scroller.StopToolStripMenuItem.Visible)
    End Sub

    <Fact>
    Public Sub EachLyricOpensItsOwnAudioAfterADrumLoop()
        NewDataFolder()
        Dim drum = WriteLyric("drum.lyr")
        Dim song = WriteLyric("song.lyr")
        Dim beat = LyricsEditorTests.Wav(Path.ChangeExtension(drum, ".wav"), 2)
        Dim audio = LyricsEditorTests.Wav(Path.ChangeExtension(song, ".wav"), 30)
        Directory.CreateDirectory(UserMap())
        Dim drum2 = WriteLyric("drum2.lyr")
        Dim beat2 = LyricsEditorTests.Wav(Path.ChangeExtension(drum2, ".wav"), 2)
        ' Three pairs of different kinds alternate: drum and beat, song and audio, drum2 and
        ' beat2. Each OpenLyr must pick its own lyric's entry: drum gives WavFile beat, song gives
        ' Player.URL audio, and drum2 gives WavFile beat2.
        File.WriteAllLines(Path.Combine(UserMap(), "AudioFiles.dat"), {drum, "<DrumBeatFile>" & beat, song, audio, drum2, "<DrumBeatFile>" & beat2})
        Scroller = OpenInScroller(drum)
        Assert.Equal(beat, Scroller.WavFile)
        Scroller.FileToOpen = song
        Scroller.OpenLyr()
        Assert.Equal(audio, Scroller.Player.URL)
        Scroller.FileToOpen = drum2
        Scroller.OpenLyr()
        Assert.Equal(beat2, Scroller.WavFile)
    End Sub

    ''' <summary>Another lyric's audio without a rate plays at 1; reopened, the lyric plays at its own.</summary>
    <Fact>
    Public Sub AudioSpeedSetsTheRateAndWritesItIntoTheLyricForTheReopening()
        Dim lyric = OpenWithAudio()
        ' The answer 80 becomes a rate of 0.8, written as the lyric's second line, "Rate»:0.8".
        Answer("OK|80")
        Scroller.AfspeelsnelheidToolStripMenuItem.PerformClick()
        Assert.Equal(0.8, Scroller.Player.settings.rate, 3)
        Assert.Equal({"My song", "Rate»:0.8", "Tempo:120"}, File.ReadAllLines(lyric).Take(3))
        Dim other = WriteLyric("other.lyr")
        File.AppendAllLines(Path.Combine(UserMap(), "AudioFiles.dat"), {other, LyricsEditorTests.Wav(Path.ChangeExtension(other, ".wav"), 30)})
        ' The other lyric, with no Rate line, plays at 1.0 after this one was set to 0.8.
        ' Reopening this lyric brings back 0.8.
        For Each opened In {(other, 1.0), (lyric, 0.8)}
            Scroller.FileToOpen = opened.Item1
            Scroller.OpenLyr()
            Scroller.PlayToolStripMenuItem.PerformClick()
            Assert.Equal(opened.Item2, Scroller.Player.settings.rate, 3)
        Next
    End Sub

    <Fact>
    Public Sub DisconnectingAudioDropsTheLinkAndPutsNoRateIntoTheLyric()
        Dim lyric = OpenWithAudio()
        ' "Yes" confirms the question asked by the disconnect item.
        Answer("Yes")
        Scroller.Mp3bestandOntkoppelen.PerformClick()
        Assert.Empty(File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
        Assert.DoesNotContain(File.ReadAllLines(lyric), Function(line) line.StartsWith("Rate"))
    End Sub

    <Fact>
    Public Sub RepeatJumpsBackFromTheEndPointToTheBeginPoint()
        OpenWithAudio()
        Scroller.PlayToolStripMenuItem.PerformClick()
        ' The positions set below play the part of playback reaching those points.
        Dim controls = Scroller.Player.controls
        Scroller.ScrollAudioAndSelectToolStripMenuItem.PerformClick()
        ' With scroll-audio-and-select on, the clicks at positions 3 and 8 mark the begin and end
        ' points of the repeat.
        controls.currentPosition = 3
        ClickOn(Scroller.RichTextBox1)
        controls.currentPosition = 8
        ClickOn(Scroller.RichTextBox1)
        Assert.InRange(controls.currentPosition, 3, 3.5)
        ' 8.5 lies past the end point of 8. The repeat timer acts on its own tick, so the test
        ' waits until the player is paused and then expects the position back at 3.
        controls.currentPosition = 8.5
        WaitFor(Function() Scroller.Player.playState = WMPLib.WMPPlayState.wmppsPaused)
        Assert.Equal(3, controls.currentPosition, 3)
        Scroller.StopRepeatingToolStripMenuItem.PerformClick()
        Assert.False(Scroller.AudioRepeat.Enabled)
        ' Stopping the repeat disables its timer and leaves the audio playing.
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Scroller.Player.playState)
    End Sub

    <Fact>
    Public Sub FadeOutAtTheEndOfTheLyricLowersTheVolumeAndStops()
        OpenWithAudio()
        Answer("OK|30")
        Scroller.FadeOutSpeedToolStripMenuItem.PerformClick()
        ' Removing the CRs lets the check pass with either line ending in the ini.
        Assert.Contains("<FadeOutSpeed>" & vbLf & "30" & vbLf, File.ReadAllText(Path.Combine(UserMap(), "LyricsTextScroller.ini")).Replace(vbCr, ""))
        Scroller.PlayToolStripMenuItem.PerformClick()
        ' The starting volume is kept so the checks below can see it lowered during the fade and
        ' restored once playback stops.
        Dim volume = Scroller.Player.settings.volume
        ' The scroll thread's steps, until the end of the lyric comes into view.
        Do Until Scroller.FadeDrumOut.Enabled OrElse Scroller.RichTextBox1.Top < -5000
            Scroller.UpdateScreen()
        Loop
        WaitFor(Function() Scroller.Player.settings.volume < volume)
        ' A volume between 1 and one below the start shows the fade is under way but the sound is
        ' not yet silent.
        Assert.InRange(Scroller.Player.settings.volume, 1, volume - 1)
        WaitFor(Function() Scroller.Player.playState = WMPLib.WMPPlayState.wmppsStopped)
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Scroller.Player.playState)
        Assert.Equal(volume, Scroller.Player.settings.volume)
    End Sub

    <Fact>
    Public Sub MetronomeSettingsComeBackWithTheLyricAndOnOffStartsAndStopsIt()
        NewDataFolder()
        Dim first = WriteLyric("first.lyr")
        Dim second = WriteLyric("second.lyr")
        Scroller = OpenInScroller(first)
        SetMetronome({3, 2, 2, 2, 0, 0, 0, 0, 0}, 120)
        Scroller.FileToOpen = second
        Scroller.OpenLyr()
        SetMetronome({3, 2, 2, 0, 0, 0, 0, 0, 0}, 90)
        ' Metronoom.dat pairs a lyric line with tempo, a space, then the nine pattern digits;
        ' {3,2,2,2,0,0,0,0,0} at 120 gives "120 322200000".
        Assert.Equal({first, "120 322200000", second, "90 322000000"}, File.ReadAllLines(Path.Combine(UserMap(), "Metronoom.dat")))
        Scroller.FileToOpen = first
        Scroller.OpenLyr()
        Scroller.AanToolStripMenuItem7.PerformClick()
        Assert.True(Scroller.MetronoomBeats.Enabled)
        ' 500 ms matches 60000 / 120, one beat at the first lyric's tempo; the second lyric's 90
        ' would give about 667.
        Assert.Equal(500, Scroller.MetronoomBeats.Interval)
        Assert.Equal(New Byte() {3, 2, 2, 2, 0, 0, 0, 0, 0}, Scroller.Tellen)
        Scroller.UitToolStripMenuItem7.PerformClick()
        Assert.False(Scroller.MetronoomBeats.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheLyricsMetronomeEntry()
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Dim data = Path.Combine(UserMap(), "Metronoom.dat")
        Directory.CreateDirectory(UserMap())
        File.WriteAllLines(data, {"other.lyr", "90 322000000", lyric, "120 322200000"})
        Scroller = OpenInScroller(lyric)
        ' "No" leaves all four lines; "Yes" then removes only this lyric's two-line entry.
        Answer("No")
        Scroller.VerwijderMetronoomdataVanDitBestandToolStripMenuItem.PerformClick()
        Assert.Equal(4, File.ReadAllLines(data).Length)
        Answer("Yes")
        Scroller.VerwijderMetronoomdataVanDitBestandToolStripMenuItem.PerformClick()
        Assert.Equal({"other.lyr", "90 322000000"}, File.ReadAllLines(data))
    End Sub

    ''' <summary>Opens the metronome settings (Dialog2), which show the pattern and tempo set here, and
    ''' answers OK.</summary>
    Private Sub SetMetronome(pattern As Byte(), bpm As Byte)
        ' The fields are set before the dialog opens, because the dialog shows them; the OK answer
        ' is queued before the click.
        Scroller.Tellen = pattern
        Scroller.MetronoomBeatsWaarde = bpm
        Answer("OK")
        Scroller.AndereToolStripMenuItem.PerformClick()
    End Sub

    Private Shared Sub ClickOn(control As Control)
        ' OnMouseDown is invoked at (5, 5) inside the control, so its MouseDown handlers run as
        ' for a real left click.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub
End Class
