Imports System.Reflection
Imports LyricsTextScroller

' The Scroller's keys, pedal, wheel and File menu through its default instance as the Browser
' opens it. Keys and the wheel come in as the form receives them (its OnKeyDown, OnKeyUp and
' OnMouseWheel); no real key is held on the X server, so a held pedal ends at KeyPresstimer's tick.
Public Class ScrollerKeysTests

    <Fact>
    Public Sub PedalStartsTheWaitingLyricHoldingSpeedsUpUpSlowsEscapeCloses()
        NewDataFolder()
        Directory.CreateDirectory(UserMap())
        File.WriteAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"), {"<Autostart>", "LyrOpenAtPedalPress"})
        Dim song = WriteLyric("Song.lyr", {"My song", "Tempo:120", "Wait»:-60", ""}.Concat(Enumerable.Repeat({"Am        F         C         G", "Here comes a line of this song we sing"}, 40).SelectMany(Function(pair) pair)).ToArray())
        Dim scroller = OpenInScroller(song)
        Dim top = scroller.RichTextBox1.Top
        Pump(1500)
        Assert.False(scroller.Timer5.Enabled)
        Assert.Equal(top, scroller.RichTextBox1.Top)
        Press(scroller, Keys.Down)
        Assert.True(scroller.Timer5.Enabled)
        Pump(10000, Function() scroller.RichTextBox1.Top < top - 10)
        Assert.True(scroller.RichTextBox1.Top < top - 10)
        Release(scroller, Keys.Down)
        ' Down while scrolling speeds up for as long as it is held.
        Press(scroller, Keys.Down)
        Assert.True(scroller.Timer4.Enabled And scroller.KeyPresstimer.Enabled)
        Pump(300)
        Assert.False(scroller.Timer4.Enabled Or scroller.KeyPresstimer.Enabled Or scroller.KeyIsDown)
        Dim speed = CInt(scroller.TempoAandidingToolStripMenuItem1.Text)
        Press(scroller, Keys.Up)
        Release(scroller, Keys.Up)
        Pump(10000, Function() CInt(scroller.TempoAandidingToolStripMenuItem1.Text) < speed)
        Assert.True(CInt(scroller.TempoAandidingToolStripMenuItem1.Text) < speed)
        Dim browser = LyricsTextScroller.My.MyProject.Forms.Browser
        Press(scroller, Keys.Escape)
        Assert.True(scroller.IsDisposed And browser.IsDisposed)
    End Sub

    ''' <summary>Down held while scrolling, as Timer4 ticks for as long as it is held, then Up, as
    ''' Timer1 ticks after it: the speed shown stays in its range and is the pace of the scroll.</summary>
    <Fact>
    Public Sub HeldDownStaysUnder251AndUpAfterItSlowsTheRunningScroll()
        NewDataFolder()
        RunScenarios(GetType(ScrollerKeysTests), NameOf(HoldDownThenUp))
    End Sub

    ''' <summary>The program's start measures the processor, which sets the scroll's pace.</summary>
    Public Shared Sub HoldDownThenUp()
        StartBrowser()
        Dim scroller = OpenInScroller(WriteLyric("Song.lyr"))
        scroller.ControleKey()
        Press(scroller, Keys.Down)
        For i = 1 To 150
            Tick(scroller.Timer4)
        Next
        Release(scroller, Keys.Down)
        Assert.InRange(CInt(scroller.TempoAandidingToolStripMenuItem1.Text), 240, 251)
        Dim fast = Moved(scroller)
        Press(scroller, Keys.Up)
        Release(scroller, Keys.Up)
        For i = 1 To 320
            Tick(scroller.Timer1)
        Next
        Assert.InRange(CInt(scroller.TempoAandidingToolStripMenuItem1.Text), 24, 26)
        Dim slow = Moved(scroller)
        Assert.True(slow * 3 < fast, fast & " then " & slow & " pixels")
        CloseScroller(scroller)
    End Sub

    ''' <summary>The numpad's plus and minus are taken before the form's KeyDown: the message loop
    ''' asks PreProcessMessage first, and a taken key goes no further.</summary>
    <Fact>
    Public Sub PlusAndMinusAreTakenBeforeTheKeyDown()
        NewDataFolder()
        Dim scroller = OpenInScroller(WriteLyric("Song.lyr"))
        For Each key In {Keys.Add, Keys.Subtract}
            Dim message = Windows.Forms.Message.Create(scroller.Handle, &H100, New IntPtr(key), IntPtr.Zero)
            Assert.True(scroller.PreProcessMessage(message))
        Next
        CloseScroller(scroller)
    End Sub

    <Fact>
    Public Sub WheelMovesTheTextOrTheAudioWhileARepeatPointIsChosen()
        NewDataFolder()
        Dim song = WriteLyric("Song.lyr")
        Dim audio = Wav(Path.Combine(Path.GetDirectoryName(song), "song.wav"), 60)
        Directory.CreateDirectory(UserMap())
        File.WriteAllLines(Path.Combine(UserMap(), "AudioFiles.dat"), {song, audio})
        Dim scroller = OpenInScroller(song)
        Dim box = scroller.RichTextBox1
        Dim top = box.Top
        Dim bottom = box.Bottom
        Dim line = box.Font.Height
        Pump(200)
        Wheel(box, -120)
        Assert.Equal(top - line, box.Top)
        Wheel(box, -120)
        Assert.Equal(top - 4 * line, box.Top)
        ' Mono raises each notch on the form and then on the active box: one step.
        Pump(200)
        Wheel(scroller, 120)
        Wheel(box, 120)
        Assert.Equal(top - 3 * line, box.Top)
        Wheel(box, 120)
        Assert.Equal(top, box.Top)
        Assert.Equal(bottom, box.Bottom)
        scroller.ScrollAudioAndSelectToolStripMenuItem.PerformClick()
        Wheel(box, -120)
        Pump(200)
        Wheel(box, -120)
        Assert.Equal(8, CDbl(scroller.Player.controls.currentPosition), 1)
        Wheel(box, 120)
        Assert.Equal(2, CDbl(scroller.Player.controls.currentPosition), 1)
        Assert.Equal(top, box.Top)
        CloseScroller(scroller)
    End Sub

    <Fact>
    Public Sub FileMenuOpensClosesAndWalksTheFolder()
        NewDataFolder()
        Dim a = WriteLyric("A.lyr")
        Dim folder = Path.GetDirectoryName(a)
        File.Copy(a, Path.Combine(folder, "C.lyr"))
        File.Copy(a, Path.Combine(folder, "B.lyr"))
        Dim scroller = OpenInScroller(Path.Combine(folder, "B.lyr"))
        Answer("Open|" & a)
        scroller.OpenenToolStripMenuItem.PerformClick()
        Assert.Equal(a, scroller.FileToOpen)
        Dim ini = File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"))
        Assert.Equal(folder, ini(Array.IndexOf(ini, "<LastOpenLyrDir>") + 1))
        Dim walked As New List(Of String)
        For Each item In {scroller.OpenVolgendeToolStripMenuItem, scroller.OpenVolgendeToolStripMenuItem, scroller.OpenVolgendeToolStripMenuItem, scroller.OpenVorigeToolStripMenuItem}
            item.PerformClick()
            walked.Add(Path.GetFileName(scroller.FileToOpen))
        Next
        Assert.Equal({"B.lyr", "C.lyr", "A.lyr", "C.lyr"}, walked)
        walked.Clear()
        For i = 1 To 3
            scroller.OpenWillekeurigLyricToolStripMenuItem.PerformClick()
            walked.Add(Path.GetFileName(scroller.FileToOpen))
        Next
        Assert.Equal({"A.lyr", "B.lyr", "C.lyr"}, walked.OrderBy(Function(name) name))
        Assert.Contains("Here comes line 1 of", scroller.RichTextBox1.Text)
        scroller.SluitenToolStripMenuItem.PerformClick()
        Assert.Equal("", scroller.RichTextBox1.Text & scroller.FileToOpen)
        Assert.False(scroller.SluitenToolStripMenuItem.Enabled Or scroller.StartScrollerToolStripMenuItem.Enabled Or scroller.StopToolStripMenuItem1.Enabled)
        CloseScroller(scroller)
    End Sub

    Private Shared Sub Press(scroller As Scroller, key As Keys)
        Raise(scroller, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Private Shared Sub Release(scroller As Scroller, key As Keys)
        Raise(scroller, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    Private Shared Sub Wheel(control As Control, delta As Integer)
        Raise(control, "OnMouseWheel", New HandledMouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    ''' <summary>Raises an event on a control as the user's keyboard or mouse would.</summary>
    Private Shared Sub Raise(control As Control, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Shared Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    ''' <summary>The pixels the lyric scrolls up in two seconds.</summary>
    Private Shared Function Moved(scroller As Scroller) As Integer
        Dim top = scroller.RichTextBox1.Top
        Pump(2000)
        Return top - scroller.RichTextBox1.Top
    End Function

    ''' <summary>Handles the form's messages for the given time, or until condition holds.</summary>
    Private Shared Sub Pump(milliseconds As Integer, Optional condition As Func(Of Boolean) = Nothing)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do Until Date.Now > until OrElse (condition IsNot Nothing AndAlso condition())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Writes a silent 1 kHz 8-bit mono WAV file of the given length.</summary>
    Private Shared Function Wav(file As String, seconds As Integer) As String
        Dim header = {&H46464952, 36 + 1000 * seconds, &H45564157, &H20746D66, 16, &H10001, 1000, 1000, &H80001, &H61746164, 1000 * seconds}
        IO.File.WriteAllBytes(file, header.SelectMany(AddressOf BitConverter.GetBytes).Concat(New Byte(1000 * seconds - 1) {}).ToArray())
        Return file
    End Function
End Class
