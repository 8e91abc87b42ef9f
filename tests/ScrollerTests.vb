Imports System.Reflection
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

    ' Lyric lines wider than the screen (NumberOfChars) are split into display lines at spaces
    ' free in both the lyric and its chord line; the next lyric line follows the last piece.
    <Fact>
    Public Sub LongLinesSplitIntoDisplayLinesUnderTheirChords()
        NewDataFolder()
        Dim scroller = OpenInScroller(WriteLyric("Song.lyr"))
        Dim width = CInt(GetType(Scroller).GetField("NumberOfChars", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(scroller))
        ' Four pieces with a colour marker: each piece is coloured, the marker shows nowhere.
        Dim lines = Reopen(scroller, "Am     F", Sung(width * 7 \ 2) & "*2", "C     G", "la la")
        Assert.Equal({"C     G", "la la"}, lines.Skip(10).Take(2))
        Assert.DoesNotContain("*", Join(lines))
        ' Four indented pieces, whose third piece with its indent reaches the width.
        lines = Reopen(scroller, "Am     F", "    " & Sung(width * 7 \ 2 - 4), "C     G", "la la")
        Assert.Equal({"C     G", "la la"}, lines.Skip(10).Take(2))
        ' Three pieces without a space to split at: the pieces before the whole line stay empty.
        Dim nana = "Na" & String.Concat(Enumerable.Repeat("-na", width \ 3 + 1)) & " " & Sung(width * 3 \ 2)
        Answer("OK")
        lines = Reopen(scroller, "Am     F", nana, "C     G", "la la")
        Assert.Equal({"", "", ""}, lines.Skip(2).Take(3))
        Assert.Equal({nana, "C     G", "la la"}, lines.Skip(6).Take(3))
        CloseScroller(scroller)
    End Sub

    ' A colour marker at a line's end ("*", "*2" ...) colours it and is not shown: also after a
    ' lyric of one letter, and after a comment line indented more than the end message is long
    ' (its ChrW(160), as a save writes it, keeps the spaces from making it a chord line; coloured,
    ' it gets an empty chord line above it), and after a comment line of a marker alone.
    <Fact>
    Public Sub ColourMarkersOfShortAndIndentedLinesAreNotShown()
        NewDataFolder()
        Dim indented = New String(" "c, 16) & "Chorus"
        Dim scroller = OpenInScroller(WriteLyric("Song.lyr", "Song", "", "G     D", "O*", indented & "*2" & ChrW(160), "C     G", "la la", "", "*3", "", "*2"))
        Assert.Equal({"G     D", "O", "", indented, "C     G", "la la", "", "", "", ""}, scroller.RichTextBox1.Lines.Skip(2).Take(10))
        CloseScroller(scroller)
    End Sub

    ' Writes a lyric of lines after a title and opens it in the Scroller; its display lines.
    Private Shared Function Reopen(scroller As Scroller, ParamArray lines() As String) As String()
        scroller.FileToOpen = WriteLyric("Long.lyr", {"Long", ""}.Concat(lines).ToArray())
        scroller.OpenLyr()
        Return scroller.RichTextBox1.Lines
    End Function

    ' A lyric of "la" words, length characters long.
    Private Shared Function Sung(length As Integer) As String
        Return String.Concat(Enumerable.Repeat("la ", length \ 3 + 1)).Substring(0, length).TrimEnd()
    End Function
End Class
