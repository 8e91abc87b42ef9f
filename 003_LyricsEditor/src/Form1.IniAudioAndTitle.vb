' Implements the lyrics editor's audio player and its text-layout commands. OpenAudioFile picks an
' audio file, preferring a stored path or else the last used folder, and saves that folder through
' WriteIniFile. The Windows Media Player control then plays the file while Timer1 keeps TrackBar2
' in step with the playback position. TrackBar1 sets the rate, TrackBar2 seeks and TrackBar3 sets
' the volume, each by drag or by wheel, and menu commands step, pause, restart and repeat from
' PlayerPosition. The editing commands indent selected lines, underline the title and expand tabs
' before FormatToLyr runs, all on RichTextBox1. Shared fields such as StartOn, PausePressed,
' Mp3Open and PlayerPosition tie the handlers together.
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports WMPLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'Required by the Windows Form Designer

    Public Sub MakeSpaces() ' toevoegen van spaties in selectie!
        ' Adds one space to the start of each line from the current line through the line of the
        ' last selected character, then restores a selection grown to match. Lines starting with
        ' "Tempo:", "Wait»:" or "Rate»:" are left unchanged.
        If RichTextBox1.Text.Length > 0 Then
            Sel = RichTextBox1.SelectionStart
            Sel2 = RichTextBox1.SelectionLength
            ' With an empty selection ls is the caret's line.
            Dim ls As Integer = RichTextBox1.GetLineFromCharIndex(RichTextBox1.SelectionStart + Math.Max(RichTextBox1.SelectionLength - 1, 0))
            ' lst is the line that holds the first character of the current line.
            Dim lst As Integer = RichTextBox1.GetLineFromCharIndex(RichTextBox1.GetFirstCharIndexOfCurrentLine())
            ' Before anything changes, the whole operation is refused with mnu(54) if a line in
            ' range starts with four spaces but holds no run of five spaces anywhere and no "°".
            For i As Integer = 0 To RichTextBox1.Lines.Length - 1
                If i >= lst And i <= ls And InStr(RichTextBox1.Lines(i), "    ") = 1 And (InStr(RichTextBox1.Lines(i), "     ") = 0 And InStr(RichTextBox1.Lines(i), "°") = 0) Then
                    MsgBox(mnu(54))
                    Exit Sub
                End If
            Next
            For i As Integer = 0 To RichTextBox1.Lines.Length - 1
                If i >= lst And i <= ls And Not InStr(RichTextBox1.Lines(i), "Tempo:") = 1 And Not InStr(RichTextBox1.Lines(i), "Wait»:") = 1 And Not InStr(RichTextBox1.Lines(i), "Rate»:") = 1 Then
                    ' Each line is replaced by pasting " " plus the line over a selection of that
                    ' line, so the clipboard ends up holding the last line pasted.
                    Clipboard.SetDataObject(" " & Mid$(RichTextBox1.Lines(i), 1, Len(RichTextBox1.Lines(i))))
                    RichTextBox1.SelectionStart = RichTextBox1.GetFirstCharIndexFromLine(i)
                    RichTextBox1.SelectionLength = Len(RichTextBox1.Lines(i))
                    RichTextBox1.Paste()
                    ' The selection length grows by one for each prefixed line, but on the first
                    ' line with Sel above 1 the start shifts by one instead. Example: Sel 10 and
                    ' Sel2 20 across three prefixed lines give Sel 11 and Sel2 22.
                    If i = lst And Sel > 1 Then Sel += 1
                    Sel2 += 1
                    If i = lst And Sel > 1 Then Sel2 -= 1
                End If
            Next
            RichTextBox1.SelectionStart = Sel
            RichTextBox1.SelectionLength = Sel2
        End If
    End Sub

    ''' <summary>
    ''' Rewrites IniFile with the section whose header line equals IniMainData, followed by
    ''' whichever of Inidata1 to Inidata3 are non-empty. Callers set these fields first, and
    ''' IniMainData is cleared at the end. The old file is moved to a temporary file in usermap and
    ''' copied back line by line.
    ''' </summary>
    Public Sub WriteIniFile()
        Dim TextLine As String
        Dim SR As StreamReader
        Dim SW As StreamWriter
        ' A leftover temporary file would make File.Move fail, so it is deleted first.
        If File.Exists(usermap & "\$$$.$$$") = True Then File.Delete(usermap & "\$$$.$$$")
        File.Move(IniFile, usermap & "\$$$.$$$")
        TextLine = ""
        SR = New StreamReader(usermap & "\$$$.$$$", System.Text.Encoding.UTF8)
        SW = New StreamWriter(IniFile, False, System.Text.Encoding.UTF8)
        Dim Found As Boolean = False
        Dim EndOfIni As Boolean = False
        While SR.Peek <> -1
            TextLine = SR.ReadLine()
            ' At the header, one old line is read past for each new non-empty value, and the new
            ' section is written in their place.
            If TextLine = IniMainData Then
                Found = True
                EndOfIni = True
                If Inidata1 <> "" Then TextLine = SR.ReadLine()
                If Inidata2 <> "" Then TextLine = SR.ReadLine()
                If Inidata3 <> "" Then TextLine = SR.ReadLine()
                SW.WriteLine(IniMainData)
                If Inidata1 <> "" Then SW.WriteLine(Inidata1)
                If Inidata2 <> "" Then SW.WriteLine(Inidata2)
                If Inidata3 <> "" Then SW.WriteLine(Inidata3)
            End If
            ' After a header match EndOfIni stays True, which suppresses old lines until a line
            ' starting with "<" begins another section. Example: "<A>","x","<B>","y" with
            ' IniMainData "<A>" and Inidata1 "z" becomes "<A>","z","<B>","y". Empty lines are
            ' dropped everywhere.
            If InStr(TextLine, "<") = 1 Then EndOfIni = False
            If Not EndOfIni And TextLine <> "" Then SW.WriteLine(TextLine)
        End While
        ' If no header matched, the section is appended at the end of the file.
        If Found = False Then
            SW.WriteLine(IniMainData)
            If Inidata1 <> "" Then SW.WriteLine(Inidata1)
            If Inidata2 <> "" Then SW.WriteLine(Inidata2)
            If Inidata3 <> "" Then SW.WriteLine(Inidata3)
        End If
        ' Both streams are closed before the temporary file is deleted, because the reader still
        ' holds it open until then.
        SR.Close()
        SW.Close()
        File.Delete(usermap & "\$$$.$$$")
        IniMainData = ""
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Runs only while the player has media in some open state.
        If Player.openState <> WMPOpenState.wmposUndefined Then
            ' An exception is ignored. Mp3Open then stays False, as it does while the media is still
            ' opening and its duration reads 0, so the setup is tried again on the next tick.
            Try
                If Not Mp3Open Then
                    ' TrackBar2 counts whole seconds: its maximum becomes the duration and
                    ' LargeChange a tenth of it, so a 200-second track gives 20.
                    TrackBar2.Maximum = Player.currentMedia.duration
                    TrackBar2.TickFrequency = Player.currentMedia.duration
                    TrackBar2.LargeChange = TrackBar2.Maximum / 10
                    Mp3Open = Player.currentMedia.duration > 0
                End If
                ' The position is truncated to whole seconds, so 37.9 s shows as 37.
                TrackBar2.Value = CInt(Fix(Player.controls.currentPosition))
            Catch
            End Try
        End If
    End Sub
    Private Sub Player_PlayStateChange(ByVal NewState As Integer) Handles Player.PlayStateChange
        ' Reads the control's playState rather than NewState. Stopping clears the play flags,
        ' halts Timer1, rewinds TrackBar2 and shows the start image; any other state counts as
        ' playing and keeps Timer1 running.
        If Player.playState = WMPPlayState.wmppsStopped Then
            PLayerIsPlaying = False
            Mp3Open = False
            Timer1.Enabled = False
            TrackBar2.Value = 0
            StartOn = False
            Start.Image = My.Resources.Start_lang
        Else
            PLayerIsPlaying = True
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub OpenMp3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenMp3ToolStripMenuItem.Click
        OpenAudioFile()
    End Sub
    ''' <summary>
    ''' Chooses and starts an audio file. A path stored for the open lyrics file in AudioFiles.dat
    ''' is preferred. Otherwise the dialog opens in the folder saved under
    ''' "&lt;LastEditorAudioDir&gt;" in IniFile, and the newly chosen folder is saved there.
    ''' </summary>
    Private Sub OpenAudioFile()
        Dim TextLine As String
        Dim SR As StreamReader
        Mp3FileFound = False
        If File.Exists(usermap & "\AudioFiles.dat") Then
            SR = New StreamReader(usermap & "\AudioFiles.dat", System.Text.Encoding.UTF8)
            ' AudioFiles.dat holds a lyrics file path, which may be tagged "<DrumBeatFile>",
            ' followed by its audio path. Only file names are compared, ignoring case, and the
            ' line after a match is taken as the audio path. That path is used only if the file
            ' exists, and a later match overrides an earlier one.
            While SR.Peek <> -1
                TextLine = SR.ReadLine
                TextLine = TextLine.Replace("<DrumBeatFile>", "")
                If GetFileName(UCase(TextLine)) = GetFileName(UCase(FileToOpen)) Then
                    TextLine = SR.ReadLine
                    If File.Exists(TextLine) Then
                        LastMp3Dir = GetDirectoryName(TextLine)
                        Mp3FileFound = True
                        AudioFile = TextLine
                    End If
                End If
            End While
            SR.Close()
        End If

        OpenFileDialog2.Filter = "Mp3, Wav(*.MP3;*.Wav)|*.MP3;*.Wav"
        OpenFileDialog2.Title = mnu(50)
        If Mp3FileFound = False Then
            SR = New StreamReader(IniFile, System.Text.Encoding.UTF8)
            While SR.Peek <> -1
                TextLine = SR.ReadLine()
                ' The line after the tag is the folder; the last occurrence in the file wins.
                If TextLine = "<LastEditorAudioDir>" Then
                    LastMp3Dir = SR.ReadLine()
                End If
            End While
            SR.Close()
        End If
        OpenFileDialog2.AutoUpgradeEnabled = False
        OpenFileDialog2.InitialDirectory = LastMp3Dir
        ' Proposes the file name from AudioFile, which holds the stored path when one was found.
        OpenFileDialog2.FileName = GetFileName(AudioFile)
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            Mp3Filename = OpenFileDialog2.FileName
            Dim ExtensionFile As String = GetExtension(Mp3Filename)
            ' The extension is checked here as well, since the filter only limits which files the
            ' dialog lists.
            If UCase(ExtensionFile) = UCase(".MP3") Or UCase(ExtensionFile) = UCase(".WAV") Then
                ' The folder is saved only when no stored path was found.
                If Mp3FileFound = False Then
                    IniMainData = "<LastEditorAudioDir>"
                    Inidata1 = GetDirectoryName(Mp3Filename)
                    Inidata2 = ""
                    Inidata3 = ""
                    WriteIniFile()
                End If

                Mp3FileTextBox.Text = " " & GetFileName(Mp3Filename)
                Player.URL = Mp3Filename
                Player.settings.rate = 1
                Timer1.Enabled = True
                ' TrackBar1 at 5 matches rate 1, because the rate handlers compute the rate as
                ' (value + 5) / 10.
                TrackBar1.Value = 5
                ' The duration isn't known yet at this point, so Timer1 recomputes TrackBar2's
                ' range once it is.
                TrackBar2.LargeChange = CInt(Fix(TrackBar2.Maximum / 10))
                TrackBar2.Value = 0
                Player.settings.volume = TrackBar3.Value * 10
                Player.controls.play()
                ' Places TextBox2 under the player panel, TextBox1 to its right and the editor 4
                ' pixels below them. The editor loses 33 pixels only when the panel was hidden, so
                ' opening a second file doesn't shrink it again; the close handlers add the 33
                ' back.
                TextBox2.Location = New Point(0, Panel1.Location.Y + Panel1.Height)
                TextBox1.Location = New Point(TextBox2.Location.X + TextBox2.Width, TextBox2.Location.Y)
                RichTextBox1.Location = New Point(4, TextBox2.Location.Y + TextBox2.Height + 4)
                With RichTextBox1
                    If Not Panel1.Visible Then .Height = .Height - 33
                End With
                Panel1.Visible = True
                PlayerPosition = 0
                StartOn = True
                Start.Image = My.Resources.Stop_lang
                PauseToolStripMenuItem.Image = My.Resources.Pause_lang
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the mouse X over the bar to a value as X divided by width times the range, rounded and
    ''' clamped to 0 to 10. Example: X 150 on a 200-pixel bar with range 10 gives 7.5, which rounds
    ''' to 8, so the rate is (8 + 5) / 10 = 1.3.
    ''' </summary>
    Private Sub TrackBar1_MovePointer(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseDown, TrackBar1.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Errors such as an out-of-range value are skipped line by line until On Error GoTo 0.
            On Error Resume Next
            Dim Tri As Double
            Tri = (CDbl(e.X) / CDbl(TrackBar1.Width)) * (TrackBar1.Maximum - TrackBar1.Minimum)
            If Tri < 0 Then Tri = 0
            If Tri > 10 Then Tri = 10
            TrackBar1.Value = CInt(Tri)
            Player.settings.rate = (TrackBar1.Value + 5) / 10
            ' After the rate change, playback is set to the whole second shown on TrackBar2.
            Player.controls.currentPosition = TrackBar2.Value
            On Error GoTo 0
        End If
    End Sub

    ''' <summary>
    ''' The wheel steps the volume by one notch, and a value of 0 is raised to 1, so this path never
    ''' mutes. Volume is ten per notch, so 7 gives 70.
    ''' </summary>
    Private Sub TrackBar3_Mousewheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar3.MouseWheel
        On Error Resume Next
        Dim HM As HandledMouseEventArgs = DirectCast(e, HandledMouseEventArgs)
        ' Marking the event handled stops the bar's own wheel scrolling, so only the step below is
        ' applied.
        HM.Handled = True
        If e.Delta < 0 Then
            TrackBar3.Value -= 1
        Else
            TrackBar3.Value += 1
        End If
        If TrackBar3.Value = 0 Then TrackBar3.Value = 1
        Player.settings.volume = TrackBar3.Value * 10
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The wheel steps the rate bar by one notch, using the same rate formula as
    ''' TrackBar1_MovePointer.
    ''' </summary>
    Private Sub TrackBar1_Mousewheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseWheel
        On Error Resume Next
        Dim HM As HandledMouseEventArgs = DirectCast(e, HandledMouseEventArgs)
        HM.Handled = True
        If e.Delta < 0 Then
            TrackBar1.Value -= 1
        Else
            TrackBar1.Value += 1
        End If
        Player.settings.rate = (TrackBar1.Value + 5) / 10
        Player.controls.currentPosition = TrackBar2.Value
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Hovering selects the bar so that wheel input reaches it and highlights it; leaving restores
    ''' the colour and gives focus back to the editor.
    ''' </summary>
    Private Sub TrackBar1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseEnter
        TrackBar1.Select()
        TrackBar1.BackColor = Color.Snow
    End Sub
    Private Sub TrackBar2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.MouseEnter
        TrackBar2.Select()
        TrackBar2.BackColor = Color.Snow
    End Sub
    Private Sub TrackBar3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.MouseEnter
        TrackBar3.Select()
        TrackBar3.BackColor = Color.Snow
    End Sub
    Private Sub TrackBar1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseLeave
        TrackBar1.BackColor = DefaultBackColor
        RichTextBox1.Focus()
    End Sub
    Private Sub TrackBar2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.MouseLeave
        TrackBar2.BackColor = DefaultBackColor
        RichTextBox1.Focus()
    End Sub
    Private Sub TrackBar3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.MouseLeave
        TrackBar3.BackColor = DefaultBackColor
        RichTextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Seeks by wheel. Each wheel event resets T2Ticks to 0, and Timer2 then counts it up. A step
    ''' that comes after Timer2 has ticked moves 2 seconds, while quick successive steps move 6.
    ''' Backward steps happen only when there is room, for example 2 seconds back only from 2 or
    ''' more.
    ''' </summary>
    Private Sub TrackBar2_Mousewheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseWheel
        On Error Resume Next
        Dim HM As HandledMouseEventArgs = DirectCast(e, HandledMouseEventArgs)
        HM.Handled = True
        If T2Ticks > 0 Then
            If e.Delta < 0 Then
                If TrackBar2.Value > 1 Then TrackBar2.Value -= 2
            Else
                If TrackBar2.Value < TrackBar2.Maximum - 1 Then TrackBar2.Value += 2
            End If
        Else
            If e.Delta < 0 Then
                If TrackBar2.Value > 5 Then TrackBar2.Value -= 6
            Else
                If TrackBar2.Value > TrackBar2.Maximum - 5 Then
                Else
                    TrackBar2.Value += 6
                End If
            End If
        End If
        Player.controls.currentPosition = TrackBar2.Value
        ' PlayerPosition records the seek point that the repeat command returns to.
        PlayerPosition = Player.controls.currentPosition
        On Error GoTo 0
        T2Ticks = 0
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Maps mouse X to seconds the same way as TrackBar1, so X 100 on a 400-pixel bar with a
    ''' 200-second range gives 50. Before playback is started (StartOn False), every click seeks to
    ''' 0.
    ''' </summary>
    Private Sub TrackBar2_MovePointer(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseDown, TrackBar2.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            On Error Resume Next
            Dim TC As Double
            TC = (CDbl(e.X) / CDbl(TrackBar2.Width)) * (TrackBar2.Maximum - TrackBar2.Minimum)
            If StartOn = False Then TC = 0
            If TC < 0 Then TC = 0
            If TC > TrackBar2.Maximum Then TC = TrackBar2.Maximum
            TrackBar2.Value = CInt(TC)
            Player.controls.currentPosition = TrackBar2.Value
            PlayerPosition = Player.controls.currentPosition
            On Error GoTo 0
        End If
    End Sub

    ''' <summary>
    ''' Uses the same mapping as TrackBar1, then sets the volume at ten per notch with a floor of
    ''' 10.
    ''' </summary>
    Private Sub TrackBar3_MovePointer(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar3.MouseDown, TrackBar3.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            On Error Resume Next
            Dim TriT As Double = (CDbl(e.X) / CDbl(TrackBar3.Width)) * (TrackBar3.Maximum - TrackBar3.Minimum)
            If TriT < 0 Then TriT = 0
            If TriT > 10 Then TriT = 10
            TrackBar3.Value = CInt(TriT)
            If TrackBar3.Value = 0 Then TrackBar3.Value = 1
            Player.settings.volume = TrackBar3.Value * 10
            On Error GoTo 0
        End If
    End Sub

    ''' <summary>
    ''' Closes the player. If the panel was shown, it hides the panel, moves both text boxes up
    ''' under the menu strip and gives the editor back the 33 pixels taken in OpenAudioFile. The
    ''' visibility check keeps repeated closes from growing the editor.
    ''' </summary>
    Private Sub SluitMp3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SluitMp3ToolStripMenuItem.Click
        Player.close()
        If Not Panel1.Visible Then Exit Sub
        Panel1.Visible = False
        TextBox1.Location = New Point(TextBox1.Location.X, MenuStrip1.Height)
        TextBox2.Location = New Point(TextBox2.Location.X, MenuStrip1.Height)
        RichTextBox1.Location = New Point(4, TextBox2.Location.Y + TextBox2.Height + 4)
        With RichTextBox1
            .Height = .Height + 33
        End With
    End Sub

    Private Sub OpenMp3ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenMp3ToolStripMenuItem1.Click
        OpenAudioFile()
    End Sub

    ''' <summary>
    ''' Does the same as SluitMp3ToolStripMenuItem_Click, for the other menu.
    ''' </summary>
    Private Sub SluitMp3SpelerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SluitMp3SpelerToolStripMenuItem.Click
        Player.close()
        If Not Panel1.Visible Then Exit Sub
        Panel1.Visible = False
        TextBox1.Location = New Point(TextBox1.Location.X, MenuStrip1.Height)
        TextBox2.Location = New Point(TextBox2.Location.X, MenuStrip1.Height)
        RichTextBox1.Location = New Point(4, TextBox2.Location.Y + TextBox2.Height + 4)
        With RichTextBox1
            .Height = .Height + 33
        End With
    End Sub

    Private Sub OngedaanMakenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OngedaanMakenToolStripMenuItem.Click
        RichTextBox1.Undo()
    End Sub

    Private Sub OngedaanMakenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OngedaanMakenToolStripMenuItem1.Click
        RichTextBox1.Undo()
    End Sub

    ''' <summary>
    ''' Steps back 10 seconds, or goes to 0 within the first 9 seconds. Example: 25.7 s becomes 15.7
    ''' s and the bar shows 15. Only the 10-second step updates PlayerPosition.
    ''' </summary>
    Private Sub Min10Sec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Min10Sec.Click
        If Player.controls.currentPosition > 9 Then
            Player.controls.currentPosition -= 10
            PlayerPosition = Player.controls.currentPosition
            TrackBar2.Value = CInt(Fix(Player.controls.currentPosition))
        Else
            Player.controls.currentPosition = 0
            TrackBar2.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Steps forward 10 seconds, but within the last 10 seconds it wraps to the start instead.
    ''' Example: at 175 s of a 180-second track it goes to 0.
    ''' </summary>
    Private Sub Plus10SecToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Plus10SecToolStripMenuItem.Click
        If Player.controls.currentPosition < Player.currentMedia.duration - 10 Then
            Player.controls.currentPosition += 10
            PlayerPosition = Player.controls.currentPosition
            TrackBar2.Value = CInt(Fix(Player.controls.currentPosition))
        Else
            Player.controls.currentPosition = 0
            TrackBar2.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Replays from PlayerPosition, which is the last seek, resume or start point, and clears any
    ''' pause.
    ''' </summary>
    Private Sub HerhaalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HerhaalToolStripMenuItem.Click
        Player.controls.currentPosition = PlayerPosition
        TrackBar2.Value = PlayerPosition
        Player.controls.play()
        StartOn = True
        Start.Image = My.Resources.Stop_lang
        PauseToolStripMenuItem.Image = My.Resources.Pause_lang
        PausePressed = False
    End Sub

    ''' <summary>
    ''' Acts only after playback was started. The first click pauses; the second resumes and records
    ''' the resume point in PlayerPosition for the repeat command.
    ''' </summary>
    Private Sub PauseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PauseToolStripMenuItem.Click
        If StartOn Then
            If Not PausePressed Then
                PauseToolStripMenuItem.Image = My.Resources.Restart_lang
                Player.controls.pause()
                PausePressed = True
            Else
                PauseToolStripMenuItem.Image = My.Resources.Pause_lang
                PlayerPosition = Player.controls.currentPosition
                Player.controls.play()
                PausePressed = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always rewinds to 0 and clears the pause, then stops if playing or starts from the beginning
    ''' otherwise. PLayerIsPlaying is kept up to date by Player_PlayStateChange.
    ''' </summary>
    Private Sub Start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Start.Click
        PauseToolStripMenuItem.Image = My.Resources.Pause_lang
        Player.controls.currentPosition = 0
        PlayerPosition = 0
        TrackBar2.Value = 0
        PausePressed = False
        If PLayerIsPlaying Then
            Player.controls.stop()
            StartOn = False
            Start.Image = My.Resources.Start_lang
            Mp3Open = True
        Else
            Player.controls.play()
            StartOn = True
            Start.Image = My.Resources.Stop_lang
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks after a wheel seek. The second tick disables the timer and leaves T2Ticks at 2
    ''' until the next wheel event resets it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        If T2Ticks > 0 Then Timer2.Enabled = False
        T2Ticks += 1
    End Sub

    Private Sub MargeAanSelectieToevoegenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MargeAanSelectieToevoegenToolStripMenuItem.Click
        MakeSpaces()
    End Sub

    Private Sub MargeAanSelectieToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MargeAanSelectieToolStripMenuItem.Click
        MakeSpaces()
    End Sub

    Private Sub TitelOnderlijnenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TitelOnderlijnenToolStripMenuItem1.Click
        Onderlijnen()
    End Sub

    Private Sub TitelOnderlijnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TitelOnderlijnenToolStripMenuItem.Click
        Onderlijnen()
    End Sub

    ''' <summary>
    ''' Underlines the first non-blank line with "¯" on a new line below it and rebuilds the editor
    ''' text. A first line made only of spaces is removed.
    ''' </summary>
    Public Sub Onderlijnen()
        ' Only spaces count as blank here.
        If RichTextBox1.Lines.Length = 0 Or RichTextBox1.Text.Trim(" "c) = "" Then Exit Sub
        ' LockWindowUpdate freezes painting while the text is rebuilt and is released with a zero
        ' handle at the end.
        LockWindowUpdate(Handle)
        Dim TitleDown(RichTextBox1.Lines.Length - 1) As String
        Dim Regels As Integer = RichTextBox1.Lines.Length - 1
        Dim TextFound As Boolean = False
        Dim EmptyLine1 As Boolean = True
        Dim lengte As Integer
        Dim NewRegel As String
        Dim MarkerFound As Boolean
        For i As Integer = 0 To RichTextBox1.Lines(0).Length - 1
            If RichTextBox1.Lines(0).Chars(i) <> " " Then EmptyLine1 = False
        Next
        If EmptyLine1 Then
            ' Regels is the index of the last line of TitleDown that gets written back.
            Regels = Regels - 1
            For i As Integer = 1 To RichTextBox1.Lines.Length - 1
                TitleDown(i - 1) = RichTextBox1.Lines(i)
            Next
        Else
            For i As Integer = 0 To RichTextBox1.Lines.Length - 1
                TitleDown(i) = RichTextBox1.Lines(i)
            Next
        End If
        lengte = TitleDown(0).Length
        NewRegel = ""
        RichTextBox1.Text = ""
        MarkerFound = False
        ' Leading spaces stay spaces, and every character from the first non-space on becomes "¯".
        ' Once a "*" appears in the last three positions, the title's own characters are copied
        ' from there on. Example: "  Title *" gives "  ¯¯¯¯¯¯*".
        For i As Integer = 0 To TitleDown(0).Length - 1
            If i > TitleDown(0).Length - 4 And TitleDown(0).Chars(i) = "*" Then MarkerFound = True
            If Not MarkerFound Then
                If TitleDown(0).Chars(i) <> " " Or TextFound Then
                    TextFound = True
                    NewRegel = NewRegel.Insert(i, "¯")
                Else
                    NewRegel = NewRegel.Insert(i, " ")
                End If
            Else
                NewRegel = NewRegel.Insert(i, TitleDown(0).Chars(i))
            End If
        Next
        RichTextBox1.AppendText(TitleDown(0) & vbCrLf)
        RichTextBox1.AppendText(NewRegel)
        EmptyLine1 = True
        If Regels > 0 Then
            For i As Integer = 0 To TitleDown(1).Length - 1
                If TitleDown(1).Chars(i) <> " " Then EmptyLine1 = False
            Next
        End If
        If Regels > 0 Then
            For i As Integer = 1 To Regels
                ' The old second line is dropped if it already holds "¯" or is blank, so running
                ' the command again doesn't stack underlines.
                If i = 1 And InStr(TitleDown(1), "¯") = 0 And Not EmptyLine1 Then
                    RichTextBox1.AppendText(vbCrLf & TitleDown(i))
                End If
                If i > 1 Then RichTextBox1.AppendText(vbCrLf & TitleDown(i))
            Next
        Else
            ' When there is only a title, a line break follows the underline.
            RichTextBox1.AppendText(vbCrLf)
        End If
        ' Leaves the caret at the end of the title line.
        RichTextBox1.SelectionStart = lengte
        LockWindowUpdate(CType(0, IntPtr))
    End Sub

    ''' <summary>
    ''' Clears the shared lines buffer for indices 0 to 2000 and copies each editor line into it
    ''' with every tab expanded to three spaces. It also sets TextisChanged1 when any tab was found
    ''' and sets TL to the last line index, all before FormatToLyr runs.
    ''' </summary>
    Private Sub AkkoordenTussenHaakjesConverterenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AkkoordenTussenHaakjesConverterenToolStripMenuItem.Click
        LockWindowUpdate(Handle)
        For i As Integer = 0 To 2000
            lines(i) = ""
        Next
        For i As Integer = 0 To RichTextBox1.Lines.Length - 1
            lines(i) = RichTextBox1.Lines(i)
            ' Replace removes every tab at once, so the loop body runs once for each line that has
            ' tabs.
            While 0 < InStr(lines(i), vbTab)
                TextisChanged1 = True
                lines(i) = lines(i).Replace(vbTab, "   ")
            End While
        Next
        TL = RichTextBox1.Lines.Length - 1
        FormatToLyr()
        RichTextBox1.SelectionStart = 0
        Me.ResumeLayout()
        LockWindowUpdate(CType(0, IntPtr))
    End Sub

    Private Sub AkkoordenTussenHaakjesConverterenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AkkoordenTussenHaakjesConverterenToolStripMenuItem1.Click
        ' Delegates to the other menu item's handler.
        AkkoordenTussenHaakjesConverterenToolStripMenuItem.PerformClick()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
