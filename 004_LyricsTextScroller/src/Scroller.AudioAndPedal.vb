Imports System.IO

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tells of a lyric OpenLyr cannot lay out (two chord lines in a row, no lyric lines) and
    ''' offers to open it in the editor. OpenLyr leaves right after this call, so its window lock
    ''' is released here.
    ''' </summary>
    Private Sub ErrorMessage()
        LockWindowUpdate(IntPtr.Zero)
        NoLyr = True
        StartEditor()
    End Sub

    ''' <summary>
    ''' The volume slider in the menu bar (1 to 16); the keys go back to the lyric afterwards.
    ''' </summary>
    Private Sub TrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VolumeSetting = CType(sender, TrackBar).Value
        Player.settings.volume = VolumeSetting * 6.25
        VolumeSet = True
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Links an audio file, or with IsDrumBeat a drum-beat loop (.wav), to the open lyric. The pair
    ''' is added to AudioFiles.dat as OpenLyr reads it, where a later pair wins; the folder is kept
    ''' in the ini and the lyric is opened again with its audio.
    ''' </summary>
    Sub OpenAudio()
        TopMost = False
        Timer2.Stop()
        SetMouseVisible()
        If FileToOpen = "" Then
            MsgBox(Mnu(38))
            VerbergCursor = Mvisible
            Exit Sub
        End If
        OpenFileDialog2.Title = Mnu(47)
        OpenFileDialog2.FileName = ""
        OpenFileDialog2.Multiselect = False
        If IsDrumBeat Then
            OpenFileDialog2.Filter = "Drum Beat Loop (*.wav)|*.wav"
            OpenFileDialog2.InitialDirectory = PreviousDrumBeatFolder
        Else
            OpenFileDialog2.Filter = "Audio (*.mp3;*.mid;*.wav)|*.mp3;*.mid;*.wav"
            OpenFileDialog2.InitialDirectory = LastMp3Folder
        End If
        Dim Chosen As DialogResult = OpenFileDialog2.ShowDialog()
        VerbergCursor = Mvisible
        If Chosen = Windows.Forms.DialogResult.OK Then
            Dim AudioWriter As New StreamWriter(UserMap & "\AudioFiles.dat", True, System.Text.Encoding.UTF8)
            AudioWriter.WriteLine(FileToOpen)
            If IsDrumBeat Then AudioWriter.WriteLine("<DrumBeatFile>" & OpenFileDialog2.FileName) Else AudioWriter.WriteLine(OpenFileDialog2.FileName)
            AudioWriter.Close()
            If IsDrumBeat Then
                PreviousDrumBeatFolder = Path.GetDirectoryName(OpenFileDialog2.FileName)
                IniMainData = "<BeatFolder>"
                IniData1 = PreviousDrumBeatFolder
            Else
                LastMp3Folder = Path.GetDirectoryName(OpenFileDialog2.FileName)
                IniMainData = "<LastMp3Folder>"
                IniData1 = LastMp3Folder
            End If
            IniData2 = ""
            IniData3 = ""
            WriteIniFile()
            ' The loop is read again from the new pair.
            DrumLoaded = False
            KupPressed = True
            OpenLyr()
        End If
        If AlwaysVisible Then
            TopMost = True
            Timer2.Start()
        End If
    End Sub

    ''' <summary>
    ''' The pedal or Down key. In the pedal modes of &lt;Autostart&gt; the first press after opening
    ''' starts the lyric's audio, when it plays with the lyric, and the countdown (Timer5), or
    ''' scrolling at once without a timer. Any other press starts scrolling when it stands still,
    ''' ending a running countdown, and while scrolling it scrolls faster (Timer4).
    ''' </summary>
    Friend Sub ControleKey()
        If Not LyrRead Then Exit Sub
        KeyIsDown = True
        Lpres = True
        T3ticks = 0
        Timer3.Enabled = True
        If Not Started And (TimerOnPresskey Or TimerOnMp3Presskey) Then
            Started = True
            If Mp3FileExist Then
                If IsDrumBeat Then
                    My.Computer.Audio.Play(WavFile, AudioPlayMode.BackgroundLoop)
                    DrumPlays = True
                Else
                    Player.settings.rate = PlaySpeed
                    Player.controls.play()
                End If
            End If
            If Not (StartWithoutTimer And Not Mp3FileExist) Then
                Timer5.Enabled = True
                Exit Sub
            End If
        End If
        Started = True
        If Not ScrollTimerEnabled Then
            ScrollenGestart = True
            T5Ticks = 0
            Timer5_Tick(Timer5, EventArgs.Empty)
        Else
            Timer1.Stop()
            Timer4.Start()
        End If
    End Sub

    ''' <summary>
    ''' The Up key: while scrolling it scrolls slower (Timer1).
    ''' </summary>
    Friend Sub UpKeyUsed()
        If Not ScrollTimerEnabled Then Exit Sub
        Spres = True
        Timer3.Enabled = True
        Timer4.Stop()
        Timer1.Start()
    End Sub
End Class
