Imports System.IO
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ' Volume while fading out; the player's volume is whole numbers, so slow speeds need the
    ' fraction kept here.
    Private FadeVolume As Double = 0

#Region "Audio"
    Private Sub AudioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioToolStripMenuItem.Click
        'audio bestand (mp3) koppelen
        IsDrumBeat = False
        OpenAudio()
    End Sub

    Private Sub DrumBeatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrumBeatToolStripMenuItem.Click
        'drumbeat loop (wav) koppelen
        IsDrumBeat = True
        OpenAudio()
    End Sub

    Private Sub AfspeelsnelheidToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfspeelsnelheidToolStripMenuItem.Click
        'afspeelsnelheid van de audio, bewaard in de lyric als "Rate»:"
        TopMost = False
        Timer2.Stop()
        SetMouseVisible()
        Dialog4.ShowDialog()
        VerbergCursor = Mvisible
        If Dialog4.DialogResult = Windows.Forms.DialogResult.OK Then
            If Not IsDrumBeat Then Player.settings.rate = PlaySpeed
            SaveData = PlaySpeed
            InvoerData = "Rate»:"
            DataOpslaanInLyric()
        End If
        Dialog4.Dispose()
        If AlwaysVisible Then
            TopMost = True
            Timer2.Start()
        End If
    End Sub

    Private Sub FadeOutSpeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeOutSpeedToolStripMenuItem.Click
        'snelheid van het uitfaden aan het einde van de lyric, 0 = niet uitfaden
        TopMost = False
        Timer2.Stop()
        Dim FadeInput As String = ""
        Dim ret As Boolean = False
        ' Asks again until the value lies in 0..30; Cancel or a non-numeric answer leaves without
        ' saving, as the general speed does.
        While ret = False
            SetMouseVisible()
            FadeInput = InputBox(Mnu(33) & vbCrLf & "0 - 30", , FadeOutSpeed)
            VerbergCursor = Mvisible
            If Val(FadeInput) < 0 Or IsNumeric(FadeInput) = False Then
                If AlwaysVisible Then Timer2.Start()
                Exit Sub
            End If
            If Val(FadeInput) < 31 Then
                FadeOutSpeed = CInt(Val(FadeInput))
                NoFadeOut = (FadeOutSpeed = 0)
                ret = True
            Else
                SetMouseVisible()
                MsgBox(Mnu(33) & vbCrLf & Mnu(42), vbCritical)
                VerbergCursor = Mvisible
            End If
        End While
        IniMainData = "<FadeOutSpeed>"
        IniData1 = CStr(FadeOutSpeed)
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        If AlwaysVisible Then Timer2.Start()
    End Sub

    ''' <summary>
    ''' Started where the scroll reaches the end of the lyric. Every 50 ms the volume goes down by
    ''' FadeOutSpeed / 15 (speed 15 fades 100 to 0 in 5 seconds); at 0 the audio stops and the
    ''' volume is put back for the next play.
    ''' </summary>
    Private Sub FadeDrumOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeDrumOut.Tick
        If Not VolumeSet Then
            VolumeSet = True
            FadeVolume = Player.settings.volume
            TeGaanToolStripMenuItem.Text = FadeMsgEnd
        End If
        FadeVolume -= FadeOutSpeed / 15
        If FadeVolume > 0 Then
            Player.settings.volume = Fix(FadeVolume)
            Exit Sub
        End If
        FadeDrumOut.Stop()
        If IsDrumBeat Then
            My.Computer.Audio.Stop()
            DrumPlays = False
        Else
            Player.controls.stop()
        End If
        Player.settings.volume = VolumeSetting * 6.25
        VolumeSet = False
        Fadedout = True
        TeGaanToolStripMenuItem.Text = "0"
    End Sub

    Private Sub StopRepeatingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopRepeatingToolStripMenuItem.Click
        'herhalen stoppen, tempo menu terugzetten
        AudioRepeat.Stop()
        ' A stop during the repeat pause plays on, as the pause's countdown would have.
        If RepeatTick > 0 Then RepeatTick = 0 : Player.controls.play()
        AudioPosition.Stop()
        Repeating = False
        TakeBeginPoint = False
        TakeEndPoint = False
        ScrollingOff = False
        NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Visible = True
        HuidigTempoOpslaanToolStripMenuItem.Visible = True
        AfspeelsnelheidToolStripMenuItem.Visible = Mp3FileExist
        TempoToolStripMenuItem.Text = Mnu(28)
        TempoAandidingToolStripMenuItem1.Text = Speed
    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        ' While a repeat is being set, the first click takes the begin point and the second the
        ' end point from the player's position; the repeat then starts at the begin point.
        If TakeBeginPoint Then
            BeginPoint = Player.controls.currentPosition
            TakeBeginPoint = False
            TakeEndPoint = True
            TempoToolStripMenuItem.Text = Mnu(136)
        ElseIf TakeEndPoint Then
            EndPoint = Player.controls.currentPosition
            TakeEndPoint = False
            Repeating = True
            TempoToolStripMenuItem.Text = Mnu(137)
            Player.controls.currentPosition = BeginPoint
            RepeatTick = 0
            AudioRepeat.Start()
        End If
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Every 500 ms: past EndPoint the player pauses at BeginPoint for RepeatPause seconds
    ''' (RepeatTick counts the ticks down) and then plays the part again.
    ''' </summary>
    Private Sub AudioRepeat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioRepeat.Tick
        If RepeatTick > 0 Then
            RepeatTick -= 1
            If RepeatTick = 0 Then Player.controls.play()
            Exit Sub
        End If
        If Player.controls.currentPosition >= EndPoint Then
            Player.controls.pause()
            Player.controls.currentPosition = BeginPoint
            RepeatTick = RepeatPause * 2
            If RepeatTick = 0 Then Player.controls.play()
        End If
    End Sub
#End Region

#Region "Metronome"
    ''' <summary>
    ''' Reads the open lyric's pair from Metronoom.dat (written by DialogInput: the lyric's path,
    ''' then the tempo and the nine slots of Tellen, e.g. "120 322200000") into
    ''' MetronoomBeatsWaarde, LoadedMetronoom and Tellen. Without a pair they keep the settings.
    ''' </summary>
    Private Sub LeesMetronoomData()
        If Not File.Exists(MetronoomDataFile) Then Exit Sub
        Dim Reader As New StreamReader(MetronoomDataFile, System.Text.Encoding.UTF8)
        Do While Reader.Peek > -1
            Dim LyrLine As String = Reader.ReadLine
            Dim DataLine As String = Reader.ReadLine & ""
            If UCase(LyrLine) = UCase(FileToOpen) And InStr(DataLine, " ") > 0 Then
                Dim Data() As String = Split(DataLine, " ")
                MetronoomBeatsWaarde = Val(Data(0))
                For i As Integer = 0 To 8
                    LoadedMetronoom(i) = Val(Mid(Data(1), i + 1, 1))
                    Tellen(i) = LoadedMetronoom(i)
                Next
                MetronoomBeats.Interval = Fix(60000 / MetronoomBeatsWaarde)
                SetBeats()
            End If
        Loop
        Reader.Close()
    End Sub

    Private Sub AndereToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AndereToolStripMenuItem.Click
        'metronoom instellingen
        TopMost = False
        Timer2.Stop()
        LeesMetronoomData()
        ' Dialog2's tempo box takes 25 to 250 only.
        If MetronoomBeatsWaarde < 25 Then MetronoomBeatsWaarde = 25
        If MetronoomBeatsWaarde > 250 Then MetronoomBeatsWaarde = 250
        SetMouseVisible()
        Dialog2.ShowDialog()
        VerbergCursor = Mvisible
        If AlwaysVisible Then
            TopMost = True
            Timer2.Start()
        End If
    End Sub

    Private Sub AanToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanToolStripMenuItem7.Click
        'metronoom aan met de gegevens van de lyric of anders de instellingen
        LeesMetronoomData()
        SetBeats()
        ' Without any pattern yet the settings are asked first.
        If MetronoomMaatdelen = 0 Then AndereToolStripMenuItem.PerformClick()
        If MetronoomMaatdelen = 0 Then Exit Sub
        MetronoomBeats.Interval = Fix(60000 / MetronoomBeatsWaarde)
        MetronoomSetOn = True
        MetronoomBeats.Start()
        AanToolStripMenuItem7.BackColor = Color.Aqua
        UitToolStripMenuItem7.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub UitToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitToolStripMenuItem7.Click
        MetronoomSetOn = False
        MetronoomBeats.Stop()
        MetronoomTicks = 0
        AanToolStripMenuItem7.BackColor = Color.WhiteSmoke
        UitToolStripMenuItem7.BackColor = Color.Aqua
    End Sub

    Private Sub VerwijderMetronoomdataVanDitBestandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwijderMetronoomdataVanDitBestandToolStripMenuItem.Click
        TopMost = False
        SetMouseVisible()
        If FileToOpen = "" Then
            MsgBox(Mnu(38))
            VerbergCursor = Mvisible
            Exit Sub
        End If
        Dim MsgB As MsgBoxResult = MsgBox(Mnu(29) & "?", vbYesNo)
        VerbergCursor = Mvisible
        If MsgB = vbYes Then
            ' DialogInput drops the lyric's pair and, with DelMetronoomData, writes no new one.
            DelMetronoomData = True
            DialogInput()
            DelMetronoomData = False
        End If
        If AlwaysVisible Then TopMost = True
    End Sub

    ''' <summary>
    ''' One beat of the pattern in Tellen: 3 is the accent, 2 and 1 weaker beats, each a short beep
    ''' of its own pitch. A beep leaves a playing drum loop (My.Computer.Audio) alone.
    ''' </summary>
    Private Sub MetronoomBeats_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetronoomBeats.Tick
        Select Case Tellen(MetronoomTicks)
            Case 3
                Console.Beep(1600, 30)
            Case 2
                Console.Beep(1200, 30)
            Case 1
                Console.Beep(800, 30)
        End Select
        MetronoomTicks += 1
        If MetronoomTicks >= MetronoomMaatdelen Then MetronoomTicks = 0
    End Sub
#End Region

End Class
