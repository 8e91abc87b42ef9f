' Handles this part of the Scroller form: the lyric scrolling loop, audio position and
' repeat-pause settings, speed and chord options, the chord picture folder and copying, and hiding
' the mouse cursor. Scrolling runs on a background thread that marshals each one-pixel step to the
' UI thread through Invoke, until a line holding MsgEnd reaches the bottom or an error occurs.
' Settings handlers fill the shared IniMainData and IniData1 to IniData3 fields and then call
' WriteIniFile, and most then call OpenLyr or ResetLyric. Timer2 is stopped around dialogs and
' restarted only when AlwaysVisible is set. MouseHideTimer, MouseVisible and VerbergCursor
' together decide when the cursor is shown or hidden.
Imports System.IO
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    Private Sub SetPauseInBetweenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPauseInBetweenToolStripMenuItem.Click
        'pausetijd tussen repeats
        MenuClicked = True
        ' Timer2_Tick calls Activate, so it is stopped while Dialog7 is modal and the form does
        ' not keep pulling focus away from the dialog.
        Timer2.Stop()
        Dialog7.ShowDialog()
        Dialog7.Dispose()
        ' WriteIniFile takes no arguments, so the key and up to three values are placed in these
        ' shared fields just before the call; unused values are cleared so nothing from an earlier
        ' write is carried over.
        IniMainData = "<RepeatPause>"
        IniData1 = CStr(RepeatPause)
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        If AudioRepeat.Enabled Then
            ' When a repeat is running, playback jumps back to BeginPoint and the countdown
            ' restarts with the new pause (seconds, two 500 ms ticks each), so the change takes
            ' effect at once.
            Player.controls.currentPosition = BeginPoint
            RepeatTick = RepeatPause * 2
            AudioRepeat.Stop()
            AudioRepeat.Start()
        End If
        If AlwaysVisible Then Timer2.Start()
    End Sub

    ''' <summary>
    ''' Switches the tempo menu into an audio position readout: the tempo items are hidden, both
    ''' audio timers are stopped, and the position is shown as a whole percentage of the track.
    ''' </summary>
    Private Sub ScrollAudioAndSelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollAudioAndSelectToolStripMenuItem.Click
        'selecteren om tempo te instellen in audio
        NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Visible = False
        HuidigTempoOpslaanToolStripMenuItem.Visible = False
        AfspeelsnelheidToolStripMenuItem.Visible = False
        MenuClicked = False
        AudioPosition.Stop()
        AudioRepeat.Stop()
        WheelScrolled = False
        TempoToolStripMenuItem.Text = "Audio Position"
        ' When nothing is playing, the readout shows "00" and AudioPosition stays stopped. The
        ' scrolling and begin-point flags are still set, so both paths leave the same state.
        If Player.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
            TempoAandidingToolStripMenuItem1.Text = "00"
            ScrollingOff = True
            TakeBeginPoint = True
            Exit Sub
        End If
        AudioPosition.Start()
        ' Fix drops the fraction, so 45 s into a 180 s track gives 25 and 9 s gives 5, which the
        ' next line pads to "05" so the readout always has at least two digits.
        TempoAandidingToolStripMenuItem1.Text = Fix(Player.controls.currentPosition * 100 / Player.currentMedia.duration)
        If Len(TempoAandidingToolStripMenuItem1.Text) = 1 Then TempoAandidingToolStripMenuItem1.Text = "0" & TempoAandidingToolStripMenuItem1.Text
        ScrollingOff = True
        TakeBeginPoint = True
    End Sub

    ''' <summary>
    ''' Repeats the percentage calculation from ScrollAudioAndSelect on every tick, so the readout
    ''' follows playback until the timer is stopped.
    ''' </summary>
    Private Sub AudioPosition_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioPosition.Tick
        TempoAandidingToolStripMenuItem1.Text = Fix(Player.controls.currentPosition * 100 / Player.currentMedia.duration)
        If Len(TempoAandidingToolStripMenuItem1.Text) = 1 Then TempoAandidingToolStripMenuItem1.Text = "0" & TempoAandidingToolStripMenuItem1.Text
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    ''' <summary>
    ''' Runs on the background thread created by ScrollTimerStart and loops until ScrollTimerEnabled
    ''' is cleared, which UpdateScreen does at the end marker or on an error.
    ''' </summary>
    Sub Scrolltimer()
        'deze thread controleert het rollen van de lyric over het beeld
        While ScrollTimerEnabled
            ' The empty loop is a busy-wait delay of ScrollTime iterations, so the time between
            ' steps comes from the count computed in ScrollTimerStart, not from a timer.
            For Pass As Double = 1 To ScrollTime
            Next
            ' Invoke runs UpdateScreen on the UI thread, because the RichTextBox can only be
            ' changed there; any exception from the call is swallowed and the loop goes on.
            Try
                Invoke(New UpdateScreenDelegate(AddressOf UpdateScreen))
            Catch
            End Try
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Moves the lyric up one pixel per call and finds the line at the bottom of the view, to
    ''' update the lines-left counter and detect the end of the lyric.
    ''' </summary>
    Sub UpdateScreen()
        'dit scherm toont de text in het beeld verplaatst
        Try
            ' Growing the height by one while raising Top by one keeps the bottom edge fixed while
            ' the text moves up. The limit sits just below Integer.MaxValue (2147483647), so the
            ' height cannot overflow.
            If RichTextBox1.Height < 2147483600 Then
                RichTextBox1.Height += 1
                RichTextBox1.Top -= 1
                Application.DoEvents()
            End If
            ' Samples a point 2 * FM above the box's bottom edge at horizontal position x; the
            ' character there gives the line index now in view.
            y = (RichTextBox1.Height - (2 * FM))
            CharIndex = RichTextBox1.GetCharIndexFromPosition(New Point(x, y))
            Lnum = RichTextBox1.GetLineFromCharIndex(CharIndex)
            ' Lines left equals Tlines minus the current line, for example 40 - 12 shows 28.
            TeGaanToolStripMenuItem.Text = CStr(Tlines - Lnum)
            ' A line that contains MsgEnd ends the scroll. Clearing ScrollTimerEnabled lets the
            ' Scrolltimer loop exit, and the drum or audio fade-out starts only when fade-out is
            ' allowed and the player or drum is running.
            If InStr(RichTextBox1.Lines(Lnum), MsgEnd) > 0 Then
                ScrollTimerEnabled = False
                EndScrolling = True
                If Not NoFadeOut And (PlayerOn Or DrumPlays) Then FadeDrumOut.Start()
                Exit Sub
            End If
        Catch
            ' Any error, such as a line index out of range, stops scrolling and clears EndControle
            ' instead of ending in the normal way.
            ScrollTimerEnabled = False
            EndControle = False
        End Try
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Computes the busy-wait count for Scrolltimer and starts it on a high-priority background
    ''' thread. The early exit prevents a second thread while one is already scrolling.
    ''' </summary>
    Sub ScrollTimerStart()
        'roltijden berekenen
        If ScrollTimerEnabled Then Exit Sub
        ' On more than one core the multiplier depends on ScrCycles: with ScrCycles 1000 the
        ' divisor is 87.8 - 2101 * 0.0235 = 38.43, giving about 1000 * TempInterval * 26.02. With
        ' ScrCycles 3101 the divisor is 87.8, giving about 3101 * TempInterval * 35.32. A single
        ' core uses a fixed factor of 13.5.
        If CPUCores > 1 Then ScrollTime = ScrCycles * TempInterval * (ScrCycles / (87.8 - (3101 - ScrCycles) * 0.0235)) Else ScrollTime = ScrCycles * TempInterval * 13.5
        ScrollTimerEnabled = True
        Dim SCroll As New Threading.Thread(AddressOf Scrolltimer)
        SCroll.Priority = Threading.ThreadPriority.Highest
        ' As a background thread it does not keep the process alive when the form closes.
        SCroll.IsBackground = True
        SCroll.Start()
    End Sub

    ''' <summary>
    ''' Turns speed correction on, saves it under &lt;SpeedCorrection&gt;, and calls OpenLyr so the
    ''' open lyric is processed with the new setting. The Off handler below mirrors it.
    ''' </summary>
    Private Sub OnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnToolStripMenuItem.Click
        SpeedCorOff = False
        OnToolStripMenuItem.BackColor = Color.Aqua
        OffToolStripMenuItem1.BackColor = Color.WhiteSmoke
        IniMainData = "<SpeedCorrection>"
        IniData1 = "On"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        OpenLyr()
    End Sub

    Private Sub OffToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffToolStripMenuItem1.Click
        SpeedCorOff = True
        OnToolStripMenuItem.BackColor = Color.WhiteSmoke
        OffToolStripMenuItem1.BackColor = Color.Aqua
        IniMainData = "<SpeedCorrection>"
        IniData1 = "Off"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Stores the value now shown in the tempo readout in the lyric file under the "Tempo:" key.
    ''' DataOpslaanInLyric takes its input from the SaveData and InvoerData fields.
    ''' </summary>
    Private Sub HuidigTempoOpslaanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HuidigTempoOpslaanToolStripMenuItem.Click
        'tempo opslaan in lyric bestand
        SaveData = TempoAandidingToolStripMenuItem1.Text
        InvoerData = "Tempo:"
        DataOpslaanInLyric()
    End Sub

    ''' <summary>
    ''' Asks for the general speed until a valid value is entered or the input is abandoned.
    ''' Negative or non-numeric input leaves without saving, while numbers outside 25 to 500 show an
    ''' error and ask again.
    ''' </summary>
    Private Sub AlgemeneSnelheidToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlgemeneSnelheidToolStripMenuItem.Click
        'algemeen in te stellen snelheid
        TopMost = False
        Timer2.Stop()
        KupPressed = False
        Dim SpeedInput As String = ""
        Dim ret As Boolean = False
        While ret = False
            Try
                SpeedInput = ""
                SpeedInput = InputBox(Mnu(111) & vbCrLf & Mnu(65), , GeneralSpeed)
                If Val(SpeedInput) < 0 Or IsNumeric(SpeedInput) = False Then
                    If AlwaysVisible Then Timer2.Start()
                    Exit Sub
                End If
                ' Accepted speeds are above 24 and below 501. The stored setting is speed squared
                ' over 100, so 100 stays 100, 50 becomes 25, 200 becomes 400 and 25 becomes 6
                ' after CInt.
                If Val(SpeedInput) > 24 And Val(SpeedInput) < 501 Then
                    GeneralSpeed = CInt(Val(SpeedInput))
                    AlgemeneSnelheidToolStripMenuItem.Text = Mnu(111) & " =   " & CStr(GeneralSpeed)
                    GeneralspeedSetting = CInt(GeneralSpeed * GeneralSpeed / 100)
                    ret = True
                Else
                    SetMouseVisible()
                    MsgBox(Mnu(111) & vbCrLf & Mnu(42), vbCritical)
                    VerbergCursor = Mvisible
                End If
            Catch
                SetMouseVisible()
                MsgBox(Mnu(111) & vbCrLf & Mnu(42), vbCritical)
                VerbergCursor = Mvisible
            End Try
            ' DoEvents lets the form repaint between prompts while this handler keeps looping.
            Application.DoEvents()
        End While
        IniMainData = "<GeneralSpeed>"
        IniData1 = CStr(GeneralSpeed)
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        If AlwaysVisible Then Timer2.Start()
        ' ResetLyric runs after the ini write and the Timer2 restart, so the new speed is already
        ' saved when the lyric is reset.
        ResetLyric()
    End Sub

    ''' <summary>
    ''' Brings the form back to the front on each tick, which keeps it in view while AlwaysVisible
    ''' is set.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Activate()
    End Sub

    ''' <summary>
    ''' Opens the search window non-modally. It receives the folder of the current lyric file and
    ''' the menu language, and FromZoeken marks that it was opened from this menu.
    ''' </summary>
    Private Sub ZoekenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoekenToolStripMenuItem.Click
        ZoekenVenster.CommandText = IO.Path.GetDirectoryName(FileToOpen)
        ZoekenVenster.FromZoeken = True
        ZoekenVenster.CommandMenuTaal = MenuTaal
        SetMouseVisible()
        ZoekenVenster.Show()
    End Sub

    ''' <summary>
    ''' A right-click on Play, Pause or Stop while an mp3 is linked triggers the unlink item's click
    ''' handler; a left click is not handled here.
    ''' </summary>
    Private Sub PlayToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PlayToolStripMenuItem.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right And Mp3File <> "" Then Mp3bestandOntkoppelen.PerformClick()
    End Sub

    Private Sub PauzeToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PauzeToolStripMenuItem.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right And Mp3File <> "" Then Mp3bestandOntkoppelen.PerformClick()
    End Sub

    Private Sub StopToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StopToolStripMenuItem.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right And Mp3File <> "" Then Mp3bestandOntkoppelen.PerformClick()
    End Sub

    ''' <summary>
    ''' Turns the chord conversion on, saves it under its ini key, and reopens the lyric through
    ''' OpenLyr so the chords are converted again; the Off handler below does the reverse.
    ''' </summary>
    Private Sub AanToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanToolStripMenuItem5.Click
        ChangeAtoB = True
        AanToolStripMenuItem5.BackColor = Color.Aqua
        UitToolStripMenuItem5.BackColor = Color.GhostWhite
        IniMainData = "<Change # chords to general used chords>"
        IniData1 = "On"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        OpenLyr()
    End Sub

    Private Sub UitToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitToolStripMenuItem5.Click
        ChangeAtoB = False
        AanToolStripMenuItem5.BackColor = Color.GhostWhite
        UitToolStripMenuItem5.BackColor = Color.Aqua
        IniMainData = "<Change # chords to general used chords>"
        IniData1 = "Off"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Switches to text only. The instrument buttons are reset, the chord picture menus are hidden,
    ''' and the 25 chord picture controls ChordPic(0) to ChordPic(24) are removed from the form
    ''' before OpenLyr reloads.
    ''' </summary>
    Private Sub TextOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOnlyToolStripMenuItem.Click
        TextOnlyToolStripMenuItem.BackColor = Color.Aqua
        GitaarToolStripMenuItem.BackColor = SystemColors.Control
        Banjo5StringToolStripMenuItem.BackColor = SystemColors.Control
        Banjo4StringToolStripMenuItem.BackColor = SystemColors.Control
        UkeleleToolStripMenuItem.BackColor = SystemColors.Control
        MandolineToolStripMenuItem.BackColor = SystemColors.Control
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = False
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = False
        Text = "LyricsTextScroller - " & Mnu(147)
        Instrument = "TextOnly"
        ' The picture folder still points at the user's Guitar chords folder, which is created if
        ' it is missing, even though no pictures are shown in text-only mode.
        PicTureMap = UserMap & "\Chords\Guitar\"
        If Directory.Exists(PicTureMap) = False Then
            Directory.CreateDirectory(PicTureMap)
        End If
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = True
        ShowPics = False
        For pic As Integer = 0 To 24
            Controls.Remove(ChordPic(pic))
        Next
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Once a lyric has been read, any selection outside position 0 is reset so no caret or
    ''' highlight appears in the scrolling text. BlockSelchange turns this off.
    ''' </summary>
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        If BlockSelchange = False And LyrRead = True AndAlso RichTextBox1.SelectionStart <> 0 Then RichTextBox1.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' One-shot timer: clears the wheel-down flag once and stops itself.
    ''' </summary>
    Private Sub MouseWheelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseWheelTimer.Tick
        MouseWheelIsDown = False
        MouseWheelTimer.Stop()
    End Sub

    ''' <summary>
    ''' Remembers whether the folder-name item was visible, then shows it and clicks it. If the user
    ''' answers No in that handler, the remembered visibility is restored.
    ''' </summary>
    Private Sub DefaultFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultFolderToolStripMenuItem.Click
        StandaarName = DefaultFolderNameToolStripMenuItem.Visible
        DefaultFolderNameToolStripMenuItem.Visible = True
        DefaultFolderNameToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DefaultFolderNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultFolderNameToolStripMenuItem.Click
        DefaultFolderNameToolStripMenuItem.Visible = False
        SetMouseVisible()
        Dim Ask = CStr(MsgBox(Mnu(163), vbYesNo))
        If Ask <> vbYes Then
            DefaultFolderNameToolStripMenuItem.Visible = StandaarName
            Exit Sub
        End If
        ' The active picture path includes the current instrument, but the ini file gets only the
        ' base LyricsTextScroller folder.
        PicTureMap = localdir & "\LyricsTextScroller\Chords\" & Instrument & "\"
        IniMainData = "<PictureFolder>"
        IniData1 = localdir & "\LyricsTextScroller"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        ' The menu shows the path before the extra separator is appended. The choice is marked by
        ' colouring the Default item and clearing the chosen-folder text.
        DefaultFolderNameToolStripMenuItem.Text = PicTureMap
        PicTureMap &= "\"
        DefaultFolderNameToolStripMenuItem.Visible = True
        ChoosenFolderNameToolStripMenuItem.Visible = False
        DefaultFolderToolStripMenuItem.BackColor = Color.Aqua
        SelectFolderToolStripMenuItem.BackColor = Color.WhiteSmoke
        ChoosenFolderNameToolStripMenuItem.Text = ""
        MsgBox(Mnu(149) & vbCrLf & localdir & "\LyricsTextScroller\Chords")
        VerbergCursor = Mvisible
    End Sub

    ''' <summary>
    ''' Uses the same show, remember and click pattern as DefaultFolderToolStripMenuItem_Click, with
    ''' ChoosenName holding the previous visibility.
    ''' </summary>
    Private Sub SelectFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectFolderToolStripMenuItem.Click
        ChoosenName = ChoosenFolderNameToolStripMenuItem.Visible
        ChoosenFolderNameToolStripMenuItem.Visible = True
        ChoosenFolderNameToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ChoosenFolderNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChoosenFolderNameToolStripMenuItem.Click
        SetMouseVisible()
        ChoosenFolderNameToolStripMenuItem.Visible = False
        Dim Ask = CStr(MsgBox(Mnu(150), vbYesNo))
        If Ask <> vbYes Then
            ChoosenFolderNameToolStripMenuItem.Visible = ChoosenName
            Exit Sub
        End If
        Dim fbd As New FolderBrowserDialog()
        Dim SNaam As String
        SNaam = ""
        fbd.ShowNewFolderButton = True
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Picking the folder that is already in use only shows a message and copies nothing.
            If ChoosenFolderNameToolStripMenuItem.Text = fbd.SelectedPath & "\" Then
                MsgBox(Mnu(162))
                GoTo Einde
            End If

            Ask = CStr(MsgBox(Mnu(153) & vbCrLf & fbd.SelectedPath, vbYesNo))
            If Ask <> vbYes Then
                GoTo Einde
            Else
                SNaam = fbd.SelectedPath
                StopCopy = False
                ' Instruments are copied one after another. When DoCopy sets StopCopy, the rest
                ' are skipped, and so are the ini write and the menu update.
                If Directory.Exists(SNaam & "\Chords\Guitar") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Guitar")
                End If
                CopyToFolder = SNaam & "\Chords\Guitar\"
                CopyFromFolder = AkkoordenMap & "\Guitar"
                CopyIntrumentName = "Guitar"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Keyboard") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Keyboard")
                End If
                CopyToFolder = SNaam & "\Chords\Keyboard\"
                CopyFromFolder = AkkoordenMap & "\Keyboard"
                CopyIntrumentName = "Keyboard"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Banjo") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Banjo")
                End If
                CopyToFolder = SNaam & "\Chords\Banjo\"
                CopyFromFolder = AkkoordenMap & "\Banjo"
                CopyIntrumentName = "Banjo"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Banjo_5-Str") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Banjo_5-Str")
                End If
                CopyToFolder = SNaam & "\Chords\Banjo_5-Str\"
                CopyFromFolder = AkkoordenMap & "\Banjo_5-Str"
                CopyIntrumentName = "Banjo_5-Str"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Bouzouki") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Bouzouki")
                End If
                CopyToFolder = SNaam & "\Chords\Bouzouki\"
                CopyFromFolder = AkkoordenMap & "\Bouzouki"
                CopyIntrumentName = "Bouzouki"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Mandola\") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Mandola")
                End If
                CopyToFolder = SNaam & "\Chords\Mandola\"
                CopyFromFolder = AkkoordenMap & "\Mandola"
                CopyIntrumentName = "Mandola"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Mandolin") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Mandolin")
                End If
                CopyToFolder = SNaam & "\Chords\Mandolin\"
                CopyFromFolder = AkkoordenMap & "\Mandolin"
                CopyIntrumentName = "Mandolin"
                DoCopy()
                If StopCopy Then GoTo Einde
                If Directory.Exists(SNaam & "\Chords\Ukulele") = False Then
                    Directory.CreateDirectory(SNaam & "\Chords\Ukulele")
                End If
                CopyToFolder = SNaam & "\Chords\Ukulele\"
                CopyFromFolder = AkkoordenMap & "\Ukulele"
                CopyIntrumentName = "Ukulele"
                DoCopy()
                If StopCopy Then GoTo Einde
                ' The ini file gets the chosen base folder with a trailing separator; the active
                ' path then gets Chords and the current instrument appended.
                PicTureMap = SNaam & "\"
                'opslaan in Ini bestand
                IniMainData = "<PictureFolder>"
                IniData1 = PicTureMap
                IniData2 = ""
                IniData3 = ""
                WriteIniFile()
                DefaultFolderNameToolStripMenuItem.Visible = False
                ChoosenFolderNameToolStripMenuItem.Visible = True
                ChoosenFolderNameToolStripMenuItem.Text = PicTureMap
                PicTureMap &= "\Chords\" & Instrument & "\"
                DefaultFolderToolStripMenuItem.BackColor = Color.WhiteSmoke
                SelectFolderToolStripMenuItem.BackColor = Color.Aqua
                fbd.Dispose()
                MsgBox(Mnu(149) & vbCrLf & SNaam & "\Chords")
            End If
        End If
        ' Reached only after a completed copy or a cancelled folder dialog. Every GoTo Einde jump
        ' skips restoring VerbergCursor and starting the hide timer.
        VerbergCursor = Mvisible
        If VerbergCursor Then MouseHideTimer.Start()
        Application.DoEvents()
