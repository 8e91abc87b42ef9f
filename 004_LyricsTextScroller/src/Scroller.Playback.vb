' Playback and menu handling for the Scroller form: it opens the external lyrics editor, walks
' through the .lyr files of a folder in order or at random, and starts, pauses and stops audio
' through the Windows Media Player control or a looping WAV. Settings reach disk through fields
' set before a call. InvoerData and SaveData feed DataOpslaanInLyric, which rewrites one keyed
' line of the lyric file. IniMainData and IniData1 to IniData3 feed WriteIniFile. Most handlers
' that show a message first drop TopMost and stop Timer2, then restore both when AlwaysVisible is
' set. After a change of state the lyric is usually reloaded through OpenLyr.
#Region "Imports"

Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Threading

#End Region

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form


#Region "open lyr in editor"


    ''' <summary>
    ''' Drops always-on-top and stops Timer2 so the message boxes and the editor are not hidden
    ''' behind the scroller. With NoLyr set, the user first confirms opening the file, or is told
    ''' the editor is missing. Either refusal restores cursor hiding, TopMost and Timer2 and
    ''' returns. When the editor exists it receives the lyric's full path, and CloseF1 is set to
    ''' True before this form closes.
    ''' </summary>
    Private Sub StartEditor()
        SetMouseVisible()
        TopMost = False
        Timer2.Stop()
        SetMouseVisible()

        If NoLyr = True Then
            NoLyr = False

            If File.Exists((Application.StartupPath) & "\LyricsEditor.exe") = True Then
                If MessageBox.Show(FileToOpen & vbNewLine & Mnu(35) & vbNewLine & Mnu(36), Mnu(38), MessageBoxButtons.YesNo) = vbNo Then
                    VerbergCursor = Mvisible
                    ' In a one-line If, the statements after the colon also belong to the Then, so
                    ' Timer2 starts only when AlwaysVisible is set.
                    If AlwaysVisible = True Then TopMost = True : Timer2.Start()
                    Exit Sub
                End If
            Else
                MsgBox(FileToOpen & vbNewLine & Mnu(35), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                VerbergCursor = Mvisible
                If AlwaysVisible = True Then TopMost = True : Timer2.Start()
                Exit Sub
            End If

        End If

        If File.Exists((Application.StartupPath) & "\LyricsEditor.exe") = True Then
            Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsEditor.exe"), IO.Path.GetFullPath(FileToOpen))

            CloseF1 = True

            Me.Close()
        Else
            MsgBox(Mnu(37), MsgBoxStyle.OkOnly)

            If AlwaysVisible = True Then
                TopMost = True
                Timer2.Start()
            End If
        End If

        VerbergCursor = Mvisible



    End Sub

    Private Sub EditorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditorToolStripMenuItem.Click
        ' Under Mono a window closed inside a menu bar click leaves the program running without
        ' a window, so the editor is started once the click is over.
        Dim AfterClick As New System.Windows.Forms.Timer With {.Interval = 100}
        ' The timer disposes itself on its first tick, so StartEditor runs once, about 100 ms
        ' after the click.
        AddHandler AfterClick.Tick, Sub()
                                        AfterClick.Dispose()
                                        Call StartEditor()
                                    End Sub
        AfterClick.Start()
    End Sub 'Start editor

#End Region

#Region "Open lyrics files in Miniplayer"
    Private Sub BrowserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BrowserToolStripMenuItem.Click
        ' Closes with CloseF1 False, whereas StartEditor sets it True before closing, so whatever
        ' handles the close can tell the two exits apart.
        CloseF1 = False
        OpenedFromLyricsEditor = False
        Me.Close()
    End Sub 'Close miniplayer
#End Region

#Region "For keypress timer"
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Each key press flag lives for two ticks. The first tick raises the count to 1, the
        ' second to 2, which clears KeybT, Lpres and Spres and turns the timer off until it is
        ' enabled again.
        T3ticks += 1
        If T3ticks > 1 Then
            T3ticks = 0
            KeybT = False
            Lpres = False
            Spres = False
            Timer3.Enabled = False
        End If
    End Sub
#End Region

#Region "Count down in selection box"
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' The menu shows the remaining seconds, and scrolling restarts when the count hits zero.
        ' For example, T5Ticks 3 shows 2, 1, 0 and calls ScrollTimerStart on the third tick. A
        ' count already at zero restarts on the first tick.
        If T5Ticks > 0 Then
            T5Ticks -= 1
        End If

        TimerToolStripMenuItem1.Text = T5Ticks

        If T5Ticks = 0 Then
            TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
            SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
            Timer5.Enabled = False
            Call ScrollTimerStart()
        End If
    End Sub 'Restart scrolling after jump
#End Region

#Region "Save data lyr file"
    ''' <summary>
    ''' Replaces or inserts the line InvoerData &amp; SaveData in FileToOpen by copying it to
    ''' FileToOpen.$$$ and then swapping the files. When AudioRemove is set, the keyed line is
    ''' dropped instead of written, and no line is inserted. AudioRemove is cleared again on every
    ''' path out.
    ''' </summary>
    Private Sub DataOpslaanInLyric()
        Dim sr As StreamReader
        Dim sw As New StreamWriter(FileToOpen & ".$$$", False, Encoding.UTF8)
        Dim Cnt As Byte = 0
        Dim Lezen As String
        Dim i As Integer = 0

        If File.Exists(FileToOpen) = True Then
            sr = New StreamReader(FileToOpen, Encoding.UTF8)
            Lezen = sr.ReadLine
            Dim ALMGelezen As Boolean = False
            Do Until i = 7 Or ALMGelezen = True
                i += 1
                If InStr(Lezen, InvoerData) = 1 Then
                    ' Cnt is the 1-based line number of the match, because i is raised before the
                    ' line read for that number is tested.
                    Cnt = i
                    ALMGelezen = True
                End If
                Lezen = sr.ReadLine
            Loop
            sr.Close()

            sr = New StreamReader(FileToOpen, Encoding.UTF8)

            If Cnt > 0 Then
                Lezen = sr.ReadLine
                i = 0
                ' The loop stops while the final line is still in Lezen, so that line is always
                ' copied unchanged by the Write after the loop, without a line break. A match on
                ' the very last line is therefore not replaced.
                Do Until sr.peek = -1
                    If i <= Cnt Then
                        i += 1

                    End If
                    If i = Cnt Then
                        If AudioRemove = False Then
                            sw.WriteLine(InvoerData & SaveData)
                        End If
                        AudioRemove = False
                    Else
                        sw.WriteLine(Lezen)
                    End If
                    Lezen = sr.ReadLine
                Loop
                sw.Write(Lezen)
            Else
                i = 0
                Lezen = sr.ReadLine
                Dim Opgeslagen As Boolean = False
                Do Until sr.peek = -1
                    i += 1
                    If i = 2 And InStr(Lezen, "___") = 0 And InStr(Lezen, "---") = 0 And AudioRemove = False Then
                        sw.WriteLine(InvoerData & SaveData)
                        Opgeslagen = True
                    ElseIf i = 3 And Opgeslagen = False And AudioRemove = False Then
                        sw.WriteLine(InvoerData & SaveData)
                    End If
                    sw.WriteLine(Lezen)
                    Lezen = sr.ReadLine
                Loop
                sw.Write(Lezen)
            End If
            sr.Close()
            sw.Close()

            ' The original is deleted before the temporary copy is renamed, because File.Move does
            ' not overwrite an existing target.
            Kill(FileToOpen)
            File.Move(FileToOpen & ".$$$", FileToOpen)

            ' Any key other than "Rate»:" reloads the lyric so the new value takes effect.
            ' Mp3ontkoppelen, which writes "Rate»:", handles its own menu state instead.
            If InvoerData <> "Rate»:" Then
                KupPressed = True
                Call OpenLyr()
            End If
        Else
            sw.Close()
            File.Delete(FileToOpen & ".$$$")
        End If
        AudioRemove = False
    End Sub
#End Region

#Region "Set new tempo in lyr file"
    Private Sub NieuwTempoVoorDezeLyricInstellenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Click
        TopMost = False
        Timer2.Stop()
        ' With no lyric text shown there is nothing to set a tempo for, so the user is told and
        ' the always-on-top state is restored.
        If RichTextBox1.Text = "" Then
            SetMouseVisible()
            MsgBox(Mnu(38) & vbNewLine & Mnu(39))
            VerbergCursor = Mvisible
            If AlwaysVisible = True Then
                Timer2.Start()
                TopMost = True
            End If
            Exit Sub
        End If
        Dialog3.ShowDialog()

        If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
            Speed = Dialog3.SetNewTempo.Value
            ' This equals 10 × IntervalVerhouding / Speed, so a higher tempo gives a shorter
            ' interval. For example, Speed 50 with a ratio of 100 gives 20, and Speed 100 gives
            ' 10.
            TempInterval = (1 / (Speed / IntervalVerhouding)) * 10
            TempoAandidingToolStripMenuItem1.Text = Speed
            SaveData = Speed
            ' Stored as a "Tempo:" line in the lyric file; DataOpslaanInLyric then reopens the
            ' lyric with the new speed.
            InvoerData = "Tempo:"
            Call DataOpslaanInLyric()
        End If
        Dialog3.Dispose()

        If AlwaysVisible = True Then
            TopMost = True
            Timer2.Start()
        End If
    End Sub 'Set speed lyr
#End Region

#Region "set miniplayer always on top"
    Private Sub UitToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles UitToolStripMenuItem1.Click
        AlwaysVisible = False
        Timer2.Stop()

        ' WriteIniFile reads the section and key from these shared fields, so they must all be
        ' set, the unused ones to "", before the call.
        IniMainData = "<Visible>"
        IniData1 = "AlwaysVisible=Off"
        IniData2 = ""
        IniData3 = ""

        Call WriteIniFile() 'Write ini file

        TopMost = False
        ' The Aqua background marks the active choice of the on/off pair.
        UitToolStripMenuItem1.BackColor = Color.Aqua
        AanToolStripMenuItem1.BackColor = SystemColors.Control
    End Sub
    Private Sub AanToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AanToolStripMenuItem1.Click
        AlwaysVisible = True

        IniMainData = "<Visible>"
        IniData1 = "AlwaysVisible=On"
        IniData2 = ""
        IniData3 = ""

        Call WriteIniFile() 'Write ini file

        TopMost = True
        Timer2.Start()

        AanToolStripMenuItem1.BackColor = Color.Aqua
        UitToolStripMenuItem1.BackColor = SystemColors.Control
    End Sub
#End Region

#Region "Help"
    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        TopMost = False
        Timer2.Stop()

        ' A language other than "Nederlands" opens the English help. Process.Start opens the .chm
        ' through the shell's file association.
        If MenuTaal = "Nederlands" Then
            If File.Exists((Application.StartupPath) & "\Help\Help-Nld.chm") = True Then
                ' When the help opens, TopMost and Timer2 are left off here, so the help window is
                ' not covered by the scroller.
                Process.Start((Application.StartupPath & "\Help\Help-Nld.chm"))
            Else
                SetMouseVisible()
                MsgBox(Mnu(44))
                VerbergCursor = Mvisible
                If AlwaysVisible = True Then
                    TopMost = True
                    Timer2.Start()
                End If
            End If
        Else
            If File.Exists((Application.StartupPath) & "\Help\Help-Eng.chm") = True Then
                Process.Start((Application.StartupPath & "\Help\Help-Eng.chm"))
            Else
                SetMouseVisible()
                MsgBox(Mnu(44))
                VerbergCursor = Mvisible
                If AlwaysVisible = True Then
                    TopMost = True
                    Timer2.Start()
                End If
            End If
        End If

    End Sub
#End Region

#Region "Set autostart mode"
    ''' <summary>
    ''' Selects starting on a pedal or key press. The chosen item is highlighted, and the scroll and
    ''' player flags are reset. TimerOnPresskey is the only one of the four start-mode flags left
    ''' True. The mode is saved to the "&lt;Autostart&gt;" section, and an open lyric is reloaded so
    ''' the mode applies at once.
    ''' </summary>
    Private Sub BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.Click
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = Color.Aqua
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control

        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = False
        PLayerUsed = False

        PlayPressed = False
        PlayToolStripMenuItem.Text = Mnu(32)
        TimerOnOpening = False
        TimerOnPresskey = True
        TimerOnMp3 = False
        TimerOnMp3Presskey = False
        TimerToolStripMenuItem1.Visible = True
        SecondenToolStripMenuItem.Visible = True
        TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
        SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke

        IniMainData = "<Autostart>"
        IniData1 = "LyrOpenAtPedalPress"
        IniData2 = ""
        IniData3 = ""
        Call WriteIniFile() 'Write ini file

        If FileToOpen <> "" Then
            Call OpenLyr()
        End If
    End Sub 'Start mode on hit key on pedal
    ''' <summary>
    ''' Selects starting as soon as a lyric opens. Unlike the pedal mode, it also stops any playing
    ''' audio, either the looping WAV or the media player, and hides Stop and Pause before saving
    ''' the mode and reloading the lyric.
    ''' </summary>
    Private Sub BijOpenenVanEenLyricToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BijOpenenVanEenLyricToolStripMenuItem.Click
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = SystemColors.Control
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control

        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = False
        PLayerUsed = False

        PlayPressed = False

        If IsDrumBeat = True Then
            My.Computer.Audio.Stop()
            DrumPlays = False
        Else
            Player.controls.stop()
        End If

        StopToolStripMenuItem.Visible = False
        PauzeToolStripMenuItem.Visible = False

        PlayToolStripMenuItem.Text = Mnu(32)
        TimerOnOpening = True
        TimerOnPresskey = False
        TimerOnMp3 = False
        TimerOnMp3Presskey = False
        TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
        SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
        TimerToolStripMenuItem1.Visible = True
        SecondenToolStripMenuItem.Visible = True

        IniMainData = "<Autostart>"
        IniData1 = "LyropenAtOpening"
        IniData2 = ""
        IniData3 = ""
        Call WriteIniFile() 'Write ini file

        If FileToOpen <> "" Then
            Call OpenLyr()
        End If
    End Sub 'Start mode on opening of lyrics file
