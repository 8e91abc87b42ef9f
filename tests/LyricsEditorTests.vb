Imports System.Reflection
Imports LyricsEditor

' The LyricsEditor's jobs through its real Form1, its menu items and the WMPLib stand-in; its
' dialogs are answered by Answer. Under the test host Command() and Application.StartupPath belong
' to the host, so the command line and the hand-off to the scroller run apart (RunApart).
Public Class LyricsEditorTests
    ''' <summary>
    ''' Yellow is the colour the error check gives a line, which ColourOf reads from the line's
    ''' first character.
    ''' </summary>
    Private Shared ReadOnly Yellow As Color = Color.FromArgb(255, 255, 0)

    <Fact>
    Public Sub StartReadsIniAndLanguageFileAndCloseWritesIni()
        Dim data = NewDataFolder()
        Dim lang = Path.Combine(data, "lang.txt")
        ' The scroller section holds one line. The editor section holds T0 to T58, and its first
        ' and last entries land on the two items checked below.
        File.WriteAllLines(lang, {"<SCROLLER>", "x", "<LYRICSEDITOR>"}.Concat(Enumerable.Range(0, 59).Select(Function(i) "T" & i)))
        Dim ini = Path.Combine(UserMap(), "LyricsTextScroller.ini")
        Directory.CreateDirectory(UserMap())
        ' The ini sets volume 7, the language file, and font size 20 bold, each tag followed by
        ' its value lines.
        File.WriteAllLines(ini, {"<EditorVolume>", "7", "<Language>", lang, "<Editor>", "20", "Bold"})
        Dim form = Editor()
        Assert.Equal(7, form.TrackBar3.Value)
        Assert.Equal(20.0F, form.RichTextBox1.Font.Size)
        Assert.True(form.RichTextBox1.Font.Bold)
        Assert.Equal("T0", form.BestandToolStripMenuItem.Text)
        Assert.Equal("T58", form.AkkoordenTussenHaakjesConverterenToolStripMenuItem.Text)
        ' The volume changed before exit must show up as 3 in the rewritten ini, which also gains
        ' the full-screen setting.
        form.TrackBar3.Value = 3
        form.AfsluitenToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.Equal({"<EditorVolume>", "3", "<Language>", lang, "<Editor>", "20", "Bold", "<EditorFullScreen>", "Off"}, File.ReadAllLines(ini))
    End Sub

    <Fact>
    Public Sub CommandLineWithCheckMarksChordLineAfterChordLineAndTextCheck()
        Dim data = NewDataFolder()
        Dim song = Path.Combine(data, "check.lyr")
        File.WriteAllLines(song, {"Title", "C     G", "Hello world", "Am     F", "D     E", "Second line"})
        ' Each run is its own process, with the song and a switch as its command line: /C for the
        ' chord line check and /T for the text check.
        RunApart(NameOf(CheckFromCommandLine), song, "/C")
        File.WriteAllLines(song, {"Title", "C     G", "Hello world", "Am     F"})
        RunApart(NameOf(CheckFromCommandLine), song, "/T")
        ' seen.txt gets one line per run: the /C run saw no message, and the /T run saw the one
        ' message shown.
        Assert.Equal({"", "No text lines found"}, File.ReadAllLines(Path.Combine(data, "seen.txt")))
    End Sub

    Public Shared Sub CheckFromCommandLine()
        ' Exceptions in event handlers are thrown instead of shown in a dialog, so a failure ends
        ' the scenario's process.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        ' OK is queued for a message the check may show.
        Answer("OK")
        Dim form = Editor()
        ' The command line ends with a space and the two-character switch. For /tmp/d/check.lyr
        ' /C, removing the last three characters leaves /tmp/d/check.lyr.
        Assert.Equal(File.ReadAllLines(Command().Remove(Command().Length - 3)), form.RichTextBox1.Lines)
        For i = 0 To form.RichTextBox1.Lines.Length - 1
            ' Only the chord line D E, which follows the chord line Am F, must be yellow; in the
            ' second file no line is.
            Assert.Equal(form.RichTextBox1.Lines(i) = "D     E", ColourOf(form, i) = Yellow)
        Next
        ' Seen is joined with spaces into one line, which is empty when nothing was shown, and
        ' appended to seen.txt in the data folder, where the test reads it.
        File.AppendAllText(Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "seen.txt"), Join(Seen.ToArray()) & vbLf)
    End Sub

    <Fact>
    Public Sub OpenConvertsChordProAndRtfAndSaveWritesLyr()
        Dim data = NewDataFolder()
        Dim text = Path.Combine(data, "song.txt")
        ' A ChordPro file with a title directive, a comment line, a line with bracketed chords and
        ' a plain line.
        File.WriteAllLines(text, {"{title:Hello}", "# comment", "[C]Hello [G]world", "plain words"})
        Dim form = EditorWith(text)
        ' The title becomes a plain line and the comment goes. The chords move to a line of their
        ' own above their words, at the same columns, and the box ends with an empty line.
        Assert.Equal({"Hello", "C     G    ", "Hello world", "plain words", ""}, form.RichTextBox1.Lines)
        form.OpslaanToolStripMenuItem.PerformClick()
        ' Save writes song.lyr beside song.txt, without the trailing empty line.
        Assert.Equal({"Hello", "C     G    ", "Hello world", "plain words"}, File.ReadAllLines(Path.Combine(data, "song.lyr")))
        ' 0xEF is the first byte of the UTF-8 byte order mark, so the lyr file is written as UTF-8
        ' with one.
        Assert.Equal(&HEF, File.ReadAllBytes(Path.Combine(data, "song.lyr"))(0))
        File.WriteAllText(Path.Combine(data, "song.rtf"), "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 Title\par C\tab G\par la\par}")
        Answer("Open|" & Path.Combine(data, "song.rtf"))
        form.OpenenToolStripMenuItem.PerformClick()
        ' The RTF paragraphs become lines, and the tab between C and G is shown as spaces.
        Assert.Equal({"Title", "C   G", "la", ""}, form.RichTextBox1.Lines)
        form.RichTextBox1.Text = "Title" & vbLf & "C   G" & vbLf & "li"
        form.OpslaanToolStripMenuItem.PerformClick()
        Assert.Equal({"Title", "C   G", "li"}, File.ReadAllLines(Path.Combine(data, "song.lyr")))
        ' The lyr file is again written beside its source, and the RTF file keeps its RTF content.
        Assert.StartsWith("{\rtf1\ansi", File.ReadAllText(Path.Combine(data, "song.rtf")))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub FormatToLyrConvertsChordProLines()
        NewDataFolder()
        Dim form = Editor()
        ' ChordPro lines of several kinds, joined with line feeds.
        form.RichTextBox1.Text = Join({"{t:Song}", "{artist:Me}", "{key:G}", "#note", "", "[Am]la [F]li", "no chords", "{eop}", "x[D]y"}, vbLf)
        form.AkkoordenTussenHaakjesConverterenToolStripMenuItem1.PerformClick()
        ' Title and artist keep their values, while key, comment and page break go. Each chord
        ' stands above the character after its bracket: in x[D]y the D lands in column 1 over y,
        ' on a line filled out with spaces.
        Assert.Equal({"Song", "Me", "", "Am F      ", "la li", "no chords", " D     ", "xy"}, form.RichTextBox1.Lines)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub OpenRefusesTheExeJustChosen()
        Dim data = NewDataFolder()
        Dim exe = Path.Combine(data, "tool.exe")
        ' The file begins with MZ, as executables do.
        File.WriteAllText(exe, "MZ")
        Dim form = Editor()
        ' The open dialog returns the exe, and OK then answers the refusal.
        Answer("Open|" & exe, "OK")
        form.OpenenToolStripMenuItem.PerformClick()
        Assert.Equal({"File not found"}, Seen)
        ' Neither box takes anything from the exe.
        Assert.Equal("", form.RichTextBox1.Text & form.TextBox1.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SaveAsAddsLyrAndKeepsThatName()
        Dim data = NewDataFolder()
        Dim form = Editor()
        form.NieuwToolStripMenuItem.PerformClick()
        form.RichTextBox1.Text = "One"
        ' The save dialog returns x.txt, and Save As appends .lyr to it.
        Answer("Save|" & Path.Combine(data, "x.txt"))
        form.OpslaanAlsToolStripMenuItem.PerformClick()
        form.RichTextBox1.Text = "Two"
        ' Save after Save As writes to the name Save As used, so x.txt.lyr holds the second text
        ' and x.txt never exists.
        form.OpslaanToolStripMenuItem.PerformClick()
        ' TrimStart drops the byte order mark that the save writes.
        Assert.Equal("Two", File.ReadAllText(Path.Combine(data, "x.txt.lyr")).TrimStart(ChrW(&HFEFF)))
        Assert.False(File.Exists(Path.Combine(data, "x.txt")))
        ' The ini starts with the folder of the last save.
        Assert.Equal({"<LastSaveFolder>", data}, File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini")).Take(2))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ReopenUsesTheChosenCodePage()
        Dim song = Path.Combine(NewDataFolder(), "song.lyr")
        File.WriteAllText(song, "first")
        Dim form = EditorWith(song)
        ' Menu items and encodings are in matching order, so item i reopens the file with encoding
        ' i.
        Dim pages = {form.ASCIIToolStripMenuItem, form.UnicodeToolStripMenuItem, form.BigEndianUnicodeToolStripMenuItem, form.UTF7ToolStripMenuItem, form.UTF8ToolStripMenuItem, form.UTF32ToolStripMenuItem, form.ANSIToolStripMenuItem}
        Dim codes = {Text.Encoding.ASCII, Text.Encoding.Unicode, Text.Encoding.BigEndianUnicode, Text.Encoding.UTF7, Text.Encoding.UTF8, Text.Encoding.UTF32, Text.Encoding.Default}
        For i = 0 To 6
            ' Text written in each encoding is expected back as that encoding's own round trip.
            ' Characters the encoding cannot hold therefore come back as it replaces them.
            File.WriteAllBytes(song, codes(i).GetBytes("Grüße +1"))
            pages(i).PerformClick()
            Assert.Equal(codes(i).GetString(codes(i).GetBytes("Grüße +1")), form.RichTextBox1.Text)
        Next
        form.RichTextBox1.Text = "edited"
        ' Reset throws away the edit and shows the file's text again, which decodes back in full.
        form.ResetToolStripMenuItem.PerformClick()
        Assert.Equal("Grüße +1", form.RichTextBox1.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ClosePromptsForChangedTextAlsoAfterFontSize()
        Dim song = Path.Combine(NewDataFolder(), "song.lyr")
        File.WriteAllText(song, "old")
        Dim form = EditorWith(song)
        form.RichTextBox1.Text = "new"
        ' The font size change comes after the text change and must not count as a save.
        Answer("OK|22")
        form.MaatToolStripMenuItem.PerformClick()
        Assert.Equal(22.0F, form.RichTextBox1.Font.Size)
        ' Cancel keeps the form open, and the question appears once.
        Answer("Cancel")
        form.Close()
        Assert.Equal({"Save changes?"}, Seen)
        Assert.False(form.IsDisposed)
        ' No closes without saving, leaving the old text on disk.
        Answer("No")
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.Equal("old", File.ReadAllText(song))
        form = EditorWith(song)
        form.RichTextBox1.Text = "new"
        ' Yes saves the changed text before closing.
        Answer("Yes")
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.Equal("new", File.ReadAllText(song).TrimStart(ChrW(&HFEFF)))
    End Sub

    <Fact>
    Public Sub EditCommandsAndMarks()
        NewDataFolder()
        Dim form = Editor()
        Dim box = form.RichTextBox1
        box.Text = Join({"Title", "Am     F", "la la"}, vbLf)
        ' With the caret at the start of the chord line, the chord mark ° is appended at that
        ' line's end.
        box.Select(box.GetFirstCharIndexFromLine(1), 0)
        form.AkkoordToolStripMenuItem.PerformClick()
        ' With part of the text line selected, the second and then the third colour mark end as a
        ' single *3 at the line's end, the third replacing the second.
        box.Select(box.GetFirstCharIndexFromLine(2), 2)
        form.TweedeKleurMarkeertekenInvoerenToolStripMenuItem.PerformClick()
        form.DerdeKleurMarkeertekenInvoegenToolStripMenuItem.PerformClick()
        Assert.Equal({"Title", "Am     F°", "la la*3"}, box.Lines)
        ' Removing the mark and then adding the text line mark leaves a no-break space at the
        ' line's end, and the warning item puts !! before the caret's line.
        form.KleurMarkeertekenVerwijderenToolStripMenuItem.PerformClick()
        form.TekstlijntekenInvoegenToolStripMenuItem.PerformClick()
        box.Select(0, 0)
        form.WaarschuwingInvoerenToolStripMenuItem.PerformClick()
        Assert.Equal({"!!Title", "Am     F°", "la la" & ChrW(160)}, box.Lines)
        box.Text = "oné two"
        ' The first four characters, "oné ", are cut, and pasting at index 3 of "two" puts them at
        ' its end.
        box.Select(0, 4)
        form.KnippenToolStripMenuItem1.PerformClick()
        box.Select(3, 0)
        form.PlakkenToolStripMenuItem.PerformClick()
        Assert.Equal("twooné ", box.Text)
        ' Undo must change the text back from the paste.
        form.OngedaanMakenToolStripMenuItem1.PerformClick()
        Assert.NotEqual("twooné ", box.Text)
        ' Select all and copy, from the second set of items, put the whole text on the clipboard.
        form.AllesSelecterenToolStripMenuItem.PerformClick()
        form.KopierenToolStripMenuItem1.PerformClick()
        Assert.Equal(box.Text, Clipboard.GetText())
        ' Cutting everything empties the box, and the paste restores the clipboard text.
        form.AllesSelecterenToolStripMenuItem1.PerformClick()
        form.KnippenToolStripMenuItem.PerformClick()
        Assert.Equal("", box.Text)
        form.PlakkenToolStripMenuItem1.PerformClick()
        Assert.Equal(Clipboard.GetText(), box.Text)
        form.OngedaanMakenToolStripMenuItem.PerformClick()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub MarkAndMarginTakeTheCaretsLineAtItsStart()
        NewDataFolder()
        Dim form = Editor()
        Dim box = form.RichTextBox1
        box.Text = Join({"Title", "la la", "li li"}, vbLf)
        ' A caret at a line's start is enough: the mark goes at the end of that line and the
        ' margin before it, with no selection.
        box.Select(box.GetFirstCharIndexFromLine(1), 0)
        form.TweedeKleurMarkeertekenInvoerenToolStripMenuItem.PerformClick()
        box.Select(box.GetFirstCharIndexFromLine(2), 0)
        form.MargeAanSelectieToolStripMenuItem.PerformClick()
        Assert.Equal({"Title", "la la*2", " li li"}, box.Lines)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub MarginRefusesFourSpacesAndIndentsTheLastChordLine()
        NewDataFolder()
        Dim form = Editor()
        Dim box = form.RichTextBox1
        box.Text = Join({"Tempo: 90", "la", "    C     G"}, vbLf)
        ' A margin over the whole text leaves the tempo line as it is and gives the text line one
        ' space. The chord line, which already has four spaces, still gets a fifth.
        form.MargeMakenToolStripMenuItem.PerformClick()
        Assert.Equal({"Tempo: 90", " la", "     C     G"}, box.Lines)
        box.Text = Join({"la", "    li"}, vbLf)
        Answer("OK")
        ' The second item refuses when a text line already has four spaces, and changes nothing.
        form.RuimteAanLinkerkantInvoegenToolStripMenuItem.PerformClick()
        Assert.Equal({"At least one text line already has the maximum margin of 4 spaces"}, Seen)
        Assert.Equal({"la", "    li"}, box.Lines)
        box.Text = Join({"a", "b", "c"}, vbLf)
        ' Index 2 is the b line; the margin goes before it, and the selection stays on b.
        box.Select(2, 1)
        form.MargeAanSelectieToolStripMenuItem.PerformClick()
        Assert.Equal({"a", " b", "c"}, box.Lines)
        Assert.Equal("b", box.SelectedText)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UnderlineTitleAlsoOnOneBlankLine()
        NewDataFolder()
        Dim form = Editor()
        form.RichTextBox1.Text = Join({"", "My song *2", "la"}, vbLf)
        ' The empty first line goes and the title moves up. A ¯ goes under each of its characters
        ' before the mark, and the mark is repeated at the underline's end.
        form.TitelOnderlijnenToolStripMenuItem.PerformClick()
        Assert.Equal({"My song *2", "¯¯¯¯¯¯¯¯*2", "la"}, form.RichTextBox1.Lines)
        form.RichTextBox1.Text = "   "
        ' A text of spaces alone has no title, so the other item leaves it as it is.
        form.TitelOnderlijnenToolStripMenuItem1.PerformClick()
        Assert.Equal("   ", form.RichTextBox1.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub FontItemsWriteTheEditorSetting()
        NewDataFolder()
        Dim form = Editor()
        form.VetToolStripMenuItem.PerformClick()
        Assert.True(form.RichTextBox1.Font.Bold)
        ' An answer of 60 is expected to end as size 40 in the ini.
        Answer("OK|60")
        form.MaatToolStripMenuItem.PerformClick()
        ' The ini holds only the editor setting, so each font item rewrites the file.
        Assert.Equal({"<Editor>", "40", "Bold"}, File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini")))
        form.NormaalToolStripMenuItem.PerformClick()
        Assert.False(form.RichTextBox1.Font.Bold)
        Assert.Equal({"<Editor>", "40", "Normal"}, File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini")))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ErrorCheckColoursChordLinesAndResetClears()
        NewDataFolder()
        Dim form = Editor()
        form.RichTextBox1.Text = Join({"C     G", "la", "Am  °", "D     E", "E     A", "F" & ChrW(160) & "     x"}, vbLf)
        form.FoutcontroleToolStripMenuItem1.PerformClick()
        Assert.Equal({True, False, False, True, False, False}, Enumerable.Range(0, 6).Select(Function(i) ColourOf(form, i) = Yellow))
        ' Reset removes every yellow mark.
        form.ResetFoutcontroleToolStripMenuItem1.PerformClick()
        Assert.DoesNotContain(Enumerable.Range(0, 6), Function(i) ColourOf(form, i) = Yellow)
        form.RichTextBox1.Text = "only words"
        ' A text with no chord line gives a message instead.
        Answer("OK")
        form.FoutcontroleToolStripMenuItem1.PerformClick()
        Assert.Equal({"No chordlines found"}, Seen)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub AudioPlaysPausesSeeksStopsAndCloses()
        Dim data = NewDataFolder()
        Dim song = Path.Combine(data, "song.lyr")
        File.WriteAllText(song, "la")
        ' A 40-second WAV file.
        Dim first = Wav(Path.Combine(data, "first.wav"), 40)
        Directory.CreateDirectory(UserMap())
        ' AudioFiles.dat pairs the song, named in capitals, with the WAV file, and the player
        ' opens that file although the name on disk is song.lyr.
        File.WriteAllLines(Path.Combine(UserMap(), "AudioFiles.dat"), {"<DrumBeatFile>SONG.LYR", first})
        Dim form = EditorWith(song)
        ' The player is read through a non-public property and used late-bound as Object.
        Dim player As Object = form.GetType().GetProperty("Player", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        Dim height = form.RichTextBox1.Height
        ' The open dialog is answered Open with no path of its own, and the player opens the
        ' paired file.
        Answer("Open")
        form.OpenMp3ToolStripMenuItem.PerformClick()
        Assert.Equal(first, CStr(player.URL))
        ' The slider's maximum follows the media length in seconds once the player reports it.
        WaitFor(Function() form.TrackBar2.Maximum = 40)
        Assert.Equal(40, form.TrackBar2.Maximum)
        ' The WMPLib play states used here are 3 playing, 2 paused, 1 stopped and 0 undefined.
        Assert.Equal(3, CInt(player.playState))
        form.PauseToolStripMenuItem.PerformClick()
        Assert.Equal(2, CInt(player.playState))
        Dim paused = CDbl(player.controls.currentPosition)
        ' Ten seconds forward while paused, checked to three decimals.
        form.Plus10SecToolStripMenuItem.PerformClick()
        Assert.Equal(paused + 10, CDbl(player.controls.currentPosition), 3)
        ' The second pause click resumes play, and ten seconds back returns to within half a
        ' second of the paused spot.
        form.PauseToolStripMenuItem.PerformClick()
        form.Min10Sec.PerformClick()
        Assert.InRange(CDbl(player.controls.currentPosition), paused, paused + 0.5)
        ' Start stops the player, and the repeat item plays again, so the position slider moves
        ' off 0.
        form.Start.PerformClick()
        Assert.Equal(1, CInt(player.playState))
        form.HerhaalToolStripMenuItem.PerformClick()
        Assert.Equal(3, CInt(player.playState))
        WaitFor(Function() form.TrackBar2.Value > 0)
        Assert.NotEqual(0, form.TrackBar2.Value)
        ' A click at the right end of the speed slider sets the highest rate, 1.5.
        MouseOn(form.TrackBar1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, form.TrackBar1.Width, 5, 0))
        Assert.Equal(1.5, CDbl(player.settings.rate))
        ' One wheel notch down on the volume slider sets volume 40.
        MouseOn(form.TrackBar3, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Assert.Equal(40, CInt(player.settings.volume))
        ' A click halfway along the position slider seeks to about 20 of the 40 seconds.
        MouseOn(form.TrackBar2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, form.TrackBar2.Width \ 2, 5, 0))
        Assert.InRange(CDbl(player.controls.currentPosition), 19, 21)
        Dim second = Wav(Path.Combine(data, "second.wav"), 70)
        Answer("Open|" & second)
        ' The other open item loads a 70-second file, and the slider follows.
        form.OpenMp3ToolStripMenuItem1.PerformClick()
        WaitFor(Function() form.TrackBar2.Maximum = 70)
        Assert.Equal(70, form.TrackBar2.Maximum)
        ' While the player panel is shown it takes 33 pixels from the text box; closing both items
        ' restores the height and stops the player.
        Assert.Equal(height - 33, form.RichTextBox1.Height)
        form.SluitMp3ToolStripMenuItem.PerformClick()
        form.SluitMp3SpelerToolStripMenuItem.PerformClick()
        Assert.Equal(height, form.RichTextBox1.Height)
        Assert.Equal(0, CInt(player.playState))
        ' The ini holds only the folder of the last opened lyric.
        Assert.Equal({"<LastOpenLyrDir>", data}, File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini")))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub AudioSliderWaitsForTheMediaLength()
        Dim data = NewDataFolder()
        Dim form = Editor()
        Dim player As Object = form.GetType().GetProperty("Player", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        ' Timer.OnTick is invoked directly, so the test decides when the ticks happen.
        Dim tick = GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Answer("Open|" & Wav(Path.Combine(data, "song.wav"), 40))
        form.OpenMp3ToolStripMenuItem.PerformClick()
        ' A tick while the media still opens, its duration 0 as the player then reports it.
        player.currentMedia.duration = 0
        tick.Invoke(form.Timer1, {EventArgs.Empty})
        ' The next tick, with the real length, must set the maximum, since the zero-length tick
        ' left it for later.
        player.currentMedia.duration = 40
        tick.Invoke(form.Timer1, {EventArgs.Empty})
        Assert.Equal(40, form.TrackBar2.Maximum)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TextScrollerAndBrowserStartTheScrollerOnceAndClose()
        Dim data = NewDataFolder()
        ' A ChordPro file to open, convert and hand on.
        File.WriteAllLines(Path.Combine(data, "chordpro.txt"), {"[C]Hello"})
        RunApart(NameOf(HandOff))
        Dim typed = Path.Combine(data, "typed.lyr")
        Dim chordPro = Path.Combine(data, "chordpro.lyr")
        ' Each hand-off starts the scroller with a switch directly followed by the saved file's
        ' path: two starts come from the TextScroller item and one from the Browser item.
        Assert.Equal({"/FromEditor" & typed, "/FromEditor" & chordPro, "/BrowsFromEditor" & typed}, File.ReadAllLines(Path.Combine(data, "scroller.txt")))
        Assert.Equal("Words", File.ReadAllText(typed).TrimStart(ChrW(&HFEFF)))
        ' The ChordPro file was converted and saved as chordpro.lyr before the hand-off.
        Assert.Equal({"C         ", "Hello"}, File.ReadAllLines(chordPro))
    End Sub

    Public Shared Sub HandOff()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim data = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Dim form = Editor()
        form.RichTextBox1.Text = "Typed"
        ' Yes saves the typed text before the hand-off, and the save dialog gives it its name.
        Answer("Yes", "Save|" & Path.Combine(data, "typed.lyr"))
        form.LeeslyricsToolStripMenuItem.PerformClick()
        ' Each hand-off closes the editor.
        Assert.True(form.IsDisposed)
        form = Editor()
        ' The open dialog returns the ChordPro file, and Yes then saves the converted text.
        Answer("Open|" & Path.Combine(data, "chordpro.txt"), "Yes")
        form.OpenenToolStripMenuItem.PerformClick()
        form.LeeslyricsToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        ' The second TextScroller has ended the LyricsTextScroller of the first.
        Assert.Equal(1, Running(Path.Combine(Application.StartupPath, "LyricsTextScroller.exe")))
        form = EditorWith(Path.Combine(data, "typed.lyr"))
        form.RichTextBox1.Text = "Words"
        Answer("Yes")
        ' The Browser item hands over the reopened, changed typed.lyr once Yes has saved it.
        form.LyricsMapsToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        Threading.Thread.Sleep(500)
    End Sub

    <Fact>
    Public Sub HelpReportsAMissingHelpFile()
        NewDataFolder()
        Dim form = Editor()
        Answer("OK")
        form.HelpToolStripMenuItem.PerformClick()
        Assert.Equal({"Help-Eng.html not found"}, Seen)
        form.Dispose()
    End Sub

    Private Shared Function Editor() As Form1
        Dim form As New Form1
        form.Show()
        ' DoEvents lets the shown form handle its pending messages before the test acts on it.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A shown editor that has opened file through its Open item.</summary>
    Private Shared Function EditorWith(file As String) As Form1
        Dim form = Editor()
        ' The dialog answer is queued before the click, because the dialog is modal.
        Answer("Open|" & file)
        form.OpenenToolStripMenuItem.PerformClick()
        Return form
    End Function

    Private Shared Function ColourOf(form As Form1, line As Integer) As Color
        ' Selecting the line's first character moves the selection, so callers must set theirs
        ' again after this call.
        form.RichTextBox1.Select(form.RichTextBox1.GetFirstCharIndexFromLine(line), 1)
        Return form.RichTextBox1.SelectionColor
    End Function

    ''' <summary>Raises a mouse event on a control as a user's mouse would.</summary>
    Private Shared Sub MouseOn(control As Control, handler As String, e As MouseEventArgs)
        ' The handler is looked up on Control and invoked on the control, so a subclass's override
        ' runs.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Writes a silent 1 kHz 8-bit mono WAV file of the given length.</summary>
    Friend Shared Function Wav(file As String, seconds As Integer) As String
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write("RIFF".ToCharArray())
            ' The RIFF size is the 36 header bytes after it plus the data, at 1000 bytes a second,
            ' so 40 seconds gives 40036.
            w.Write(36 + 1000 * seconds)
            w.Write("WAVEfmt ".ToCharArray())
            ' The remaining header fields are each written as a four-byte Integer, the last being
            ' the data length.
            For Each value In {16, &H10001, 1000, 1000, &H80001, &H61746164, 1000 * seconds}
                w.Write(value)
            Next
            ' 1000 zero bytes per second of sound.
            w.Write(New Byte(1000 * seconds - 1) {})
        End Using
        Return file
    End Function

    ''' <summary>Runs scenario, a Public Shared Sub of this class, in a process of its own started
    ''' from a new folder with args as its command line. A stand-in LyricsTextScroller.exe there
    ''' writes the arguments of each start as a line of scroller.txt in the data folder and stays.</summary>
    Private Shared Sub RunApart(scenario As String, ParamArray args() As String)
        ' Each run gets a new folder, which is deleted after it.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "editor-" & Guid.NewGuid().ToString("N"))).FullName
        Dim scroller = Path.Combine(folder, "LyricsTextScroller.exe")
        ' A shell script named LyricsTextScroller.exe appends its arguments as one line to
        ' scroller.txt in XDG_DATA_HOME. It then sleeps ten seconds, so it is still running when
        ' the next start comes.
        File.WriteAllText(scroller, "#!/bin/sh" & vbLf & "exec 2>/dev/null; echo ""$*"" >> ""$XDG_DATA_HOME/scroller.txt""; sleep 10" & vbLf)
        Process.Start("chmod", "+x " & scroller).WaitForExit()
        ' RunScenario starts the process from folder, so the editor there finds this script beside
        ' it as the scroller.
        RunScenario(folder, GetType(LyricsEditorTests).GetMethod(scenario), args)
        ' The recursive delete removes the script along with the folder.
        Directory.Delete(folder, True)
    End Sub
End Class