Einde:
        fbd.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the cursor only when MouseVisible says it is shown, and keeps the flag in step with
    ''' it.
    ''' </summary>
    Sub MouseOff()
        If MouseVisible Then
            MouseVisible = False
            Windows.Forms.Cursor.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Copies every png file from CopyFromFolder to CopyToFolder. An empty or missing source returns
    ''' without a message and leaves StopCopy unchanged.
    ''' </summary>
    Sub DoCopy()
        ' The wait cursor is reset on every exit path below, including errors.
        RichTextBox1.Cursor = Cursors.WaitCursor
        Dim dirInfo As New System.IO.DirectoryInfo(CopyFromFolder)
        Dim fileInfoArray As System.IO.FileInfo() = If(dirInfo.Exists, dirInfo.GetFiles("*.png"), New System.IO.FileInfo() {})
        If fileInfoArray.Length = 0 Then
            RichTextBox1.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim SkipAll As Boolean = False
        Dim Copy As Boolean = False
        Dim OverwriteAll As Boolean = False
        ' Picks the instrument name shown in the copy message. Keyboard is shown untranslated, and
        ' any other name leaves the previous TranslatedInstrument unchanged.
        Select Case CopyIntrumentName
            Case "Guitar"
                TranslatedInstrument = Mnu(115)
            Case "Banjo_5-Str"
                TranslatedInstrument = Mnu(116)
            Case "Banjo"
                TranslatedInstrument = Mnu(117)
            Case "Ukulele"
                TranslatedInstrument = Mnu(118)
            Case "Mandolin"
                TranslatedInstrument = Mnu(119)
            Case "Bouzouki"
                TranslatedInstrument = Mnu(121)
            Case "Mandola"
                TranslatedInstrument = Mnu(122)
            Case "Keyboard"
                TranslatedInstrument = "Keyboard"
        End Select
        SetMouseVisible()
        MsgBox(Mnu(155) & " " & TranslatedInstrument)
        For intFilesLoop As Integer = 0 To fileInfoArray.Length - 1
            Try
                Copy = True
                ' The question is only asked while neither OverwriteAll nor SkipAll is set.
                If System.IO.File.Exists(CopyToFolder & fileInfoArray(intFilesLoop).Name) And Not OverwriteAll And Not SkipAll Then
                    'Overwrite file?
                    Dialog11.TextBox1.Text = CopyIntrumentName & "\" & fileInfoArray(intFilesLoop).Name
                    Dialog11.OK_Button.Text = Mnu(156)
                    Dialog11.No_Button.Text = Mnu(157)
                    Dialog11.All_Button.Text = Mnu(158)
                    Dialog11.None_Button.Text = Mnu(159)
                    Dialog11.Cancel_Button.Text = Mnu(160)
                    Dialog11.ShowDialog()
                    ' The Dialog11 buttons map as follows: No and Cancel both stop all copying and
                    ' set StopCopy; Abort skips this file only; Retry sets OverwriteAll; Ignore
                    ' sets SkipAll; any other result copies over this one file.
                    Select Case Dialog11.DialogResult
                        Case Windows.Forms.DialogResult.No
                            Dialog11.Dispose()
                            'Cancel Copy
                            StopCopy = True
                            RichTextBox1.Cursor = Cursors.Default
                            SetMouseVisible()
                            MsgBox(Mnu(154))
                            VerbergCursor = Mvisible
                            Exit Sub
                        ' Ignore (none) skips every later file that already exists; the missing
                        ' ones are still copied.
                        Case Windows.Forms.DialogResult.Ignore
                            SkipAll = True
                        ' OverwriteAll stays set for the rest of the loop, so every later file is
                        ' copied without asking.
                        Case Windows.Forms.DialogResult.Retry
                            OverwriteAll = True
                        Case Windows.Forms.DialogResult.Abort
                            Copy = False
                        Case Windows.Forms.DialogResult.Cancel
                            Dialog11.Dispose()
                            'Cancel Copy
                            StopCopy = True
                            RichTextBox1.Cursor = Cursors.Default
                            SetMouseVisible()
                            MsgBox(Mnu(154))
                            VerbergCursor = Mvisible
                            Exit Sub
                    End Select
                    Dialog11.Dispose()
                End If
                'Copy Or OverWrite file?
                If Not (SkipAll And System.IO.File.Exists(CopyToFolder & fileInfoArray(intFilesLoop).Name)) And (Copy Or OverwriteAll) Then
                    FileCopy(CopyFromFolder & "\" & fileInfoArray(intFilesLoop).Name, CopyToFolder & fileInfoArray(intFilesLoop).Name)
                End If
            Catch ex As Exception
                'MsgBox Error
                MsgBox(ex.Message)
                ' On a copy error the message is shown and this instrument stops, but StopCopy is
                ' not set, so the caller goes on to the next instrument.
                Dialog11.Dispose()
                RichTextBox1.Cursor = Cursors.Default
                Exit Sub
            End Try
        Next
        RichTextBox1.Cursor = Cursors.Default
        VerbergCursor = Mvisible
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hides the cursor after the timer interval. It stops itself, so the hide runs once for each
    ''' start.
    ''' </summary>
    Private Sub MouseHideTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseHideTimer.Tick
        If MouseVisible Then
            MouseVisible = False
            Windows.Forms.Cursor.Hide()
        End If
        MouseHideTimer.Stop()
    End Sub

    ''' <summary>
    ''' Each move clears the selection. When cursor hiding is on, the cursor is shown again only
    ''' after moving more than 5 pixels from the last recorded point on either axis: from (100,100),
    ''' a move to (104,103) does nothing, but (106,100) shows it and restarts the hide timer.
    ''' </summary>
    Private Sub Richtextbox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseMove
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
        If VerbergCursor Then
            If Cursor.Position.X - MouseX < -5 Or Cursor.Position.X - MouseX > 5 Or
            Cursor.Position.Y - MouseY < -5 Or Cursor.Position.Y - MouseY > 5 Then
                MouseX = Cursor.Position.X
                MouseY = Cursor.Position.Y
                If MouseVisible = False Then
                    MouseVisible = True
                    Cursor.Show()
                    MouseHideTimer.Start()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Over the menu the cursor stays visible because the hide timer is stopped. CloseX is set here
    ''' and cleared when the pointer enters the text box.
    ''' </summary>
    Private Sub Menustrip1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStrip1.MouseEnter
        CloseX = True
        MouseHideTimer.Stop()
        Application.DoEvents()
        If MouseVisible = False Then
            MouseVisible = True
            Cursor.Show()
        End If
    End Sub

    ''' <summary>
    ''' Entering the text box shows the cursor and restarts the hide timer when hiding is on, so the
    ''' cursor disappears again if the mouse stays still.
    ''' </summary>
    Private Sub Richtextbox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.MouseEnter
        CloseX = False
        If VerbergCursor Then
            If MouseVisible = False Then
                MouseVisible = True
                Cursor.Show()
            End If
            MouseHideTimer.Start()
        End If
    End Sub

End Class