#End Region

#Region "Start next lyr file"
    ''' <summary>
    ''' Opens the next, previous or a random lyric from the folder of LastOpenFile. On the first
    ''' call it builds a sorted name list. Later calls reuse it until FilesLoaded is cleared. Any
    ''' exception closes the lyric through the close menu item and shows the message.
    ''' </summary>
    Private Sub LoadNextFile()
        Try
            If LastOpenFile = "" Then
                TopMost = False
                SetMouseVisible()
                MsgBox(Mnu(38))
                VerbergCursor = Mvisible
                Exit Sub
            End If
            SluitenToolStripMenuItem.Enabled = True
            Dim LastSlash As UShort = 0

            If FilesLoaded = False Then
                ' LastSlash ends at the position of the last separator, either "\" or the
                ' platform's own separator.
                For i As Integer = 1 To Len(LastOpenFile)
                    If Mid(LastOpenFile, i, 1) = "\" Or Mid(LastOpenFile, i, 1) = IO.Path.DirectorySeparatorChar Then LastSlash = i
                Next

                ' Keeps the trailing backslash (or the platform's separator) so names can be
                ' appended to LyricsMap. A path without either gives an empty string.
                LyricsMap = Strings.Left(LastOpenFile, LastSlash)

                Dim path As New IO.DirectoryInfo(LyricsMap)
                Dim filearray() As IO.FileInfo = Nothing
                filearray = path.GetFiles("*.lyr")
                ' Mono lists a folder unsorted; the walk goes by name, as the Browser lists it.
                Array.Sort(filearray, Function(a, b) String.Compare(a.Name, b.Name, True))
                Dim file As IO.FileInfo

                NumberOfLyr = 0
                For Each file In filearray
                    NumberOfLyr += 1
                Next
                ' NumberOfFiles holds the last index, one less than the count. With four files it
                ' is 3.
                NumberOfFiles = NumberOfLyr - 1
                ReDim PreviousFile(NumberOfLyr - 1)
                ReDim filelist(NumberOfLyr - 1)
                ReDim NotSelectedUsedFiles(NumberOfLyr - 1)
                ' With no .lyr files the arrays are empty and this index raises an exception,
                ' which the Catch below handles.
                filelist(NumberOfLyr - 1) = file.Name
                NumberOfLyr = 0

                For Each file In filearray
                    filelist(NumberOfLyr) = file.Name
                    ' The position of the currently open file, compared without regard to case,
                    ' becomes the starting point for next and previous.
                    If UCase(System.IO.Path.GetFileName(LastOpenFile)) = UCase(filelist(NumberOfLyr)) Then
                        SelectedNumber = NumberOfLyr
                    End If

                    NumberOfLyr += 1
                Next
                ' From here NumberOfLyr holds the last index, not the count.
                NumberOfLyr -= 1
                FilesLoaded = True
            End If

            ' Random mode draws without repeating. Each pick is removed from filelist, and once
            ' the last name has been drawn, FilesLoaded is cleared so the next call rebuilds the
            ' full list from the folder.
            If RandomOpen = True Then
                PreviousSelecteFile = FileToOpen
                ReDim NotSelectedUsedFiles(NumberOfFiles)
                Dim Rand1 As New Random
                Dim NumberUsed As Boolean

                ' Random.Next excludes its upper bound, so any index from 0 to NumberOfFiles can
                ' be drawn.
                SelectedNumber = Rand1.Next(0, NumberOfFiles + 1)

                ' Copies filelist without the picked entry by shifting the later names down one
                ' place. For example, with [A, B, C, D] and a pick of 1, the result is [A, C, D],
                ' and B is opened.
                For i As Integer = 0 To NumberOfFiles - 1
                    If SelectedNumber = i Then NumberUsed = True

                    If NumberUsed = False Then
                        NotSelectedUsedFiles(i) = filelist(i)
                    Else
                        NotSelectedUsedFiles(i) = filelist(i + 1)
                    End If

                Next

                FileToOpen = LyricsMap & filelist(SelectedNumber).ToString

                If NumberOfFiles > 0 Then
                    NumberOfFiles -= 1
                Else
                    FilesLoaded = False
                End If

                ReDim filelist(NumberOfFiles)
                For i As Integer = 0 To NumberOfFiles
                    filelist(i) = NotSelectedUsedFiles(i)
                Next
            Else
                PreviousSelecteFile = "" 'No previous file 

                ' Voorwaardszoeken chooses the direction, and both directions wrap. With four
                ' files (last index 3), forward from 3 goes to 0, and backward from 0 goes to 3.
                If Voorwaardszoeken = True Then
                    If NumberOfLyr = SelectedNumber Then
                        SelectedNumber = 0
                    Else
                        SelectedNumber += 1
                    End If
                Else
                    If SelectedNumber = 0 Then
                        SelectedNumber = NumberOfLyr
                    Else
                        SelectedNumber += -1
                    End If
                End If

                If PreviousSelecteFile <> "" Then
                    FileToOpen = PreviousSelecteFile
                    PreviousSelecteFile = ""
                Else
                    FileToOpen = LyricsMap & filelist(SelectedNumber).ToString
                End If
            End If

            StartScrollerToolStripMenuItem.Enabled = True
            StopToolStripMenuItem1.Enabled = True
            OpenLyr()
        Catch ex As Exception
            SluitenToolStripMenuItem.PerformClick()
            TopMost = False
            SetMouseVisible()
            MsgBox(ex.Message)
            VerbergCursor = Mvisible
            KeyIsDown = False
        End Try
    End Sub
#End Region

#Region "Play pressed"
    Private Sub PlayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        ' The cursor-hiding flag is turned off during the handler and restored at the end. The two
        ' early exits leave it False.
        Dim CursorHidden As Boolean = VerbergCursor
        VerbergCursor = False
        ' A second press of Play reloads the lyric first. Surpress is set, and SetMousePointer is
        ' off during the reload.
        If PlayBtnPressed = True Then
            Surpress = True
            PlayBtnPressed = False
            SetMousePointer = False
            OpenLyr()
            SetMousePointer = True
        End If
        PlayBtnPressed = True
        VolumeSet = False
        PPaused = False

        ' A yellow tempo item blocks playback.
        If TempoAandidingToolStripMenuItem1.BackColor = Color.Yellow Then
            Exit Sub
        End If
        ShowConnectedwarning = False
        ScrollTimerEnabled = False
        ScrollenGestart = False
        Started = False
        PLayerStopped = False

        PLayerUsed = True

        If FileToOpen = "" Then
            ' LockWindowUpdate with 0 releases any lock on window redrawing before returning.
            LockWindowUpdate(0)
            Exit Sub
        End If
        If File.Exists(Mp3File) = True Then
            AudioToolStripMenuItem.Visible = False
            DrumBeatToolStripMenuItem.Visible = False
            KupPressed = True

            PlayPressed = True
            MP3Plays = True
            PLayerRB = True
            DelaySet()
            KupPressed = True

            ' In the key-press start modes, ControleKey is called after the delay is set.
            If TimerOnMp3Presskey = True Or TimerOnPresskey = True Then
                ControleKey()
            End If

            If IsDrumBeat = False Then PauzeToolStripMenuItem.Visible = True

            StopToolStripMenuItem.Visible = True
            ' The media player takes a volume from 0 to 100, so a VolumeSetting of 16 gives 100
            ' and 8 gives 50.
            Player.settings.volume = VolumeSetting * 6.25
        End If

        VerbergCursor = CursorHidden
    End Sub
#End Region

#Region "stop pressed"
    Private Sub StopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopToolStripMenuItem.Click
        ' Redrawing of the form is frozen while the menu and lyric are reset.
        LockWindowUpdate(Me.Handle)
        VolumeSet = False

        ' Only with audio attached does Stop reset the player flags, stop the WAV loop or the
        ' media player, and reload the lyric from its start.
        If Mp3FileExist = True Then
            PPaused = False
            PLayerStopped = True
            KupPressed = True

            Started = False
            TimerToolStripMenuItem1.Text = 0
            Timer5.Enabled = False

            PLayerUsed = False

            StopToolStripMenuItem.Visible = False
            PauzeToolStripMenuItem.Visible = False
            MP3Plays = False

            If IsDrumBeat Then
                My.Computer.Audio.Stop()
                DrumPlays = False
            Else
                Player.controls.stop()
            End If

            PlayPressed = False
            PLayerRB = False
            TopMost = False
            Call OpenLyr()
        End If
    End Sub
#End Region

#Region "Pause"
    Private Sub PauzeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PauzeToolStripMenuItem.Click
        VolumeSet = False
        ' PlayerOn comes from Player_PlayStateChange and DrumPlays from the WAV paths. When
        ' neither shows audio, there is nothing to pause or resume.
        If PlayerOn = False And DrumPlays = False Then Exit Sub
        If TempoAandidingToolStripMenuItem1.BackColor = Color.Yellow Then
            Exit Sub
        End If
        If PPaused = True Then
            Try
                PPaused = False
                If IsDrumBeat = True Then
                    ' A WAV played through My.Computer.Audio cannot be paused, so resuming starts
                    ' the loop again from its beginning.
                    My.Computer.Audio.Play(WavFile, AudioPlayMode.BackgroundLoop)
                    Application.DoEvents()
                    DrumPlays = True
                Else
                    Player.controls.play()
                End If

                ScrollTimerStart()
            Catch ex As Exception
                ' If resuming fails, the paused state is kept so the next click tries to resume
                ' again.
                PPaused = True
                MsgBox(ex.Message)
            End Try
        Else
            PPaused = True
            If IsDrumBeat = True Then
                My.Computer.Audio.Stop()
            Else
                Player.controls.pause()
            End If
            ScrollTimerEnabled = False

        End If
    End Sub
#End Region

#Region "Disconnect mp3"
    Private Sub Mp3bestandOntkoppelen_Click(sender As System.Object, e As System.EventArgs) Handles Mp3bestandOntkoppelen.Click
        Call Mp3ontkoppelen()
    End Sub

    ''' <summary>
    ''' After a confirmation, removes the current lyric's entry from AudioFiles.dat, stops and
    ''' detaches the audio, and drops the lyric's "Rate»:" line.
    ''' </summary>
    Sub Mp3ontkoppelen()
        TopMost = False
        If FileToOpen = "" Then
            SetMouseVisible()
            MsgBox(Mnu(38))
            VerbergCursor = Mvisible
            Exit Sub
        End If
        SetMouseVisible()
        Dim MsgB As MsgBoxResult = MsgBox(Mnu(48) & "?", vbYesNo)
        VerbergCursor = Mvisible
        If MsgB <> vbNo Then
            Dim NW As Object = New StreamWriter(UserMap & "\Temp.$$$", False, Encoding:=System.Text.Encoding.UTF8)
            Dim lyr_Mp3 As Boolean = False
            Dim LyrFileLine As String = ""
            Dim OtherLyricRead As Boolean = False
            Dim OtherLyricLine As String = ""
            Dim DrumLine As Boolean = False
            ' AudioFiles.dat is read as pairs: a .lyr path followed by its audio path, which may
            ' carry the "<DrumBeatFile>" prefix. A pair is kept only when both files exist and the
            ' lyric is not FileToOpen. The kept pairs are written to Temp.$$$, which then replaces
            ' the original.
            If File.Exists(UserMap & "\AudioFiles.dat") = True Then
                Dim ReadReader As Object = New StreamReader(UserMap & "\AudioFiles.dat", Encoding.UTF8)
                While ReadReader.peek > -1
                    LyrFileLine = ReadReader.ReadLine
                    If InStr(LyrFileLine, "<DrumBeatFile>") = 1 Then
                        ' "<DrumBeatFile>" is 14 characters long, so the path begins at character
                        ' 15. The prefix is added back when the line is written.
                        LyrFileLine = Mid(LyrFileLine, 15, LyrFileLine.Length)
                        DrumLine = True
                    End If
                    ' OtherLyricRead is set only by a kept .lyr line just before, so an audio line
                    ' counts only directly after its lyric.
                    If OtherLyricRead = True AndAlso ((UCase(Strings.Right(LyrFileLine, 4)) = ".MP3" Or UCase(Strings.Right(LyrFileLine, 4)) = ".MID" Or (UCase(Strings.Right(LyrFileLine, 4)) = ".WAV")) And (System.IO.File.Exists(LyrFileLine) = True)) Then
                        NW.WriteLine(OtherLyricLine)
                        If DrumLine = True Then
                            NW.WriteLine("<DrumBeatFile>" & LyrFileLine)
                        Else
                            NW.WriteLine(LyrFileLine)
                        End If
                    ElseIf UCase(Strings.Right(LyrFileLine, 4)) = ".LYR" And (System.IO.File.Exists(LyrFileLine) = True) Then
                        If LyrFileLine = FileToOpen Then
                            ' lyr_Mp3 records that the open lyric had an entry. Its audio line is
                            ' then skipped because OtherLyricRead is False.
                            lyr_Mp3 = True
                            OtherLyricRead = False
                        Else
                            OtherLyricRead = True
                            OtherLyricLine = LyrFileLine
                        End If
                    Else
                        OtherLyricRead = False
                    End If

                    DrumLine = False
                End While
                ReadReader.Close()
                NW.close()
                If File.Exists(UserMap & "\AudioFiles.dat") And File.Exists(UserMap & "\Temp.$$$") = True Then
                    My.Computer.FileSystem.DeleteFile(UserMap & "\AudioFiles.dat")
                End If

                File.Move(UserMap & "\Temp.$$$", UserMap & "\AudioFiles.dat")
            Else
                NW.close()
            End If
            PLayerRB = False
            PlaySpeed = 1

            If IsDrumBeat = True Then
                My.Computer.Audio.Stop()
                DrumPlays = False
            Else
                Player.close()
            End If
            AudioToolStripMenuItem.Visible = True
            DrumBeatToolStripMenuItem.Visible = True
            PauzeToolStripMenuItem.Visible = False
            StopToolStripMenuItem.Visible = False
            PlayToolStripMenuItem.Text = Mnu(32)

            Mp3File = ""
            PlayPressed = False
            ' When the open lyric had no entry in the list, the user is told.
            If lyr_Mp3 = False Then
                SetMouseVisible()
                MsgBox((FileToOpen & " " & Mnu(66)))
                VerbergCursor = Mvisible
            End If
            Mp3FileExist = False
            ' With AudioRemove set and the key "Rate»:", DataOpslaanInLyric deletes the first
            ' "Rate»:" line among the first seven lines and inserts nothing. It does not reload
            ' the lyric.
            AudioRemove = True
            InvoerData = "Rate»:"
            Call DataOpslaanInLyric()
            AfspeelsnelheidToolStripMenuItem.Visible = False
            PlayToolStripMenuItem.DisplayStyle = ToolStripItemDisplayStyle.Text
            Drum_beat.Text = ""
            Drum_beat.Visible = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the menu in step with the media player. The settings menu is hidden while playing,
    ''' when AdjustMenu is set, and shown again when playback stops or the media ends.
    ''' </summary>
    Private Sub Player_PlayStateChange(ByVal NewState As Integer) Handles Player.PlayStateChange

        If Player.playState = WMPLib.WMPPlayState.wmppsPlaying And AdjustMenu = True Then
            LockWindowUpdate(Me.Handle)
            InstellingenToolStripMenuItem.Visible = False
            LockWindowUpdate(0)
        End If
        If Player.playState = WMPLib.WMPPlayState.wmppsStopped Then
            LockWindowUpdate(Me.Handle)
            InstellingenToolStripMenuItem.Visible = True
            LockWindowUpdate(0)
        End If
        If Player.playState = WMPLib.WMPPlayState.wmppsMediaEnded Then
            LockWindowUpdate(Me.Handle)
            InstellingenToolStripMenuItem.Visible = True
            LockWindowUpdate(0)
            ' Because of this early exit, the Play text and PlayerOn keep their previous values
            ' when the media ends.
            Exit Sub
        End If
        If Player.playState = WMPLib.WMPPlayState.wmppsStopped Or Player.playState = WMPLib.WMPPlayState.wmppsMediaEnded Then
            PlayToolStripMenuItem.Text = Mnu(32)
        Else
            If IsDrumBeat = False Then PlayToolStripMenuItem.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If

        ' Both paused and playing count as on, which lets the Pause handler resume as well as
        ' pause.
        If Player.playState = WMPLib.WMPPlayState.wmppsPaused Or Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            PlayerOn = True
        Else
            PlayerOn = False
        End If

    End Sub


End Class
