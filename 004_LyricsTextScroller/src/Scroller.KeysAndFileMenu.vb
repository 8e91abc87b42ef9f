Imports System.IO

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

#Region "Keys and pedal"
    ''' <summary>
    ''' KeyPreview is on, so every key comes here first. The pedal sends Down; Up goes to
    ''' UpKeyUsed and every other key to ControleKey, as Dialog2 passes them. The repeats of a held
    ''' key are left to KeyPresstimer. Escape closes as the Browser's Escape does.
    ''' </summary>
    Private Sub Scroller_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        e.Handled = True
        If e.KeyCode = Keys.Escape Then
            ClosedByEscape = True
            CloseF1 = True
            Me.Close()
            Exit Sub
        End If
        If KeyIsDown Then Exit Sub
        KeyIsDown = True
        If e.KeyCode = Keys.Up Then
            UpKeyUsed()
        Else
            ControleKey()
        End If
        KeyPresstimer.Start()
    End Sub

    ''' <summary>
    ''' Ends the held-key state; Timer3 clears Lpres and Spres two ticks later.
    ''' </summary>
    Private Sub Scroller_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        KeyPresstimer.Stop()
        Timer4.Stop()
        KeyIsDown = False
        T3ticks = 0
        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' While the pedal stays down and the lyric scrolls, Timer4 speeds it up; on release the
    ''' held-key state ends as on KeyUp.
    ''' </summary>
    Private Sub KeyPresstimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyPresstimer.Tick
        If GetAsyncKeyState(Keys.Down) < 0 Then
            If ScrollTimerEnabled Then Timer4.Start()
        Else
            Scroller_KeyUp(Me, New KeyEventArgs(Keys.Down))
        End If
    End Sub

    Private Sub RichTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox1.KeyPress
        ' The box is read-only; its keys are handled by the form.
        e.Handled = True
    End Sub
#End Region

#Region "Mouse wheel"
    ''' <summary>
    ''' While a repeat point is being chosen the wheel moves the audio position (2 or 6 seconds),
    ''' otherwise it moves the text (1 or 3 lines), never back above its start. A notch while
    ''' T7Ticks is still 0 is a fast wheel.
    ''' </summary>
    Private Sub Scroller_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel, RichTextBox1.MouseWheel
        ' Mono raises the form's wheel and then hands it on to the active box, which takes it.
        If sender Is Me AndAlso ActiveControl Is RichTextBox1 Then Exit Sub
        ' Mono passes plain MouseEventArgs, which have no Handled.
        mwe = TryCast(e, HandledMouseEventArgs)
        If mwe IsNot Nothing Then mwe.Handled = True
        MouseWheelIsDown = True
        MouseWheelTimer.Stop()
        MouseWheelTimer.Start()
        Dim Stap As Integer
        If ScrollingOff Then
            If T7Ticks > 0 Then Stap = 2 Else Stap = 6
            If e.Delta < 0 Then
                Player.controls.currentPosition += Stap
            ElseIf Player.controls.currentPosition > Stap Then
                Player.controls.currentPosition -= Stap
            Else
                Player.controls.currentPosition = 0
            End If
            WheelScrolled = True
        Else
            If T7Ticks > 0 Then Stap = RichTextBox1.Font.Height Else Stap = 3 * RichTextBox1.Font.Height
            If e.Delta > 0 Then Stap = -Math.Min(Stap, Bovenmaat - RichTextBox1.Top)
            RichTextBox1.Height += Stap
            RichTextBox1.Top -= Stap
        End If
        T7Ticks = 0
        Timer7.Enabled = True
    End Sub

    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        ' Stops itself on the second tick, so T7Ticks ends at 2 and the Byte cannot overflow.
        If T7Ticks > 0 Then Timer7.Enabled = False
        T7Ticks += 1
    End Sub
#End Region

#Region "Pointer"
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        Panel1_MouseLeave(sender, e)
    End Sub

    Private Sub MenuStrip1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuStrip1.MouseDown
        Menustrip1_MouseEnter(sender, e)
    End Sub
#End Region

#Region "File menu"
    ''' <summary>
    ''' Opens a chosen .lyr as a lyric opened from the Browser; its folder is kept as
    ''' &lt;LastOpenLyrDir&gt; and becomes the folder of Next, Previous and Random.
    ''' </summary>
    Private Sub OpenenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenenToolStripMenuItem.Click
        TopMost = False
        Timer2.Stop()
        SetMouseVisible()
        OpenFileDialog2.Filter = "Lyrics (*.lyr)|*.lyr"
        OpenFileDialog2.Title = Mnu(21)
        OpenFileDialog2.FileName = ""
        OpenFileDialog2.InitialDirectory = LastOpenLyrDir
        OpenFileDialog2.Multiselect = False
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            If UCase(Path.GetExtension(OpenFileDialog2.FileName)) <> ".LYR" Then
                MsgBox(Mnu(54), MsgBoxStyle.Critical)
            Else
                FileToOpen = OpenFileDialog2.FileName
                LastOpenLyrDir = Path.GetDirectoryName(FileToOpen)
                IniMainData = "<LastOpenLyrDir>"
                IniData1 = LastOpenLyrDir
                IniData2 = ""
                IniData3 = ""
                WriteIniFile()
                FilesLoaded = False
                SluitenToolStripMenuItem.Enabled = True
                StopToolStripMenuItem1.Enabled = True
                StartScrollerToolStripMenuItem.Enabled = True
                StartFromBrowser = True
                OpenLyr()
            End If
        End If
        VerbergCursor = Mvisible
        If AlwaysVisible Then
            TopMost = True
            Timer2.Start()
        End If
    End Sub

    ''' <summary>
    ''' Stops scrolling, audio, repeat and metronome, empties the display and leaves the menus as
    ''' Load leaves them without a file.
    ''' </summary>
    Private Sub SluitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SluitenToolStripMenuItem.Click
        ScrollTimerEnabled = False
        Timer5.Enabled = False
        Timer4.Stop()
        StopRepeatingToolStripMenuItem.PerformClick()
        MetronoomBeats.Enabled = False
        If IsDrumBeat Then
            My.Computer.Audio.Stop()
            DrumPlays = False
        Else
            Player.controls.stop()
        End If
        PauzeToolStripMenuItem.Visible = False
        StopToolStripMenuItem.Visible = False
        PlayPressed = False
        Started = False
        RichTextBox1.Text = ""
        RichTextBox1.Top = Bovenmaat
        RichTextBox1.Height = Ondermaat
        For i As Integer = 0 To 24
            Controls.Remove(ChordPic(i))
        Next
        Panel1.Visible = False
        PicsLoaded = False
        FileToOpen = ""
        SluitenToolStripMenuItem.Enabled = False
        StopToolStripMenuItem1.Enabled = False
        StartScrollerToolStripMenuItem.Enabled = False
        BestandOpslaanToolStripMenuItem.Enabled = False
    End Sub

    Private Sub OpenVolgendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenVolgendeToolStripMenuItem.Click
        RandomOpen = False
        Voorwaardszoeken = True
        LoadNextFile()
    End Sub

    Private Sub OpenVorigeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenVorigeToolStripMenuItem.Click
        RandomOpen = False
        Voorwaardszoeken = False
        LoadNextFile()
    End Sub

    Private Sub OpenWillekeurigLyricToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenWillekeurigLyricToolStripMenuItem.Click
        RandomOpen = True
        LoadNextFile()
    End Sub
#End Region

End Class
