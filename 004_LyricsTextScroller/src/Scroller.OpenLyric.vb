Imports System.IO

Partial Public Class Scroller
    Inherits Form

    ''' <summary>
    ''' Loads FileToOpen into the parallel arrays Chords() and Regels() (slot n pairs a chord line
    ''' with the lyric line below it), transposes chords by ChangeKey, and optionally writes a saved
    ''' copy. It then works out TempInterval and DelayTime, fills RichTextBox1 with coloured text
    ''' and starts audio. After a save it calls itself once with Saving cleared.
    ''' </summary>
    Friend Sub OpenLyr()
        ' Sub Laden lyr file
        LockWindowUpdate(Me.Handle) 'begin window handle to get error of network drop in title when ajusting font down
        LyrRead = False
        TryTextOnly = False
        ' Keyboard players get 80% of the picture height; Beeldhoogte 200 with VerhV 1 gives 160.
        If Instrument = "Keyboard" Then PicHeight = Beeldhoogte * 0.8 * VerhV Else PicHeight = Beeldhoogte * VerhV
        StopRepeatingToolStripMenuItem.PerformClick() ' to avoid running clock when new file is opened
        Fadedout = False
        If FadeDrumOut.Enabled Then FadeDrumOut.Stop() : Player.settings.volume = VolumeSetting * 6.25
        If FileToOpen = "" Then
            LockWindowUpdate(IntPtr.Zero) 'end window handle to get error of network drop in title when ajusting font down
            Exit Sub
        End If
        If Not File.Exists(FileToOpen) Then
            SetMouseVisible()
            MsgBox(FileToOpen & vbCrLf & Mnu(83), MsgBoxStyle.Critical)
            VerbergCursor = Mvisible
            SluitenToolStripMenuItem.PerformClick()
            LockWindowUpdate(IntPtr.Zero) 'end window handle to get error of network drop in title when ajusting font down
            Exit Sub
        End If
        DrumPlays = False
        Dim fi As New IO.FileInfo(FileToOpen)
        ' Files under 5 bytes are ignored without a message.
        If fi.Length < 5 Then
            LockWindowUpdate(IntPtr.Zero) 'end window handle to get error of network drop in title when ajusting font down
            Exit Sub
        End If
        AudioToolStripMenuItem.Visible = True
        DrumBeatToolStripMenuItem.Visible = True
        VolumeSet = False
        If Not MetronoomSetOn Then
            MetronoomMaatdelen = 0
            MetronoomBeats.Enabled = False
        Else
            LeesMetronoomData() ' a metronome that is on takes the lyric's own tempo and pattern
        End If
        LastOpenFile = FileToOpen
        If Not TitleTooLong Then TempFontMaat = FM
        StringColor = ""
        ADDSeconds = 0
        AddedDelayTimeToolStripMenuItem.Text = 0
        Dim TooMuchSpaces As Boolean = False
        LinesInOpenFile = 0
        LineNumberSave = 0

        ' KijkTekst: Lezen lyrics-file en laden in array's Chords() en Regels()
        '------------------------------------------------------ -

        Dim Bestand As String
        Dim Lezer As StreamReader
        Dim Regel As String
        Dim TiToStart As Short
        Dim LineLenght, CountFirstLineTop, LineOnlyWithSpaceTop, FirstChords, TelChAllInSecond As Integer
        Dim TelChCorrectChordsInSecond, bytepos As Byte
        Dim ReadChords, MaatInfoFound, BeatInfoFound, LyricsLine, FirstlineAndOtherLine, Lyrline As Boolean
        Dim ChordName, Temptext, BackupLine, BeatInfo, Chbckup As String
        Dim TheLine, TheLineType As Byte
        Dim TypeFound As Boolean

        'Save lyr file: first check the number of lines of the open file
        '      write in SaveFilename (with $$$ when it is the same as to open)
        '      delete FileToOpen if it exists and move SaveFilename to FileToOpen
        '      then open this new file again

        Dim OpenFileForWrite2 As StreamWriter

        ' The line count lets the last line be written with Write instead of WriteLine. This way
        ' the saved file gains no extra empty line on each save.
        If Saving Then ' first read the file to check the number of lines
            Dim NumberF As New StreamReader(FileToOpen, System.Text.Encoding.UTF8)
            Do While NumberF.ReadLine IsNot Nothing
                LinesInOpenFile += 1
            Loop
            NumberF.Close()
        End If

        ' When saving over the open file, output goes to "<name>.$$$" in the song's folder first.
        If Saving And UCase(FileToOpen) = UCase(SaveFilename) Then
            If File.Exists(Path.ChangeExtension(FileToOpen, ".$$$")) Then _
            My.Computer.FileSystem.DeleteFile(Path.ChangeExtension(FileToOpen, ".$$$"))
            SaveFilename = Path.ChangeExtension(FileToOpen, ".$$$")
        End If

        Try
            ' If the writer cannot be created, Saving is turned off and the file is only read.
            If Saving Then OpenFileForWrite2 = New StreamWriter(SaveFilename, False, System.Text.Encoding.UTF8)
        Catch
            SetMouseVisible()
            MsgBox(Mnu(128), MsgBoxStyle.Critical)
            VerbergCursor = Mvisible
            Saving = False
            BestandOpslaanToolStripMenuItem.PerformClick()
        End Try

        RichTextBox1.Text = ""
        DoubledLines = 0
        If ChangeKey <> 0 Then
            For Keyx As Integer = 0 To 11
                ' A single correction of 12 is applied, so ChangeKey must lie between -12 and 12.
                ' For example ChangeKey 2 with Keyx 11 gives 13 and then 1.
                Dim TransposedIndex As SByte = Keyx + ChangeKey
                If TransposedIndex < 0 Then TransposedIndex += 12
                If TransposedIndex > 11 Then TransposedIndex -= 12

                ChordChanged(Keyx) = Chordlist(TransposedIndex)
                ' Only A#, D# and G# are shown as flats.
                If ChangeAtoB Then
                    If ChordChanged(Keyx) = "A#" Then ChordChanged(Keyx) = "Bb"
                    If ChordChanged(Keyx) = "D#" Then ChordChanged(Keyx) = "Eb"
                    If ChordChanged(Keyx) = "G#" Then ChordChanged(Keyx) = "Ab"
                End If
            Next Keyx
        End If

        ' look if mp3 exist and open it
        Mp3File = ""
        Mp3FileExist = False
        CanPlay = False
        Dim AudioFilesReader As Object
        Dim RateFound As Boolean = False
        ' AudioFiles.dat is read as alternating lines: a song path, then its audio path. The match
        ' is case-insensitive and a later match overrides an earlier one. An audio line starting
        ' with the 14-character "<DrumBeatFile>" marks a drum loop.
        If File.Exists(UserMap & "\AudioFiles.dat") Then
            AudioFilesReader = New StreamReader(UserMap & "\AudioFiles.dat", System.Text.Encoding.UTF8) 'Open read file
            Do While AudioFilesReader.peek > -1
                If UCase(AudioFilesReader.ReadLine) = UCase(FileToOpen) And AudioFilesReader.peek > -1 Then
                    Dim AudioLine As String = AudioFilesReader.ReadLine
                    If InStr(AudioLine, "<DrumBeatFile>") = 1 Then
                        AudioLine = Mid(AudioLine, 15, AudioLine.Length)
                        If AudioLine <> WavFile Then DrumLoaded = False ' another lyric's loop is read anew
                        Mp3File = AudioLine
                        IsDrumBeat = True
                    Else
                        Mp3File = AudioLine
                        IsDrumBeat = False
                    End If
                    If File.Exists(Mp3File) Then Mp3FileExist = True
                End If
            Loop
            AudioFilesReader.Close()
        End If

        If Mp3FileExist Then
            CanPlay = True
            If IsDrumBeat Then AfspeelsnelheidToolStripMenuItem.Text = Mnu(130)
            If Not IsDrumBeat Then Player.URL = Mp3File 'load URL (mp3 or WMV) in the player
            ' The lyric's "Rate»:" is read for its audio, and for a drum loop when it is loaded anew.
            If Not (IsDrumBeat And DrumLoaded) Then
                PlaySpeed = 1
                Dim LyricReader As New StreamReader(FileToOpen)
                Dim LinesRead As Byte = 0
                Dim TopLine As String = ""
                ' Only the first 7 lines of the song file are searched for "Rate»:".
                Do While Not LyricReader.Peek = -1 And LinesRead < 7
                    TopLine = LyricReader.ReadLine
                    If Not RateFound And InStr(TopLine, "Rate»:") = 1 Then 'Rate is found, add the sequence number in the present line
                        ' Val reads only "." as the decimal point, so "Rate»:0,8" becomes 0.8.
                        ' Values outside 0.5 to 1.5 fall back to 1.
                        TopLine = TopLine.Replace(",", ".")
                        Dim FileRate As Decimal = Val(Mid(TopLine, 7, Len(TopLine)))
                        If FileRate < 0.5 Or FileRate > 1.5 Then FileRate = "1"
                        PlaySpeed = FileRate
                        If Not IsDrumBeat Then Player.settings.rate = PlaySpeed
                        RateFound = True
                    End If
                    LinesRead += 1
                Loop
                LyricReader.Close()
                Try
                    ' Scales VolumeSetting to the player's 0 to 100 volume; 16 gives 100.
                    Player.settings.volume = VolumeSetting * 6.25
                    If IsDrumBeat Then WavFile = Mp3File : DrumLoaded = True
                    PlayToolStripMenuItem.DisplayStyle = ToolStripItemDisplayStyle.Image
                Catch ex As Exception
                    SetMouseVisible()
                    MsgBox(ex.Message)
                    VerbergCursor = Mvisible
                End Try
            ElseIf DrumLoaded Then
                RateFound = True
            End If
            AudioToolStripMenuItem.Visible = False
            DrumBeatToolStripMenuItem.Visible = False

            PlayToolStripMenuItem.DisplayStyle = ToolStripItemDisplayStyle.Image
            Mp3Ready = True
            If IsDrumBeat Then
                PauzeToolStripMenuItem.Visible = False
                StopToolStripMenuItem.Visible = False
                Drum_beat.Visible = True
                Drum_beat.BackColor = Color.Aqua
                Drum_beat.Text = Path.GetFileNameWithoutExtension(Mp3File)
                ' Shrinks the label font one point at a time until the label ends inside the
                ' screen width.
                Do While Drum_beat.Bounds.Right > My.Computer.Screen.Bounds.Right
                    Drum_beat.Font = New Font(Drum_beat.Font.Name, Drum_beat.Font.Size - 1)
                Loop
            Else
                Drum_beat.Visible = False
            End If
        Else
            AudioToolStripMenuItem.Visible = True
            DrumBeatToolStripMenuItem.Visible = True
            Drum_beat.Text = ""
            Drum_beat.Visible = False
            PlayToolStripMenuItem.DisplayStyle = ToolStripItemDisplayStyle.Text
            Mp3Ready = False
        End If

        If (TimerOnMp3 Or TimerOnMp3Presskey Or PLayerUsed) And Not PLayerStopped Then 'Check if mp3 can be played with timer
            PlayPressed = False
            If Mp3FileExist And TimerOnMp3Presskey And Not PLayerStopped And TimerOnMp3 Then PlayPressed = True
        Else
            Mp3FileExist = False
        End If
        If Started And Mp3FileExist Then PlayPressed = True
        If PlayPressed Then
            If Not IsDrumBeat Then
                StopToolStripMenuItem.Visible = True
                PauzeToolStripMenuItem.Visible = True
                Player.settings.rate = PlaySpeed
                Player.controls.play()
            End If
            PLayerRB = True
        Else
            If Not IsDrumBeat Then
                Player.controls.stop() 'Stop the playing of mp3 file at start
            Else
                My.Computer.Audio.Stop()
                DrumPlays = False
            End If
            PLayerRB = False
        End If
        ScrollTimerEnabled = False
        EndScrolling = False
        Timer5.Enabled = False
        Started = False
        PedalPressed = 0
        RichTextBox1.Text = ""
        RichTextBox1.Top = Bovenmaat
        RichTextBox1.Height = Ondermaat
        Bestand = FileToOpen ' LaatsteBestand
        FirstTimePressed = False
        n = 1
        Lezer = New StreamReader(Bestand, System.Text.Encoding.UTF8) 'Open read file
        Regel = Lezer.ReadLine
        ' A first line over 255 characters is rejected.
        If Regel.Length > 255 Then
            SetMouseVisible()
            MsgBox(Mnu(35), MsgBoxStyle.Critical)
            VerbergCursor = Mvisible
            Lezer.Close()
            LockWindowUpdate(IntPtr.Zero) 'end window handle to get error of network drop in title when ajusting font down
            Exit Sub
        End If
        ' Only indices 0 to 1000 are cleared.
        For z As Integer = 0 To 1000
            Chords(z) = "" '200 to 1000 so sets can have a lot of lines text "" starts
            Regels(z) = ""
        Next
        ReadChords = False
        FirstLine = False
        LineOnlyWithSpaceTop = 0
        LineNumber = 0
        MaatInfoFound = False
        BeatInfoFound = False
        LinesBeforeStart = 0
        TiToStart = 0
        LineLenght = 0
        CountFirstLineTop = 0
        NumberOfChordsInFirstChordline = 0
        FirstChords = 0
        TelChAllInSecond = 0
        bytepos = 0
        TelChCorrectChordsInSecond = 0
        ChordName = ""
        BackupLine = ""
        TextCheck = False
        Addlines = 0
        NumberOfFirstSplittedLines = 0
        RateFound = False

        Do Until Regel Is Nothing 'Loop for each line
            If LineNumber < 2 Then                    'This must come before checking if title is to long for screen
                Do While InStr(Regel, "°") > 0      'and else iterated information at the top line wil not be seen at title
                    Regel = Regel.Remove(InStr(Regel, "°") - 1, 1)
                Loop
                Do While InStr(Regel, "     ") > 0      'and else iterated information at the top line wil not be seen at title
                    Regel = Regel.Remove(InStr(Regel, "     ") - 1, 1)
                Loop
            End If
            LineNumberSave += 1 ' count lines read from original file
            LineNumber += 1 ' count lines read from original file
            If LineNumber = 1 And Not TitleTooLong And Regel.Length > NumberOfChars And Not Saving Then
                TopMost = False
                SetMouseVisible()
                MsgBox(Mnu(106) & vbCrLf & Mnu(107))
                VerbergCursor = Mvisible
                Label1.Text = Regel
                FM = FM * (NumberOfChars / Label1.Text.Length) 'New font size to fit the title
                RichTextBox1.Font = New Font(UsedFont, FM, RichTextBox1.Font.Style) 'New font maat to fit text in window
                TitleTooLong = True
            End If
            ' Tempo is clamped to 25 to 250. Only the first 6 lines are searched, and only the
            ' first "Tempo:" counts.
            If Not MaatInfoFound And LineNumber < 7 And InStr(Regel, "Tempo:") = 1 Then
                Dim MaatInfo As Object
                BeatInfo = Mid(Regel, 7, Len(Regel)) 'Take tempo-value
                MaatInfo = BeatInfo
                'keep MaatInfo within range of Speed
                If MaatInfo > 250 Then MaatInfo = 250
                If MaatInfo < 25 Then MaatInfo = 25
                If MaatInfo < 251 And MaatInfo > 24 Then Speed = MaatInfo
                MaatInfoFound = True
                FoundInfo = True
                If Not Saving Then n -= 1 : GoTo Nextline
            End If

            If Not BeatInfoFound And LineNumber < 7 And InStr(Regel, "Wait»:") = 1 Then
                BeatInfo = Mid(Regel, 7, Len(Regel))
                ADDSeconds = BeatInfo
                ' The "Wait»:" seconds are clamped to -60 to 60 and later added to DelayTime.
                If ADDSeconds > 60 Then ADDSeconds = 60
                If ADDSeconds < -60 Then ADDSeconds = -60

                AddedDelayTimeToolStripMenuItem.Text = ADDSeconds
                BeatInfoFound = True
                FoundInfo = True
                If Not Saving Then n -= 1 : GoTo Nextline
            End If
            ' The rate was already read above, so here the line is only skipped.
            If Not RateFound And Not Saving And LineNumber < 7 And InStr(Regel, "Rate»:") = 1 Then
                RateFound = True
                FoundInfo = True
                If Not Saving Then n -= 1 : GoTo Nextline
            End If

            'Lees lyrics-file, test voor begin regels met Akkoorden (begint met 5 spaties)
            '-----------------------------------------------------------------------------

            If LyricsLine Then FirstlineAndOtherLine = True
            ' A line counts as a chord line when it holds five spaces in a row or a "°", and holds
            ' no ChrW(160). The save code keeps this rule on reopening: chord lines without five
            ' spaces get "°" appended, and lyric lines with five spaces get ChrW(160) appended.
            If (InStr(Regel, "     ") > 0 Or InStr(Regel, "°") > 0) And InStr(Regel, ChrW(160)) = 0 Then    ' CHORDS
                If TextOnly Then Regel = "     "
                LyricsLine = True
                FirstChords = FirstChords + 1
                If FirstlineAndOtherLine And LyricsLine And Not TextOnly Then Lezer.Close() : ErrorMessage() : Exit Sub
                Temptext = Regel & " " 'add one space to include last chord
                For y As Integer = 0 To Len(Temptext) - 1
                    If y < Len(Temptext) - 1 And (Temptext(y) <> " " And Temptext(y) <> "°" And Temptext(y) <> "-" And Temptext(y) <> "/" And Temptext(y) <> "!") Then
                        ChordName = ChordName & Regel(y) 'build up chords one by one till first space found
                    Else
                        If Len(ChordName) > 0 AndAlso (UCase(ChordName(0)) = "A" Or UCase(ChordName(0)) = "B" Or UCase(ChordName(0)) = "C" Or UCase(ChordName(0)) = "D" _
                            Or UCase(ChordName(0)) = "E" Or UCase(ChordName(0)) = "F" Or UCase(ChordName(0)) = "G") Then
                            TelChAllInSecond = TelChAllInSecond + 1    'chords not detected during first test, but used to test this for the second test
                        End If
                        ChordName = ""
                    End If
                Next y
                ' test existence of Chords on first line build up
                If Not FirstLine And Not ReadChords Then
                    bytepos = n 'bytepos is position of the line to read
                    Temptext = Regel & " "
                    For y As Integer = 0 To Len(Temptext) - 1 ' built up chords on linet to look for chords
                        If y < Len(Temptext) - 1 And (Temptext(y) <> " " And Temptext(y) <> "°" And Temptext(y) <> "-" And Temptext(y) <> "/" And Temptext(y) <> "!") Then
                            ChordName = ChordName & Regel(y) 'build up chords one by one till first space found
                        Else
                            If Len(ChordName) > 0 AndAlso (UCase(ChordName(0)) = "A" Or UCase(ChordName(0)) = "B" Or UCase(ChordName(0)) = "C" Or UCase(ChordName(0)) = "D" _
                             Or UCase(ChordName(0)) = "E" Or UCase(ChordName(0)) = "F" Or UCase(ChordName(0)) = "G") Then  'and number of chords found on line in variable
                                ReadChords = True
                                TelChCorrectChordsInSecond = TelChCorrectChordsInSecond + 1
                            End If
                            ChordName = ""
                        End If
                    Next y
                    NumberOfChordsInFirstChordline = TelChCorrectChordsInSecond
                End If
                Chords(n) = Regel 'put text with Chord in new array
                If InStr(Chords(n), "°") > 0 Then Chords(n) = Chords(n).Replace("°", " ")
                If Chords(n).IndexOf(vbTab) > -1 Then Chords(n) = Chords(n).Replace(vbTab, "   ")
                ' The three trailing spaces leave room for a chord that widens. They also make
                ' sure the Y2 scans below reach a separator before indexing past the end of
                ' Chords(n), and that Y + 1 stays inside Temptext.
                Chords(n) = Chords(n) & "   " 'add 3 space to include last chord that normally stand at the end of line
                Temptext = Chords(n)
                Chbckup = ""
                If ChangeKey = 0 Then GoTo ChordLineDone
                Dim XChordChanged(11) As String
                'build a reverse array of the changed chords
                Dim Chbckupptr As Byte = 0
                Dim Bemol, Diees, Flu As Boolean
                Dim Fluptr As Byte
                ' XChordChanged(k) holds ChordChanged(k - 1), with index 0 taking
                ' ChordChanged(11). A flat chord written on the letter at index k is therefore
                ' transposed from the entry one below it.
                For yi As Integer = 0 To 11
                    If yi = 0 Then XChordChanged(yi) = ChordChanged(11)
                    If yi > 0 Then XChordChanged(yi) = ChordChanged(yi - 1)
                Next yi
                If Len(Chords(n)) = 0 Then GoTo ReadNextLine
                ' Each "/" becomes ChrW(160) plus a space, so the bass note after it starts a new
                ' chord and is transposed too. The replacements after the loop turn this back into
                ' "/".
                If InStr(Temptext, "/") > 0 Then Chords(n) = Chords(n).Replace("/", ChrW(160) & " ") : Temptext = Temptext.Replace("/", ChrW(160) & " ")
                For Y As Integer = 0 To Len(Temptext) - 2 'test if line is chord-line
                    ' After a chord is rewritten, Chbckupptr holds its remaining length. The
                    ' positions inside that chord are then skipped, so a suffix letter is not read
                    ' as a new chord.
                    If Chbckupptr > 0 Then Chbckupptr -= 1 'force pointer downwards instead of upwards 
                    If Chbckupptr <= 0 Then
                        Bemol = False
                        Diees = False
                        'Start of reverse chords_________
                        If Y > 0 AndAlso (Temptext(Y - 1) = " " Or Temptext(Y - 1) = "-" Or Temptext(Y - 1) = "/" Or Temptext(Y - 1) = "!") Then Lyrline = True
                        If Y = 0 Then Lyrline = True  ' To cover chords at the first position
                        If Lyrline = True Then
                            Lyrline = False
                            ' Uppercasing turns a flat "b" into "B". For example "Eb" becomes "EB"
                            ' and sets Bemol, while "E#" sets Diees.
                            Chbckup = UCase(Temptext(Y) & Temptext(Y + 1))
                            If Chbckup(1) = "B" Then Bemol = True
                            If Chbckup(1) = "#" Then Diees = True
                            ' Tokens that start with "#" are left untouched.
                            If Chbckup(0) <> "#" Then
                                If Diees Then
                                    Diees = False
                                    For K4 As Integer = 0 To 11
                                        If Chordlist(K4) = Chbckup Then
                                            ' The sharp is replaced in place, which keeps the
                                            ' width; the space appended first keeps the line
                                            ' length for later indexing.
                                            If Len(ChordChanged(K4)) = 2 Then
                                                Chords(n) = Chords(n) & " "
                                                Chords(n) = Chords(n).Remove(Y, 2)
                                                Chords(n) = Chords(n).Insert(Y, ChordChanged(K4))
                                                Chbckupptr = 0
                                                For Y2 As Integer = Y + 1 To Len(Chords(n))
                                                    Chbckupptr += 1
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then GoTo fffND
                                                Next Y2
                                            End If
                                            ' A two-letter sharp that becomes one letter shrinks
                                            ' by one. A space is inserted after the chord to keep
                                            ' the following columns aligned.
                                            If Len(ChordChanged(K4)) = 1 Then
                                                Chords(n) = Chords(n) & "   "
                                                Chords(n) = Chords(n).Remove(Y, 2)
                                                Chords(n) = Chords(n).Insert(Y, ChordChanged(K4))
                                                Chbckupptr = 0
                                                For Y2 As Integer = Y + 1 To Len(Chords(n))
                                                    Chbckupptr += 1
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then
                                                        Chords(n) = Chords(n).Insert(Y + Chbckupptr, " ")
                                                        GoTo fffND
                                                    End If
                                                Next Y2
                                            End If
                                            'End of reverse chords_________
                                            Chbckup = Chbckup(0)
                                            If Chordlist(K4) = Chbckup Then
                                                Chords(n) = Chords(n) & " "
                                                If Len(ChordChanged(K4)) = 2 Then
                                                    Chords(n) = Chords(n).Remove(Y, 2)
                                                    Chords(n) = Chords(n).Insert(Y, ChordChanged(K4))
                                                End If
                                                Chbckupptr = 0
                                                For Y2 As Integer = Y + 1 To Len(Chords(n))
                                                    Chbckupptr += 1
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then
                                                        Chords(n) = Chords(n).Insert(Y + Chbckupptr, " ")
                                                        GoTo fffND
                                                    End If
                                                Next Y2
                                            End If
                                        End If
                                    Next K4
                                ElseIf Bemol Then
                                    'Start of reverse chords_________
                                    Chbckup = Chbckup(0)
                                    Bemol = False
                                    For K4 As Integer = 0 To 11
                                        If Chordlist(K4) = Chbckup Then
                                            ' A flat that transposes to a two-letter name keeps
                                            ' the same width, so no padding is needed.
                                            If Len(XChordChanged(K4)) = 2 Then
                                                Chords(n) = Chords(n) & "  "
                                                Chords(n) = Chords(n).Remove(Y, 2)
                                                Chords(n) = Chords(n).Insert(Y, XChordChanged(K4))
                                                Chbckupptr = 0
                                                For Y2 As Integer = Y + 1 To Len(Chords(n))
                                                    Chbckupptr += 1
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then GoTo fffND
                                                Next Y2
                                            End If
                                            'End of reverse chords_________
                                            If Len(XChordChanged(K4)) = 1 Then
                                                ' The "b" is removed and the letter swapped, so the
                                                ' chord shrinks by one. The space inserted at its
                                                ' end restores the alignment.
                                                Chords(n) = Chords(n) & "  "
                                                Chords(n) = Chords(n).Remove(Y + 1, 1)
                                                Chords(n) = Chords(n).Insert(Y, XChordChanged(K4))
                                                Chords(n) = Chords(n).Remove(Y + 1, 1)
                                                Chbckupptr = 1
                                                For Y2 As Integer = Y + 1 To Len(Chords(n))
                                                    Chbckupptr += 1
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then
                                                        Chords(n) = Chords(n).Insert(Y + Chbckupptr, " ")
                                                        GoTo fffND
                                                    End If
                                                Next Y2
                                            End If
                                        End If
                                    Next K4
                                Else
                                    Chbckup = Chbckup(0)
                                    Flu = False
                                    Fluptr = 0
                                    For TrnsCh As Integer = 0 To 11
                                        If Chordlist(TrnsCh) = Chbckup Then
                                            ' A one-letter chord that becomes two letters (for
                                            ' example C to C#) grows by one. The first separator
                                            ' after it is removed so the following chords keep
                                            ' their columns over the lyrics.
                                            If Len(ChordChanged(TrnsCh)) = 2 Then '3# as C#
                                                Chbckupptr = 0
                                                Chords(n) = Chords(n).Insert(Y, ChordChanged(TrnsCh))
                                                Chords(n) = Chords(n).Remove(Y + 2, 1)
                                                Flu = False
                                                For Y2 As Integer = Y To Len(Chords(n))
                                                    ' Fluptr becomes 1 once the untransposed Temptext
                                                    ' shows two separators side by side from Y onward.
                                                    ' If the first separator in Chords(n) is reached
                                                    ' while Fluptr is still 0, TooMuchSpaces is set.
                                                    ' That flag drives the warning near the end of this
                                                    ' method.
                                                    If Not Flu And (Temptext(Y2) = " " Or Temptext(Y2) = "-" Or Temptext(Y2) = ChrW(160)) AndAlso _
                                                    (Temptext(Y2 + 1) = " " Or Temptext(Y2 + 1) = "-" Or Temptext(Y2 + 1) = ChrW(160)) Then
                                                        Fluptr += 1 : Flu = True
                                                    End If
                                                    If Chords(n)(Y2) = " " Or Chords(n)(Y2) = "-" Or Chords(n)(Y2) = "/" Then ' match ends with a space , dash or slash 
                                                        Chbckupptr += 1
                                                        If Chbckupptr > Fluptr Then TooMuchSpaces = True
                                                        Chords(n) = Chords(n).Remove(Y2, 1)
                                                        GoTo fff
                                                    End If
                                                Next Y2
                                                Exit For
                                            Else
                                                ' A one-letter target keeps the width: the new
                                                ' letter is inserted and the old one removed.
                                                Chords(n) = Chords(n).Insert(Y, ChordChanged(TrnsCh)) '3 as C replaced by D
                                                Chords(n) = Chords(n).Remove(Y + 1, 1)
                                            End If
fff:
                                        End If
                                    Next TrnsCh
                                End If
                            End If
                        End If
                    End If
fffND:
                    Bemol = False
                    Diees = False
                Next Y
                ' The longest pattern must be replaced first. Replacing ChrW(160) alone first
                ' would leave the spaces that were inserted with it in place of the "/".
                Chords(n) = Chords(n).Replace(ChrW(160) & "  ", "/")
                Chords(n) = Chords(n).Replace(ChrW(160) & " ", "/")
                Chords(n) = Chords(n).Replace(ChrW(160), "/")
ChordLineDone:

                'this write is to take a picture if saving instruction is given
                If Saving And LineNumberSave = LinesInOpenFile Then
                    If InStr(Chords(n), "     ") = 0 Then
                        OpenFileForWrite2.Write(Chords(n) & "°")
                    Else
                        OpenFileForWrite2.Write(Chords(n))
                    End If
                End If
                GoTo ReadNextLine
            End If

            'Lees Lyrics en plak er de akkoorden bij die op voorgaande line stonden
            '----------------------------------------------------------------------
            Dim HasText As Boolean = False
            For i As Integer = 1 To Regel.Length - 1
                If Regel(i) <> " " Then HasText = True
                If Regel(i) <> " " And Not TextCheck And Chords(n).Length > 0 Then
                    LinesBeforeStart = n
                    TextCheck = True : FirstLine = True
                End If
            Next i
            If TextOnly Then
                If FoundInfo And n = 2 And Regel.Length > 2 Then
                    Chords(2) = "     " : If LinesBeforeStart = 0 Then LinesBeforeStart = n
                ElseIf n > 2 Then
                    If Regel.Length > 2 Then
                        If LinesBeforeStart = 0 Then LinesBeforeStart = n
                        If LinesBeforeStart > 0 Then Chords(n) = "     "
                        TextCheck = True : FirstLine = True
                    Else : n -= 1 : GoTo Nextline
                    End If
                End If
            End If
            FoundInfo = False
            ' If the first chord line has lyric text under it, its chords add no reading time.
            ' ChordTime then only applies to an intro chord line over an empty line.
            If Regel.Length > 0 And Chords(n).Length > 0 And bytepos = n Then NumberOfChordsInFirstChordline = 0
            If Chords(n).Length > 0 Then FirstLine = True
            LyricsLine = False
            FirstlineAndOtherLine = False
            Regels(n) = Regel
            ' TiToStart sums the lyric characters of the first five lines after the start. If the
            ' first chord line stood alone, the previous line's text is counted one line later
            ' instead.
            If NumberOfChordsInFirstChordline = 0 Then
                If FirstLine And n - 1 <= LinesBeforeStart + 5 And n > LinesBeforeStart Then TiToStart = TiToStart + Len(BackupLine) 'Only get first chars in this case (test on second line)
            Else
                If FirstLine And n <= LinesBeforeStart + 5 And n > LinesBeforeStart Then TiToStart = TiToStart + Len(Regels(n))
            End If
            NrOfSpaces = 0
            Dim FirstLyricLine As Boolean = False
            For Y As Integer = 0 To Len(Regels(n)) - 1
                If Not FirstLyricLine And Regels(n)(Y) <> " " Then FirstLyricLine = True : NrOfSpaces = Y 'get start of first line with lyrics
            Next Y
            ' Adds only the lyric characters without the leading indent. For example "   hello"
            ' adds 5.
            If TextCheck And n > LinesBeforeStart And HasText Then LineLenght = LineLenght + (Len(Regels(n)) - NrOfSpaces) 'count lyrics only after first chordline is found (this is only line length above tiToStart lines)

            'Verhogen teller bij At line count to find empty lines at the top
            '----------------------------------------------------------------

            If Chords(n) = "" Then
                If Regels(n) = "" Then
                    LineOnlyWithSpaceTop = LineOnlyWithSpaceTop + 1
                Else
                    Dim spaces As Boolean = False
                    For y As Integer = 1 To Len(Regels(n))
                        If Mid(Regels(n), y, 1) <> " " Then spaces = True
                    Next y
                    If spaces = False Then
                        LineOnlyWithSpaceTop = LineOnlyWithSpaceTop + 1
                    End If
                End If
            End If
            ' CountFirstLineTop counts the lines from the first chord-paired line onward and is
            ' the divisor of the average below.
            If FirstLine Then CountFirstLineTop = CountFirstLineTop + 1
            ' The ChrW(160) marker added on save is not shown.
            If InStr(Regels(n), ChrW(160)) > 0 Then
                Regels(n) = Regels(n).Replace(ChrW(160), " ")
            End If
            If Saving Then 'write all info to the saving file except that of numbers greater or equal to extraline
                ' Lines before the last end with WriteLine. An empty lyric under a chord line is
                ' written as an empty line so the chord and lyric pairing survives the reload.
                If LineNumberSave < LinesInOpenFile Then
                    If Chords(n) <> "" Then
                        If InStr(Chords(n), "     ") = 0 Then
                            OpenFileForWrite2.WriteLine(Chords(n) & "°")
                        Else
                            OpenFileForWrite2.WriteLine(Chords(n))
                        End If
                    End If
                    If Regels(n) = "" Then
                        OpenFileForWrite2.WriteLine()
                    Else
                        If InStr(Regels(n), "     ") = 0 Then OpenFileForWrite2.WriteLine(Regels(n)) Else OpenFileForWrite2.WriteLine(Regels(n) & ChrW(160))
                    End If
                Else
                    ' The last line of the file is written with Write so the line count stays the
                    ' same.
                    If Chords(n) <> "" And Regels(n) <> "" Then
                        If InStr(Chords(n), "     ") = 0 Then
                            OpenFileForWrite2.WriteLine(Chords(n) & "°")
                        Else
                            OpenFileForWrite2.WriteLine(Chords(n))
                        End If
                        If InStr(Regels(n), "     ") = 0 Then
                            OpenFileForWrite2.Write(Regels(n))
                        Else
                            OpenFileForWrite2.Write(Regels(n) & ChrW(160))
                        End If
                    ElseIf Chords(n) <> "" And Regels(n) = "" Then
                        If InStr(Chords(n), "     ") = 0 Then
                            OpenFileForWrite2.Write(Chords(n) & "°")
                        Else
                            OpenFileForWrite2.Write(Chords(n))
                        End If
                    ElseIf Chords(n) = "" And Regels(n) <> "" Then
                        If InStr(Regels(n), "     ") = 0 Then
                            OpenFileForWrite2.Write(Regels(n))
                        Else
                            OpenFileForWrite2.Write(Regels(n) & ChrW(160))
                        End If

                    End If
                End If
            End If
' Info lines and dropped text-only lines arrive here with n already lowered by one.
Nextline:   BackupLine = Regels(n)

            If Not Instrument = "TextOnly" Then
                Splitsen() 'To check line length smaller than screen and split if required (issue 00381)
            End If
            Regels(n) = Regels(n) & StringColor

            If TextCheck And n < LinesBeforeStart + 5 Then Addlines += 1
            n += 1
ReadNextLine:
            Regel = Lezer.ReadLine
        Loop

        Lezer.Close()
        If Saving Then
            OpenFileForWrite2.Close()
            If System.IO.File.Exists(SaveFilename) Then
                ' "name.$$$" becomes "name.lyr" and replaces the old file; a file saved under its
                ' own .lyr name stays as it is.
                FileToOpen = SaveFilename.Replace(".$$$", ".lyr")
                If FileToOpen <> SaveFilename Then
                    If File.Exists(FileToOpen) Then My.Computer.FileSystem.DeleteFile(FileToOpen)
                    File.Move(SaveFilename, FileToOpen)
                End If
            End If
            OffToolStripMenuItem.PerformClick()
        End If
        ' GeneralSpeed cancels out, so Speed is about 100. Int truncates, so a rounding result
        ' just under 100 gives 99.
        If Not MaatInfoFound Then Speed = Int(GeneralSpeed * (100 / GeneralSpeed))
        ' Squares the general speed: 80 gives 64.
        GeneralspeedSetting = GeneralSpeed * GeneralSpeed / 100
        TempoAandidingToolStripMenuItem1.Text = Speed 'Update tempo when aandiding is found
        CountFirstLineTop = CountFirstLineTop + DoubledLines 'if first lyric line is double from split, add number of splits away from first line

        ' CharsPerLine = (lengte van de lines verbeterd met woordnummer) / aantal lyric lines  *Line length modification
        '---------------------------------------------------------
        Try
            ' The Catch treats a failure in these formulas, such as a zero divisor, as an
            ' unreadable file. Example: CharsPerLine 30, GeneralspeedSetting 64, Speed 100,
            ' FontPixels 73 and FontMaat 28 give 30 / 0.064 = 468.75.
            CharsPerLine = LineLenght / (CountFirstLineTop) 'Take average of all 'words' versus linenumber
            ' More than 50 opening characters means the song has real lyrics. Otherwise the
            ' average chords per chord line is used, scaled by 15.
            If TiToStart > 50 Then
                TempInterval = (CharsPerLine / ((GeneralspeedSetting / 1000) * (Speed / 100)) / (FontPixels / 73)) * (1 + (28 - FontMaat) * (0.9 - SpeedCorrection) / 2)  ' old 10.8 / 12 * GeneralSpeed)/Speed
            Else
                CharsPerLine = TelChAllInSecond / FirstChords
                TempInterval = (CharsPerLine / ((GeneralspeedSetting / 1000) * (Speed / 100)) / (FontPixels / 73)) * 15 * (1 + (28 - FontMaat) * (0.9 - SpeedCorrection) / 2)  ' old 10.8 / 12 * GeneralSpeed)/Speed
            End If
        Catch
            TopMost = False
            Lezer.Close()
            ErrorMessage()
            Exit Sub
        End Try

        ' TiToStart is time to first text and is equal to 0 when first chords are not in the first two positions
        ' NumberOfChordsInFirstChordline is number of chords used to calculate the time before start scrolling
        ' Chords and Lyrics line are paired, therefor lines can contain double lines AndAlso paired lines
        ' Titels and end of the scroll are created by pairing with empty lines
        '------------------------------------------------------------------------
        IntervalVerhouding = Speed / (10 / TempInterval)
        ChordTime = Math.Floor(NumberOfChordsInFirstChordline * 1) 'chord reading time in 0.1 seconds (decrease factor to for example 0.8 to increase time), value is rounded with integer
        If ChordTime > 8 Then ChordTime = 8 'limit maximum reading time for first chordline
        ' Example: TiToStart 120, Addlines 4 and FontMaat 28 give 0.3 * 30 = 9.
        If TiToStart > 50 Then
            If Addlines = 0 Then ErrorMessage() : Exit Sub
            DelayTime = (3 / 10 * (TiToStart / Addlines)) * (28 / FontMaat)  'create reading time for title and band 3 * normal reading speed should be good
        Else
            DelayTime = 10
            ChordTime = 0
        End If
        'Add waiting time from Wait info in info line
        If DelayTime + ChordTime + ADDSeconds < 0 Then
            DelayTime = 0
        Else
            DelayTime += ADDSeconds + ChordTime
        End If
        ' FontMaat 24 multiplies the delay by 1.12; 28 leaves it unchanged.
        DelayTime = DelayTime * (1 + ((28 - FontMaat) * 3 / 100))  'Testiing with bigger delay for small fonts

        ' The end message reuses a trailing empty slot when there is one. Otherwise it goes in
        ' slot n, which the loop below still shows.
        If Regels(n - 1) = "" And Chords(n) = "" Then 'replace end message in empty line if it standing at the end of the lyrics without space for that (when there is no line left)
            Regels(n - 1) = MsgEnd
            n -= 1
        Else
            Regels(n) = MsgEnd
        End If
        'Put the value of the Title time in the timer and text for information togive the user the change to alter it.
        T5Ticks = DelayTime
        TimerToolStripMenuItem1.Text = DelayTime
        Timer5.Enabled = False

        'Text to RichTextBox

        TheLine = 0
        TheLineType = 0
        RichTextBox1.ForeColor = Color.FromArgb(ColorTR, ColorTG, ColorTB)
        TypeFound = False
        ' One Font object for all lines: under Mono every new Font set on the box recolours all
        ' its text in ForeColor.
        Dim LineFont As New Font(UsedFont, FM, RichTextBox1.Font.Style)
        For i As Integer = 1 To n ' NOT SHOW COLORED LINES NOR IN A COMMENT LINE
            ' A marker at the end of a line (*, *2, *3 or *4) picks the lyric colour and is
            ' removed before display.
            Regels(i) = Regels(i).TrimEnd(" "c) 'Remove as much spaces as there are from the end of the line
            'Kijk naar type van de lijn: Commentaar: *1* = Akkoorden: *2* Lyrics
            TheLine = 1
            If Not Chords(i) = "" Then
                Dim SpaceFound As Boolean = False
                If Len(Regels(i)) > 1 Then
                    For y As Integer = 1 To Len(Regels(i))
                        If Mid(Regels(i), y, 1) <> ChrW(160) Then SpaceFound = True
                    Next y
                End If
                If SpaceFound Then
                    If Mid(Regels(i), Regels(i).Length - 1, 2) = "*2" Then TheLine = 2 : Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                    If Mid(Regels(i), Regels(i).Length, 1) = "*" Then TheLine = 2 : Regels(i) = Regels(i).Remove(Regels(i).Length - 1, 1) 'Remove a single * that came from a line * with * but with space beofre that becomes removed when trimmed
                    If Regels(i).Length > 1 AndAlso Mid(Regels(i), Regels(i).Length - 1, 2) = "*3" Then TheLine = 3 : Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                    If Regels(i).Length > 1 AndAlso Mid(Regels(i), Regels(i).Length - 1, 2) = "*4" Then TheLine = 4 : Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                    TypeFound = True
                End If

            Else 'Commentaires
                ' A line without a chord line is shown plain (5), or only as a line break when
                ' blank (6).
                TheLine = 6
                Dim SpaceFound As Boolean = False
                If Len(Regels(i)) > 1 Then
                    For y As Integer = 1 To Len(Regels(i))
                        If Mid(Regels(i), y, 1) <> " " Then SpaceFound = True
                    Next y
                End If
                If SpaceFound Then
                    TheLine = 5
                    If Mid(Regels(i), Regels(i).Length - 1, 2) = "*4" Then
                        TheLine = 4
                        Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                        If i = 1 Then TheLineType = 4
                        TypeFound = True
                    End If
                    If Not TypeFound AndAlso Mid(Regels(i), Regels(i).Length - 1, 2) = "*3" Then
                        TheLine = 3
                        Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                        If i = 1 Then TheLineType = 3
                        TypeFound = True
                    End If
                    If Not TypeFound AndAlso Mid(Regels(i), Regels(i).Length - 1, 2) = "*2" Then
                        TheLine = 2
                        Regels(i) = Regels(i).Remove(Regels(i).Length - 2, 2)
                        If i = 1 Then TheLineType = 2
                        TypeFound = True
                    End If
                    If Regels(i).Length > 0 AndAlso Mid(Regels(i), Regels(i).Length, 1) = "*" Then TheLine = 2 : Regels(i) = Regels(i).Remove(Regels(i).Length - 1, 1) : If i = 1 Then TheLineType = 2
                End If
            End If

            TypeFound = False

            'PLACE IN THE RICHTEXTBOX
            Select Case TheLine
                Case 6 ' Comment lines to be printed white
                    RichTextBox1.Font = LineFont
                    If i > 1 Then
                        If Len(Regels(i)) > 0 Then
                            RichTextBox1.AppendText(vbCrLf & Regels(i))
                        Else
                            RichTextBox1.AppendText(vbCrLf)
                        End If
                    End If

                Case 5 'Lyrics as comments for lined selected in 1 - 4 
                    ' Setting SelectionColor before AppendText colours the appended text, so each
                    ' colour must come before its append.
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorTR, ColorTG, ColorTB)
                    RichTextBox1.Font = LineFont
                    If i = 1 Then RichTextBox1.AppendText(Regels(i))
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Regels(i))

                Case 4 'chord and color change
                    ' Chords above lines before LinesBeforeStart are not shown.
                    If i >= LinesBeforeStart Then
                        RichTextBox1.SelectionColor = Color.FromArgb(ColorAR, ColorAG, ColorAB)
                        RichTextBox1.AppendText(vbCrLf & Chords(i))
                    End If
                    RichTextBox1.Font = LineFont
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorCR3R, ColorCR3G, ColorCR3B)
                    If i = 1 Then RichTextBox1.AppendText(Regels(i))
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Regels(i))

                Case 3
                    If i >= LinesBeforeStart Then
                        RichTextBox1.SelectionColor = Color.FromArgb(ColorAR, ColorAG, ColorAB)
                        RichTextBox1.AppendText(vbCrLf & Chords(i))
                    End If
                    RichTextBox1.Font = LineFont
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorCR2R, ColorCR2G, ColorCR2B)
                    If i = 1 Then RichTextBox1.AppendText(Regels(i))
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Regels(i))

                Case 2 'only color change colorAB stays like it is
                    If i >= LinesBeforeStart Then
                        RichTextBox1.SelectionColor = Color.FromArgb(ColorAR, ColorAG, ColorAB)
                        RichTextBox1.AppendText(vbCrLf & Chords(i))
                    End If
                    RichTextBox1.Font = LineFont
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorCRR, ColorCRG, ColorCRB)
                    If i = 1 Then RichTextBox1.AppendText(Regels(i))
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Regels(i))

                Case 1 'only if lyric linetitles and empty lines are lyrics
                    RichTextBox1.Font = LineFont
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorAR, ColorAG, ColorAB)
                    If i = 1 Then RichTextBox1.AppendText(Chords(i)) 'first line
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Chords(i))
                    RichTextBox1.SelectionColor = Color.FromArgb(ColorTR, ColorTG, ColorTB)
                    If i = 1 Then RichTextBox1.AppendText(Regels(i)) 'first line
                    If i > 1 Then RichTextBox1.AppendText(vbCrLf & Regels(i))
            End Select
        Next i

        ' Selects the whole first line to recolour it from TheLineType after all text is placed.
        RichTextBox1.Select(0, RichTextBox1.GetFirstCharIndexFromLine(1))
        Select Case TheLineType
            Case 2
                RichTextBox1.SelectionColor = Color.FromArgb(ColorCRR, ColorCRG, ColorCRB)
            Case 3
                RichTextBox1.SelectionColor = Color.FromArgb(ColorCR2R, ColorCR2G, ColorCR2B)
            Case 4
                RichTextBox1.SelectionColor = Color.FromArgb(ColorCR3R, ColorCR3G, ColorCR3B)
        End Select

        'WORD COLOR CHANGE
        Dim TextLen As Integer = RichTextBox1.TextLength
        Dim i2 As Integer = 0
        Dim LastPos As Integer = RichTextBox1.Text.LastIndexOf("!!")
        ' Each pass selects the next "!!" from i2 onward (Mono's Find does not select what it finds)
        ' and moves i2 one past its start.
        While i2 < LastPos
            RichTextBox1.Select(RichTextBox1.Find("!!", i2, TextLen, RichTextBoxFinds.None), 2)
            RichTextBox1.SelectionBackColor = Color.FromArgb(ColorWarningR, ColorWarningG, ColorWarningB)
            RichTextBox1.SelectionColor = Color.FromArgb(ColorWarningTR, ColorWarningTG, ColorWarningTB)
            i2 = RichTextBox1.Text.IndexOf("!!", i2) + 1
        End While
        'Change color of end line
        i2 = 0
        LastPos = RichTextBox1.Text.LastIndexOf(MsgEnd)
        ' Only the first occurrence of MsgEnd is coloured.
        RichTextBox1.Select(RichTextBox1.Find(MsgEnd, i2, TextLen, RichTextBoxFinds.None), MsgEnd.Length)
        RichTextBox1.SelectionBackColor = Color.FromArgb(ColorEndR, ColorEndG, ColorEndB)
        RichTextBox1.SelectionColor = Color.FromArgb(ColorEndTR, ColorEndTG, ColorEndTB)

        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
        Dim PlayRhythmMovie As Boolean = False
        Dim PlayDrumBeat As Boolean = False

        If TimerOnOpening Or TimerOnMp3 Then
            TimerToolStripMenuItem1.BackColor = Color.Aqua
            SecondenToolStripMenuItem.BackColor = Color.Aqua
            TimerToolStripMenuItem1.Visible = True
            SecondenToolStripMenuItem.Visible = True
            Timer5.Enabled = True
            If Mp3FileExist Then
                Try
                    PauzeToolStripMenuItem.Visible = True
                    StopToolStripMenuItem.Visible = True
                    If Not IsDrumBeat Then Player.settings.rate = PlaySpeed
                    If Not IsDrumBeat Then PlayRhythmMovie = True Else PlayDrumBeat = True
                Catch ex As Exception
                    SetMouseVisible()
                    MsgBox(ex.Message)
                    VerbergCursor = Mvisible
                End Try
            End If
            PLayerRB = True
        End If

        Dim WithoutTimer As Boolean = False

        If TimerOnPresskey Or TimerOnMp3Presskey Then
            If Mp3FileExist Then
                PlayToolStripMenuItem.Text = Mnu(32)
                PauzeToolStripMenuItem.Visible = True
                StopToolStripMenuItem.Visible = True
            End If
            If StartWithoutTimer And Not Mp3FileExist Then
                TimerToolStripMenuItem1.Text = 0
                TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
                SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
                WithoutTimer = True
            End If

            If Not WithoutTimer Then
                TimerToolStripMenuItem1.BackColor = Color.Aqua
                SecondenToolStripMenuItem.BackColor = Color.Aqua
                TimerToolStripMenuItem1.Visible = True
                SecondenToolStripMenuItem.Visible = True
                If Started And Mp3FileExist Then
                    If Not IsDrumBeat Then Player.settings.rate = PlaySpeed
                    If Not IsDrumBeat Then PlayRhythmMovie = True Else PlayDrumBeat = True
                    PLayerRB = True
                End If
            End If
        End If
        WithoutTimer = False

        'Update textbox statement in Info window to look if changes are made to key
        KeybT = True

        ' And binds tighter than Or, so this reads (ShowPics And KupPressed) Or (ShowPics And
        ' Kchanged).
        If ShowPics And KupPressed Or ShowPics And Kchanged Then RichTextBox1.Height -= PicHeight

        Kchanged = False 'Remove statement of key change to avoid double passage in picture

        ' This reads (ShowPics And Not KupPressed) Or ReadPics.
        If ShowPics And Not KupPressed Or ReadPics Then ShowPictures()
        ReadPics = False

        KupPressed = False

        ' Saving is offered only after a transposition.
        If Not ChangeKey = 0 Then BestandOpslaanToolStripMenuItem.Enabled = True Else BestandOpslaanToolStripMenuItem.Enabled = False

        If ShowConnectedwarning And ConnectedWarning And TooMuchSpaces And Not Saving Then
            TopMost = False
            SetMouseVisible()
            MsgBox(Mnu(99))
            VerbergCursor = Mvisible
        End If

        If Saving Then
            ShowConnectedwarning = False
            Saving = False
            KupPressed = True
            ' The recursive call runs with Saving False, so it happens only once. KupPressed True
            ' sends it down the KupPressed branches, and the connected-chords warning stays off
            ' for it.
            OpenLyr() 'load again this lyr but now saved and easer to read in notepad
        Else
            ShowConnectedwarning = True
        End If

        If Mp3FileExist Then
            AfspeelsnelheidToolStripMenuItem.Visible = True
        Else
            AfspeelsnelheidToolStripMenuItem.Visible = False
        End If

        If MetronoomDialog Then TopMost = False Else If AlwaysVisible Then TopMost = True

        ' Playback starts only after the text is loaded and laid out.
        If PlayDrumBeat Then ' To avoid start of Player.controls.play befor timer-run
            Try
                ' BackgroundLoop repeats the WAV until My.Computer.Audio.Stop is called.
                My.Computer.Audio.Play(WavFile, AudioPlayMode.BackgroundLoop)
                Application.DoEvents()
                DrumPlays = True
            Catch ex As Exception
                SetMouseVisible()
                MsgBox(Mnu(43), MsgBoxStyle.Critical)
                VerbergCursor = Mvisible
                Mp3ontkoppelen()
            End Try
        End If

        If PlayRhythmMovie Then ' To avoid start of Player.controls.play befor timer-run
            Try
                Player.controls.play() 'Start play
                ToolStripMenuItem1.Visible = True
            Catch
                SetMouseVisible()
                MsgBox(Mnu(43), MsgBoxStyle.Critical)
                VerbergCursor = Mvisible
                Mp3ontkoppelen()
            End Try
        Else
            ToolStripMenuItem1.Visible = False
        End If

        LyrRead = True

        If SetMousePointer Then Cursor.Position = New Point(Me.Width * 0.6, Me.Height * 0.2)
        Application.DoEvents()

        If VerbergCursor Then 'verbergcursor is set only if set requirements are true
            If StartFromBrowser Then
                RichTextBox1.Cursor = Cursors.IBeam
                StartFromBrowser = False
                MouseHideTimer.Start()
                Application.DoEvents()
            Else
                MouseOff()
            End If
        End If

        'Set the cursor position to the start
        RichTextBox1.SelectionStart = 0

        Tlines = RichTextBox1.Lines.Length - 1
        ' The point two font sizes above the box bottom picks the line shown near the bottom edge.
        ' The menu then shows how many lines lie below it.
        Y = RichTextBox1.Height - 2 * FM
        CharIndex = RichTextBox1.GetCharIndexFromPosition(New Point(X, Y))
        TeGaanToolStripMenuItem.Text = Tlines - RichTextBox1.GetLineFromCharIndex(CharIndex)

        LockWindowUpdate(IntPtr.Zero) 'end window handle to get error of network drop in title when ajusting font down
        Application.DoEvents()
        RichTextBox1.Focus() 'To activate Down-arrow and up-arrow
    End Sub

End Class
