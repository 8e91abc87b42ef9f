Imports LyricsTextScroller

' The Scroller's dialogs (Dialog1, 2, 3, 5, 6, 7, 9) through its real default instance and the
' menu items that show them (Dialog2, whose menu item comes later, shown as its default instance);
' they are answered by Answer, AnswerOK and Metronome.
Public Class ScrollerDialogTests
    Private Shared Answering As Timer

    <Fact>
    Public Sub TransposeTwoAndSaveWritesTheTransposedLyric()
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Dim scroller = OpenInScroller(lyric)
        scroller.ToolStripMenuItem10.PerformClick()
        Answer("OK")
        scroller.BestandOpslaanToolStripMenuItem.PerformClick()
        Dim saved = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(lyric), "song " & scroller.Mnu(30) & " +2.lyr"))
        Assert.Equal("Bm        G         D         A", saved(3).TrimEnd())
        Assert.DoesNotContain(saved, Function(line) line.StartsWith("Am"))
        Close(scroller)
    End Sub

    <Fact>
    Public Sub NewTempoAndDelayAreWrittenIntoTheLyric()
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Dim scroller = OpenInScroller(lyric)
        AnswerOK("90")
        scroller.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.PerformClick()
        AnswerOK("-5")
        scroller.AddTimeToolStripMenuItem.PerformClick()
        Dim lines = File.ReadAllLines(lyric)
        Assert.Contains("Tempo:90", lines)
        Assert.Contains("Wait»:-5", lines)
        Assert.Equal(CByte(90), scroller.Speed)
        Close(scroller)
    End Sub

    <Fact>
    Public Sub FontSizeAndOtherKeyAndRepeatPause()
        NewDataFolder()
        Dim scroller = OpenInScroller(WriteLyric("song.lyr"))
        AnswerOK("40", "", "24")
        scroller.MaatToolStripMenuItem.PerformClick()
        Assert.Equal(CByte(24), scroller.FontMaat)
        AnswerOK("-3")
        scroller.OtherToolStripMenuItem1.PerformClick()
        Assert.Equal(CSByte(-3), scroller.ChangeKey)
        Assert.Contains("F#m", scroller.RichTextBox1.Text)
        AnswerOK("12")
        scroller.SetPauseInBetweenToolStripMenuItem.PerformClick()
        Dim ini = File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"))
        Assert.Equal("24", ini(Array.IndexOf(ini, "<FontSetting>") + 2))
        Assert.Equal("12", ini(Array.IndexOf(ini, "<RepeatPause>") + 1))
        Close(scroller)
    End Sub

    <Fact>
    Public Sub MetronomeSettingsAreKeptInMetronoomDatAndCancelPutsBackTheLoadedOnes()
        NewDataFolder()
        Dim lyric = WriteLyric("song.lyr")
        Dim scroller = OpenInScroller(lyric)
        Metronome(3, 120, "OK")
        Assert.Equal(CByte(4), scroller.MetronoomMaatdelen)
        Assert.Equal(500, scroller.MetronoomBeats.Interval)
        Metronome(1, 60, "Cancel")
        Assert.Equal(CByte(4), scroller.MetronoomMaatdelen)
        Assert.Equal({lyric, "120 322200000"}, File.ReadAllLines(Path.Combine(UserMap(), "Metronoom.dat")))
        Metronome(2, 90, "OK")
        Assert.Equal({lyric, "90 322000000"}, File.ReadAllLines(Path.Combine(UserMap(), "Metronoom.dat")))
        Close(scroller)
    End Sub

    ''' <summary>Shows Dialog2 as the metronome settings and answers it: a beat pattern from its
    ''' list, a tempo, then the button.</summary>
    Private Shared Sub Metronome(pattern As Integer, bpm As Integer, button As String)
        Answering?.Dispose()
        Answering = New Timer With {.Interval = 50}
        AddHandler Answering.Tick,
            Sub()
                Dim dialog = Application.OpenForms.OfType(Of Dialog2)().FirstOrDefault(Function(f) f.Visible)
                If dialog Is Nothing Then Return
                Answering.Stop()
                dialog.ListBox1.SelectedIndex = pattern
                dialog.BPMWaarde.Value = bpm
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
            End Sub
        Answering.Start()
        LyricsTextScroller.My.MyProject.Forms.Dialog2.ShowDialog()
    End Sub

    ''' <summary>Closes the Scroller as the user does, and the Browser it hands back to; ends the
    ''' answering.</summary>
    Private Shared Sub Close(scroller As Scroller)
        Answering?.Dispose()
        scroller.Close()
        Assert.True(scroller.IsDisposed)
        Global.LyricsTextScroller.My.MyProject.Forms.Browser.Dispose()
    End Sub

    ''' <summary>Answers the coming dialogs in turn with OK, each after putting its entry (if not
    ''' "") into the dialog's NumericUpDown or TextBox. OK is clicked from the message loop, so a
    ''' message box it opens is answered too; a dialog beyond the entries is closed.</summary>
    Private Shared Sub AnswerOK(ParamArray entries() As String)
        Dim left As New Queue(Of String)(entries)
        Answering?.Dispose()
        Answering = New Timer With {.Interval = 50, .Enabled = True}
        AddHandler Answering.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                If left.Count = 0 Then dialog.Close() : Return
                Dim entry = left.Dequeue()
                For Each number In dialog.Controls.OfType(Of NumericUpDown)().Where(Function(n) entry <> "")
                    number.Value = CDec(entry)
                Next
                For Each box In dialog.Controls.OfType(Of TextBox)().Where(Function(b) entry <> "")
                    box.Text = entry
                Next
                dialog.BeginInvoke(New Action(AddressOf dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick))
            End Sub
    End Sub
End Class
