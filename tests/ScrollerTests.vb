Imports LyricsTextScroller

' The LyricsTextScroller's start and its Scroller jobs through the default form instances as
' My.MyApplication and the Browser use them. The command line is read by the start itself, so each
' form of it runs apart from the programs' folder (RunScenario).
Public Class ScrollerTests

    <Fact>
    Public Sub EachCommandLineFormStarts()
        NewDataFolder()
        Dim song = WriteLyric("Song.lyr")
        For Each args In {"/FromEditor" & song, "/BrowsFromEditor" & song, song, "/S"}
            RunScenario(ProgramsFolder(), GetType(ScrollerTests).GetMethod(NameOf(StartFromCommandLine)), args)
        Next
    End Sub

    Public Shared Sub StartFromCommandLine()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Answer("OK")
        Dim started = StartLyricsTextScroller()
        Dim scroller = Global.LyricsTextScroller.My.MyProject.Forms.Scroller
        Dim browser = Global.LyricsTextScroller.My.MyProject.Forms.Browser
        If Command().StartsWith("/BrowsFromEditor") Then
            Assert.Same(browser, started)
            Assert.Equal(ChrW(160) & "Song", browser.ListBox1.SelectedItem)
            Return
        End If
        Assert.Same(scroller, started)
        If Command() = "/S" Then
            Assert.Equal({vbCrLf & scroller.Mnu(43)}, Seen)
            Assert.Equal("", scroller.RichTextBox1.Text)
            Return
        End If
        Assert.Contains("Here comes line 1 of the song", scroller.RichTextBox1.Text)
        scroller.Close()
        ' From the editor the Browser takes over on the lyric's folder; a lyric path ends the program.
        If Command().StartsWith("/FromEditor") Then
            Assert.True(browser.Visible)
            Assert.Equal(ChrW(160) & "Song", browser.ListBox1.SelectedItem)
        Else
            Assert.True(browser.IsDisposed)
        End If
    End Sub

    <Fact>
    Public Sub LyricCountsDownAndScrollsAlsoAtThePedal()
        NewDataFolder()
        Dim scroller = OpenInScroller(WriteLyric("Song.lyr"))
        Assert.Contains("Here comes line 1 of the song", scroller.RichTextBox1.Text)
        Dim countdown = CInt(scroller.TimerToolStripMenuItem1.Text)
        Assert.True(countdown > 1)
        WaitFor(Function() CInt(scroller.TimerToolStripMenuItem1.Text) < countdown)
        Assert.Equal(countdown - 1, CInt(scroller.TimerToolStripMenuItem1.Text))
        Dim top = scroller.RichTextBox1.Top
        scroller.ControleKey()
        WaitFor(Function() scroller.RichTextBox1.Top < top - 10)
        Assert.True(scroller.RichTextBox1.Top < top - 10)
        CloseScroller(scroller)
    End Sub

    <Fact>
    Public Sub TwoChordLinesInARowReachErrorMessage()
        NewDataFolder()
        Dim bad = WriteLyric("Bad.lyr", "Title", "", "Am     F", "C     G", "la la la")
        Answer("OK")
        Dim scroller = OpenInScroller(bad)
        Assert.Equal({bad & vbNewLine & scroller.Mnu(35)}, Seen)
        Assert.Equal("", scroller.RichTextBox1.Text)
        CloseScroller(scroller)
    End Sub

    <Fact>
    Public Sub LinkingAudioOrADrumLoopWritesTheAudioFilesPair()
        NewDataFolder()
        Dim song = WriteLyric("Song.lyr")
        Dim audio = Path.Combine(Path.GetDirectoryName(song), "song.mp3")
        Dim loop_ = Path.Combine(Path.GetDirectoryName(song), "beat.wav")
        File.WriteAllText(audio, "")
        File.WriteAllText(loop_, "")
        Dim scroller = OpenInScroller(song)
        Answer("Open|" & audio)
        scroller.Drum_beat_Click()
        Assert.Equal(audio, scroller.Mp3File)
        scroller.IsDrumBeat = True
        Answer("Open|" & loop_)
        scroller.Drum_beat_Click()
        Assert.Equal(loop_, scroller.WavFile)
        Assert.Equal({song, audio, song, "<DrumBeatFile>" & loop_}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
        Dim ini = File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"))
        Assert.Equal(Path.GetDirectoryName(song), ini(Array.IndexOf(ini, "<LastMp3Folder>") + 1))
        Assert.Equal(Path.GetDirectoryName(song), ini(Array.IndexOf(ini, "<BeatFolder>") + 1))
        CloseScroller(scroller)
    End Sub
End Class
