' Sets up the scroller window once, when the form first loads. Scroller_Load first narrows the
' processor affinity and adds a volume slider and a drum-beat item to the menu bar. It then sizes
' the lyric text box to the screen, applies built-in defaults, and lets the settings file override
' them line by line. From the resulting values it works out scroll speed, timer intervals,
' colours, the picture folder, fonts and the menu language. Last, it opens a .lyr file passed on
' the command line, or disables the file actions if there is none. The order matters: defaults
' must be set before the settings file is read, and the settings must be read before anything that
' depends on them is calculated. Every value lives in fields of the partial Scroller class, which
' other handlers read later.
Imports System.IO
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Text.Encoding
Imports System.Management


Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

#Region " Scroller Load "

    ''' <summary>
    ''' Runs once on the form's Load event. Its work falls into three stages: fixed setup, reading
    ''' the ini file, then deriving the UI state from the values read. It returns early, after
    ''' disposing both forms, when MaxNumberOfChars leaves NumberOfChars at 0. Otherwise it ends by
    ''' setting FormLoaded.
    ''' </summary>
    Private Sub Scroller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The Browser form is hidden while the scroller builds itself. Its PrScrCycles value is
        ' copied into ScrCycles on the next lines.
        Browser.Hide()
        ' Suspends painting of this window while controls are resized and recoloured. In the
        ' no-file branch further down, painting is released with LockWindowUpdate(IntPtr.Zero)
        ' before the message box appears.
        LockWindowUpdate(Handle)
        ScrCycles = Browser.PrScrCycles
        ' The cursor is moved for the focus click at the end, and this start position is put back
        ' after it.
        MouseX = Cursor.Position.X
        ' MouseX and MouseY are restored to Cursor.Position as the very last positioning step,
        ' after the synthetic click.
        MouseY = Cursor.Position.Y
        'hyper-treding
        CPUCores = Environment.ProcessorCount
        'interrupt checken.
        Dim p As Process = Process.GetCurrentProcess()
        ' ProcessorAffinity is a bit mask with one bit per logical processor.
        Dim pa As Long = p.ProcessorAffinity
        ' Masking with &HF keeps at most processors 0–3. For example, a mask of &HFF on an
        ' eight-processor machine becomes &H0F, while a mask of &H3 stays &H3.
        pa = pa And &HF
        p.ProcessorAffinity = pa

        'forceer uitvoeren op CPU 0
        Dim thr As ProcessThread = p.Threads(0)
        ' Threads(0) is the first entry in the process's thread collection. A mask of 1 lets that
        ' thread run only on processor 0.
        If thr IsNot Nothing Then thr.ProcessorAffinity = 1
      
        MenuClicked = True
        ToolStripMenuItem1.Visible = False   'source code

        ' Tellen has at least nine entries, indices 0 to 8, and all of them are cleared at every
        ' load.
        For Looper As Integer = 0 To 8
            Tellen(Looper) = 0
        Next

        ' A pending close command is carried over into CloseF1 before any other setup happens.
        If CloseCommand = True Then CloseF1 = True

        ' In de menubar slider toevoegen
        Dim oTrackBar As New TrackBar
        ' AutoSize must be off, or the TrackBar ignores the height taken from the menu strip.
        oTrackBar.AutoSize = False
        oTrackBar.Height = MenuStrip1.Height
        oTrackBar.Minimum = 1
        ' The range 1–16 matches the VolumeSetting check in the ini reader. The player volume is
        ' VolumeSetting × 6.25, so 16 gives 100 and 8 gives 50.
        oTrackBar.Maximum = 16
        ' TrackBar_Scroll is the only handler attached here, so slider movement reaches the rest
        ' of the code through that method.
        AddHandler oTrackBar.Scroll, AddressOf TrackBar_Scroll
        Dim oHost As New ToolStripControlHost(oTrackBar)
        ' Mono finalizes the host after the Scroller is gone, and its Dispose then lays out the
        ' disposed menu bar and ends the program.
        GC.SuppressFinalize(oHost)
        ' The slider is appended after the designer items, so Items(0) and Items(1), whose fonts
        ' are set below, are still the original menu entries.
        MenuStrip1.Items.Add(oHost)

        'drumslag plaatsen op de menubar

        Drum_beat.Padding = New Padding(0, 0, 0, 0)
        AddHandler Drum_beat.Click, AddressOf Drum_beat_Click

        ' Drum_beat is added after the slider, so it appears to the right of it on the menu bar.
        MenuStrip1.Items.Add(Drum_beat)

        TimerToolStripMenuItem1.AutoSize = False
        Panel1.Visible = False
        Label1.Visible = False
        ' Chordlist holds the twelve semitones in ascending order starting at A, using sharps
        ' only. Index arithmetic modulo 12 therefore moves a chord by semitones.
        Chordlist(0) = "A"
        Chordlist(1) = "A#"
        Chordlist(2) = "B"
        Chordlist(3) = "C"
        Chordlist(4) = "C#"
        Chordlist(5) = "D"
        Chordlist(6) = "D#"
        Chordlist(7) = "E"
        Chordlist(8) = "F"
        Chordlist(9) = "F#"
        Chordlist(10) = "G"
        Chordlist(11) = "G#"
        Hresolutie = Screen.PrimaryScreen.Bounds.Width
        ' The menu strip height is scaled by VerhH before any control below it is positioned from
        ' MenuStrip1.Bounds.Bottom.
        MenuStrip1.Height *= VerhH
        SliderWidth = oHost.Width
        MenuStrip1.Items(0).Font = New Font("Segoe UI", 12.5 * VerhH)
        MenuStrip1.Items(1).Font = New Font("Segoe UI", 12.5 * VerhH)
        MenuStrip1.Font = New Font("Segoe UI", 12.5 * VerhH)
        TimerToolStripMenuItem1.AutoSize = False
        TimerToolStripMenuItem1.Height = MenuStrip1.Height
        ' The box is 2 pixels wider than the working area and placed at x = -2. Its left border is
        ' pushed off screen while it still reaches the right edge.
        RichTextBox1.Width = My.Computer.Screen.WorkingArea.Width + 2
        RichTextBox1.Location = New Point(-2, MenuStrip1.Bounds.Bottom)
        ' The two primary-screen terms cancel, leaving WorkingArea.Height − menu bottom −
        ' TitlebarHeight. For example, a working area of 1040 with a menu bottom of 40 and a title
        ' bar of 30 gives 970.
        RichTextBox1.Height = (Screen.PrimaryScreen.Bounds.Height) - ((Screen.PrimaryScreen.Bounds.Height) - My.Computer.Screen.WorkingArea.Height) - (MenuStrip1.Bounds.Bottom) - TitlebarHeight
        SliderWidth = oHost.Width


        PauzeToolStripMenuItem.Visible = False
        StopToolStripMenuItem.Visible = False
        ' Ondermaat and Bovenmaat capture the text box's height and top only after the layout
        ' above, so the text box must be sized first.
        Ondermaat = RichTextBox1.Height
        Bovenmaat = RichTextBox1.Bounds.Top
        ' The default of 15 is also the value used when the ini gives a fade-out speed of 31 or
        ' more.
        FadeOutSpeed = 15
        ' This is the default picture height. A <Pictures> block in the ini replaces it.
        Beeldhoogte = 150 * VerhH


        'Panel kleuren
        Panel1.BackColor = Color.DarkBlue
        ' Every colour, mode and font value from here to the file reading is a default. The ini
        ' loop overwrites any value whose tag it finds; values without a tag keep these defaults.
        ColorEndR = 255
        ColorEndG = 0
        ColorEndB = 0
        'Tekst kleur voor startscherm
        ColorEndTR = 255
        ColorEndTG = 255
        ColorEndTB = 0
        ColorCR2R = 255
        ColorCR2G = 255
        ColorCR2B = 0
        ColorCR3R = 255
        ColorCR3G = 128
        ColorCR3B = 0
        ColorCRR = 0
        ColorCRG = 255
        ColorCRB = 64
        ColorPR = 0
        ColorPG = 0
        ColorPB = 50
        ' The main colours are kept as strings and converted when passed to Color.FromArgb. They
        ' are also joined as text in the end-marker comparison after the ini is read.
        ColorR = "0"
        ColorG = "0"
        ColorB = "50"
        ColorWarningR = 255
        ColorWarningG = 0
        ColorWarningB = 0
        ColorWarningTR = 255
        ColorWarningTG = 255
        ColorWarningTB = 0

        ' The Text property receives the number 0, which Visual Basic converts to the string "0".
        AddedDelayTimeToolStripMenuItem.Text = 0
        ADDSeconds = 0
        ChangeKey = 0
        ' Timer-on-opening is the default autostart mode and also the fallback for an unrecognised
        ' <Autostart> value.
        TimerOnOpening = True
        TimerOnPresskey = False
        TimerOnMp3 = False
        TimerOnMp3Presskey = False
        StartWithoutTimer = False
        AlwaysVisible = False
        LastSelected = True
        ' A GeneralSpeed of 100 gives a GeneralspeedSetting of 100 × 100 / 100 = 100 when the
        ' value is squared after reading.
        GeneralSpeed = 100
        'Font
        UsedFont = "LyricsText 1"
        FontMaat = 20
        ' Style True means bold. False means bold italic. Only the third line of a <FontSetting>
        ' block can change it.
        Dim Style As Boolean
        Style = True
        'Kleuren
        ColorAR = "0"
        ColorAG = "250"
        ColorAB = "250"
        ColorTR = "200"
        ColorTG = "200"
        ColorTB = "200"
        ' A VolumeSetting of 8 is the midpoint of the 1–16 slider range, which is 50 on the
        ' player's 0–100 volume scale.
        VolumeSetting = 8
        PlaySpeed = 1

        ' Aqua is the colour that marks the active choice in each menu pair throughout this
        ' method. These lines mark the defaults before the ini may change them.
        OnToolStripMenuItem.BackColor = Color.Aqua
        OffToolStripMenuItem1.BackColor = Color.WhiteSmoke
        StandaardKleurToolStripMenuItem.BackColor = Color.Aqua

        AanToolStripMenuItem5.BackColor = Color.Aqua
        UitToolStripMenuItem5.BackColor = Color.GhostWhite

        'Hier gaat hij zoeken naar de user mappen
        UserMap = LocalDir + "\LyricsTextScroller"
        DefaultFolderNameToolStripMenuItem.Text = UserMap
        ChoosenFolderNameToolStripMenuItem.Text = ""

        'Kijkbij started of de  mappen er wel is, 
        If Directory.Exists(UserMap) = False Then
            System.IO.Directory.CreateDirectory(UserMap)
        End If


        ' An empty ini file is created when none exists, so the StreamReader below always has a
        ' file to open. With an empty file the loop never runs and every default stays.
        IniFile = LocalDir + "\LyricsTextScroller\LyricsTextScroller.ini"
        If System.IO.File.Exists(IniFile) = False Then
            System.IO.File.Create(IniFile).Dispose()
        End If


        MetronoomDataFile = LocalDir + "\LyricsTextScroller\Metronoom.dat"

        IniFile = LocalDir + "\LyricsTextScroller\LyricsTextScroller.ini"
        If System.IO.File.Exists(IniFile) = False Then
            System.IO.File.Create(IniFile).Dispose()
        End If

        ' An empty metronome data file is created so later code can read it without first checking
        ' that it exists.
        If System.IO.File.Exists(MetronoomDataFile) = False Then
            System.IO.File.Create(MetronoomDataFile).Dispose()
        End If

        ' Leest ini file
        Dim strLine As String = ""
        ' The Catch is empty. A read error ends parsing at that point, keeping the values read so
        ' far and the defaults for the rest.
        Try
            Using objReader As New StreamReader(IniFile, UTF8)
                ' The ini format is a tag line followed by a fixed number of value lines for that
                ' tag. Each If below compares the current strLine in turn, and value lines are
                ' consumed with further ReadLine calls inside the matching block.
                Do While objReader.Peek() <> -1
                    strLine = objReader.ReadLine()
                    ' Only the exact value "Off" changes VerbergCursor. Any other value leaves it
                    ' as it was.
                    If strLine = "<HideMouse>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then VerbergCursor = False
                    End If


                    If strLine = "<PictureFolder>" Then
                        strLine = objReader.ReadLine()
                        PicTureMap = strLine
                    End If

                    ' Exactly "On" enables the chord conversion. Any other text, including an
                    ' empty line, turns it off and marks the Off item.
                    If strLine = "<Change # chords to general used chords>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "On" Then
                            AanToolStripMenuItem5.BackColor = Color.Aqua
                            UitToolStripMenuItem5.BackColor = Color.GhostWhite
                            ChangeAtoB = True
                        Else
                            AanToolStripMenuItem5.BackColor = Color.GhostWhite
                            UitToolStripMenuItem5.BackColor = Color.Aqua
                            ChangeAtoB = False
                        End If
                    End If


                    If strLine = "<BeatFolder>" Then
                        strLine = objReader.ReadLine()

                        PreviousDrumBeatFolder = strLine
                    End If

                    If strLine = "<DefaultWarningColor>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "On" Then StandaardKleurToolStripMenuItem1.BackColor = Color.Aqua

                    End If


                    ' A "Yes" only highlights the menu item here. After parsing, the item is also
                    ' highlighted when both end colours equal the main background.
                    If strLine = "<HideEndOfLyric>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Yes" Then VerbergenToolStripMenuItem.BackColor = Color.Aqua
                    End If

                    If strLine = "<DefaultEndOfLyr>" Then
                        strLine = objReader.ReadLine()
                        ' Anything other than "Yes" removes the Aqua set on this item among the
                        ' defaults.
                        If strLine <> "Yes" Then StandaardKleurToolStripMenuItem.BackColor = SystemColors.Control

                    End If

                    If strLine = "<GeneralSpeed>" Then
                        strLine = objReader.ReadLine() 'begin 100 % - 500%
                        ' Only values from 25 to 500 are accepted. Non-numeric text gives Val 0,
                        ' so it is rejected and GeneralSpeed keeps its value.
                        If Val(strLine) > 24 And Val(strLine) < 501 Then
                            GeneralSpeed = Val(strLine)
                        End If
                        ' Squaring makes the setting grow faster than the percentage. For example,
                        ' 200 gives 400 and 50 gives 25.
                        GeneralspeedSetting = (GeneralSpeed * GeneralSpeed) / 100
                    End If

                    If strLine = "<SpeedCorrection>" Then 'Automatisch compenseren van trage laptops
                        strLine = objReader.ReadLine() 'On / off
                        ' Exactly "Off" disables the speed correction. Every other value enables
                        ' it, matching the default highlight.
                        If strLine = "Off" Then
                            SpeedCorOff = True
                            OnToolStripMenuItem.BackColor = Color.WhiteSmoke
                            OffToolStripMenuItem1.BackColor = Color.Aqua
                        Else
                            SpeedCorOff = False
                            OnToolStripMenuItem.BackColor = Color.Aqua
                            OffToolStripMenuItem1.BackColor = Color.WhiteSmoke
                        End If
                    End If

                    If strLine = "<FadeOutSpeed>" Then
                        strLine = objReader.ReadLine()

                        ' Values below 31 are taken, including negative ones. NoFadeOut is set
                        ' only for the literal text "0". Text such as "00" gives FadeOutSpeed 0
                        ' with NoFadeOut False.
                        If Val(strLine) < 31 Then
                            If strLine = "0" Then
                                NoFadeOut = True
                            Else
                                NoFadeOut = False
                            End If
                            FadeOutSpeed = Val(strLine)
                        Else
                            FadeOutSpeed = 15 ' Indien de waarde correct is overnemen anders default waarde 15
                        End If
                    End If
                    If strLine = "<RepeatPause>" Then

                        strLine = objReader.ReadLine()
                        ' No range check applies to RepeatPause. Non-numeric text gives 0.
                        RepeatPause = Val(strLine)
                    End If


                    ' The next three lines are taken as red, green and blue, stored as read and
                    ' converted only when a colour is built. The same three-line pattern is used
                    ' by the other colour tags.
                    If strLine = "<EndBackColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorEndR = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorEndG = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorEndB = strLine
                    End If

                    If strLine = "<EndTextColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorEndTR = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorEndTG = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorEndTB = strLine
                    End If

                    If strLine = "<LastVolume>" Then
                        strLine = objReader.ReadLine()
                        VolumeSetting = Val(strLine)
                        ' Values outside 1–16, including non-numeric text (Val 0), fall back to 8.
                        If VolumeSetting < 1 Or VolumeSetting > 16 Then VolumeSetting = 8
                    End If

                    ' Each picture-view flag follows the same rule: only "Off" clears it, and any
                    ' other value leaves it unchanged.
                    If strLine = "<GuitarPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then GuitarView = False
                    End If
                    If strLine = "<Banjo5PicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then Banjo5View = False
                    End If
                    If strLine = "<BanjoPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then BanjoView = False
                    End If
                    If strLine = "<UkulelePicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then UkuleleView = False
                    End If
                    If strLine = "<MandolinPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then MandolinView = False
                    End If
                    If strLine = "<MandolaPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then MandolaView = False
                    End If
                    If strLine = "<BouzoukiPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then BouzoukiView = False
                    End If
                    If strLine = "<KeyboardPicView>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then KeyboardView = False
                    End If
                    If strLine = "<Instrument>" Then
                        strLine = objReader.ReadLine()

                        ' The instrument name is checked after parsing. Unknown names become
                        ' "Guitar".
                        Instrument = strLine
                    End If

                    ' This tag has two value lines: the picture height, which replaces the 150 ×
                    ' VerhH default, and then a visibility flag where anything but "Off" shows the
                    ' pictures.
                    If strLine = "<Pictures>" Then
                        strLine = objReader.ReadLine()
                        Beeldhoogte = strLine

                        strLine = objReader.ReadLine()
                        If strLine = "Off" Then
                            ShowPics = False

                        Else
                            ShowPics = True

                        End If

                    End If

                    If strLine = "<SecondColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorCRR = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorCRG = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorCRB = strLine
                    End If

                    If strLine = "<ThirdColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorCR2R = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorCR2G = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorCR2B = strLine
                    End If

                    If strLine = "<FourthColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorCR3R = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorCR3G = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorCR3B = strLine
                    End If

                    If strLine = "<BackColor>" Then
                        strLine = objReader.ReadLine() 'R
                        ColorR = strLine
                        strLine = objReader.ReadLine() 'G
                        ColorG = strLine
                        strLine = objReader.ReadLine() 'B
                        ColorB = strLine
                    End If


                    ' When the first line is "SameAsMain", no further lines are read and
                    ' PictBackColorSame keeps its value. Otherwise three lines follow: red, passed
                    ' through Val, then green and blue.
                    If strLine = "<PictureBackColor>" Then
                        strLine = objReader.ReadLine()

                        If strLine <> "SameAsMain" Then
                            PictBackColorSame = False
                            ColorPR = Val(strLine) 'R
                            strLine = objReader.ReadLine() 'G
                            ColorPG = strLine
                            strLine = objReader.ReadLine() 'B
                            ColorPB = strLine
                        End If

                    End If


                    If strLine = "<LastMp3Folder>" Then
                        strLine = objReader.ReadLine()

                        LastMp3Folder = strLine
                    End If

                    If strLine = "<LastOpenLyrDir>" Then
                        strLine = objReader.ReadLine()

                        LastOpenLyrDir = strLine
                    End If

                    ' This block has three value lines: the remember flag, the key offset, and the
                    ' connection-warning flag. The key line is read even when the key is not
                    ' remembered, so the reader stays aligned with the next line.
                    If strLine = "<Changekey>" Then 'Terugzetten van de sleutel bij het openen van een lyric

                        strLine = objReader.ReadLine() 'on/Off
                        If strLine = "Off" Then
                            RememberKchange = False
                            InstellingBehoudenToolStripMenuItem.BackColor = Color.WhiteSmoke
                            InstellingeWissenToolStripMenuItem.BackColor = Color.Aqua

                        Else
                            RememberKchange = True
                            InstellingBehoudenToolStripMenuItem.BackColor = Color.Aqua
                            InstellingeWissenToolStripMenuItem.BackColor = Color.WhiteSmoke
                        End If

                        strLine = objReader.ReadLine() 'key
                        If RememberKchange = True Then
                            ChangeKey = Val(strLine)
                            ' A non-zero remembered key shows the KToolStripMenuItem with the
                            ' offset as its text, and colours the key-change item yellow on red.
                            If ChangeKey <> 0 Then
                                KToolStripMenuItem.Visible = True
                                KToolStripMenuItem.Text = ChangeKey
                                KeyChanToolStripMenuItem.BackColor = Color.Yellow
                                KeyChanToolStripMenuItem.ForeColor = Color.Red
                            End If
                        End If


                        strLine = objReader.ReadLine() ' Toestemming is nodig om verbinding met muziekarchief te maken

                        If strLine = "Off" Then
                            ConnectedWarning = False
                        Else
                            ConnectedWarning = True
                        End If
                    End If

                    ' Six values are recognised. Two of them set StartWithoutTimer in addition to
                    ' a pedal-related flag: "StartTimerOnMp3PressedOff" sets TimerOnMp3Presskey,
                    ' and "StartTimerOnMp3Off" sets TimerOnPresskey.
                    If strLine = "<Autostart>" Then
                        strLine = objReader.ReadLine()
                        If strLine = "LyropenAtOpening" Then
                            TimerOnOpening = True
                            TimerOnPresskey = False
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = False
                            StartWithoutTimer = False
                            BijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
                        End If
                        If strLine = "LyrOpenAtPedalPress" Then
                            TimerOnOpening = False
                            TimerOnPresskey = True
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = False
                            StartWithoutTimer = False
                            BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = Color.Aqua
                        End If
                        If strLine = "MusicOnOpening" Then
                            TimerOnOpening = False
                            TimerOnPresskey = False
                            TimerOnMp3 = True
                            TimerOnMp3Presskey = False
                            StartWithoutTimer = False
                            StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
                        End If
                        If strLine = "MusicOnPedalPress" Then
                            TimerOnOpening = False
                            TimerOnPresskey = False
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = True
                            StartWithoutTimer = False
                            StartenNaDrukOpPedaalToolStripMenuItem.BackColor = Color.Aqua
                        End If
                        If strLine = "StartTimerOnMp3PressedOff" Then
                            TimerOnOpening = False
                            TimerOnPresskey = False
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = True
                            StartWithoutTimer = True
                            IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = Color.Aqua
                        End If
                        If strLine = "StartTimerOnMp3Off" Then
                            TimerOnOpening = False
                            TimerOnPresskey = True
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = False
                            StartWithoutTimer = True
                            OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = Color.Aqua
                        End If

                        ' Any value outside the six names, including an empty line, resets to the
                        ' timer-on-opening mode and highlights its menu item.
                        If strLine <> "LyropenAtOpening" And strLine <> "LyrOpenAtPedalPress" And strLine <> "MusicOnOpening" And
                                strLine <> "MusicOnPedalPress" And strLine <> "StartTimerOnMp3PressedOff" And strLine <> "StartTimerOnMp3Off" Then
                            TimerOnOpening = True
                            TimerOnPresskey = False
                            TimerOnMp3 = False
                            TimerOnMp3Presskey = False
                            StartWithoutTimer = False
                            BijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
                        End If
                    End If

                    If strLine = "<Visible>" Then 'always on top
                        strLine = objReader.ReadLine()

                        ' Only the exact line "AlwaysVisible=On" keeps the window on top.
                        If strLine = "AlwaysVisible=On" Then
                            AlwaysVisible = True
                        Else
                            AlwaysVisible = False
                        End If

                    End If

                    If strLine = "<SelectFile>" Then 'Laatst gekozen lyric laden at opening
                        strLine = objReader.ReadLine()
                        If strLine = "SelectFile" Then
                            LastSelected = True
                        Else
                            LastSelected = False
                        End If
                    End If


                    If strLine = "<FontSetting>" Then

                        ' This block has three lines: the font name, the size, and the style.
                        strLine = objReader.ReadLine() 'Ingestelde Font
                        UsedFont = strLine
                        strLine = objReader.ReadLine() ' Ingestelde fontmaat
                        ' Sizes outside 14–28 become 20. For example, "30" gives 20 and "16" gives
                        ' 16.
                        If Val(strLine) < 14 Or Val(strLine) > 28 Then FontMaat = 20 Else FontMaat = Val(strLine)
                        strLine = objReader.ReadLine() 'Bold
                        ' Any style text other than "Bold" switches to bold italic.
                        If strLine <> "Bold" Then Style = False

                    End If

                    If strLine = "<ColorWarning>" Then
                        strLine = objReader.ReadLine()
                        ColorWarningR = strLine
                        strLine = objReader.ReadLine()
                        ColorWarningG = strLine
                        strLine = objReader.ReadLine()
                        ColorWarningB = strLine
                    End If

                    If strLine = "<TextColorW>" Then
                        ' Each of the three warning text colour lines is read directly into its
                        ' field, without going through strLine.
                        ColorWarningTR = objReader.ReadLine()
                        ColorWarningTG = objReader.ReadLine()
                        ColorWarningTB = objReader.ReadLine()

                    End If


                    If strLine = "<ChordColor>" Then
                        strLine = objReader.ReadLine()
                        ColorAR = strLine
                        strLine = objReader.ReadLine()
                        ColorAG = strLine
                        strLine = objReader.ReadLine()
                        ColorAB = strLine
                    End If

                    If strLine = "<TextColor>" Then
                        strLine = objReader.ReadLine()
                        ColorTR = strLine
                        strLine = objReader.ReadLine()
                        ColorTG = strLine
                        strLine = objReader.ReadLine()
                        ColorTB = strLine
                    End If

                    'Taal
                    If strLine = "<Language>" Then
                        strLine = objReader.ReadLine()
                        ' The stored value is either one of the built-in language names or a path
                        ' to a language file. It is resolved after parsing.
                        MenuTaal = strLine
                    End If

                Loop
            End Using
        Catch
        End Try


        ' The calculation is repeated here so a file without a <GeneralSpeed> tag still gets 100
        ' from the default.
        GeneralspeedSetting = (GeneralSpeed * GeneralSpeed) / 100 'Berekening van lyric delay

        If VerbergCursor = True Then
            AanToolStripMenuItem6.BackColor = Color.Aqua
            UitToolStripMenuItem6.BackColor = Color.WhiteSmoke
        Else
            AanToolStripMenuItem6.BackColor = Color.WhiteSmoke
            UitToolStripMenuItem6.BackColor = Color.Aqua
        End If

        ' When the picture background follows the main screen, it takes the main R, G and B values
        ' read from <BackColor>.
        If PictBackColorSame = True Then
            ZelfdeAlsHoofdschermToolStripMenuItem.BackColor = Color.Aqua
            ColorPR = ColorR
            ColorPG = ColorG
            ColorPB = ColorB
        Else
            AnderToolStripMenuItem.BackColor = Color.Aqua
        End If

        ' Timer2 is started only in always-on-top mode.
        If AlwaysVisible = True Then Timer2.Start()

        ' Both intervals are scaled by 28 / FontMaat. At FontMaat 20, Timer1 gets 140 ms, while
        ' Timer4 gets 71.43, which the Integer property stores as 71. At 28, both get 100.
        Timer1.Interval = 100 * (28 / FontMaat)
        Timer4.Interval = 100 / (28 / FontMaat)

        ' Concatenation binds tighter than "=", so each triple is compared as one string. For
        ' example, with the defaults of 0, 0 and 50, the text "0050" must match for both the end
        ' text colour and the end background colour.
        If ColorEndTR & ColorEndTG & ColorEndTB = ColorR & ColorG & ColorB And ColorEndR & ColorEndG & ColorEndB = ColorR & ColorG & ColorB Then

            VerbergenToolStripMenuItem.BackColor = Color.Aqua

        End If
        ' Autostart is turned off so that setting a media file on the player does not begin
        ' playback by itself.
        Player.settings.autoStart = False
        oTrackBar.Value = VolumeSetting
        ' The player volume runs from 0 to 100. A VolumeSetting of 8 gives 50.
        Player.settings.volume = VolumeSetting * 6.25

        ' Each of these pairs highlights the menu item that matches the value read. The other item
        ' keeps the colour it was given earlier.
        If ConnectedWarning = True Then
            AanToolStripMenuItem4.BackColor = Color.Aqua
        Else
            UitToolStripMenuItem4.BackColor = Color.Aqua
        End If

        If RememberKchange = True Then
            InstellingBehoudenToolStripMenuItem.BackColor = Color.Aqua
        Else
            InstellingeWissenToolStripMenuItem.BackColor = Color.Aqua
        End If

        If LastSelected = True Then
            AanToolStripMenuItem2.BackColor = Color.Aqua
        Else
            UitToolStripMenuItem.BackColor = Color.Aqua
        End If

        If AlwaysVisible = True Then
            AanToolStripMenuItem1.BackColor = Color.Aqua
        Else
            UitToolStripMenuItem1.BackColor = Color.Aqua
        End If

        If TimerOnOpening = True Then BijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua

        ' A missing or unrecognised instrument name becomes "Guitar", so the Select Case below
        ' always marks one menu item.
        If Instrument <> "Guitar" And Instrument <> "Banjo_5-Str" And Instrument <> "Banjo" And Instrument <> "Ukulele" And
           Instrument <> "Mandolin" And Instrument <> "Bouzouki" And Instrument <> "Mandola" And Instrument <> "Keyboard" And
           Instrument <> "TextOnly" Then Instrument = "Guitar"

        Select Case Instrument
            Case "Guitar"
                GitaarToolStripMenuItem.BackColor = Color.Aqua
            Case "Banjo_5-Str"
                Banjo5StringToolStripMenuItem.BackColor = Color.Aqua
            Case "Banjo"
                Banjo4StringToolStripMenuItem.BackColor = Color.Aqua
            Case "Ukulele"
                UkeleleToolStripMenuItem.BackColor = Color.Aqua
            Case "Mandolin"
                MandolineToolStripMenuItem.BackColor = Color.Aqua
            Case "Bouzouki"
                BouzoukiToolStripMenuItem.BackColor = Color.Aqua
            Case "Mandola"
                MandolaToolStripMenuItem.BackColor = Color.Aqua

            Case "Keyboard"
                KeyboardToolStripMenuItem.BackColor = Color.Aqua
            Case "TextOnly"
                ' Text-only mode hides both picture menus, and pictures are switched off below.
                TextOnly = True
                TextOnlyToolStripMenuItem.BackColor = Color.Aqua
                AfbeeldingenToolStripMenuItem.Visible = False
                KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = False

        End Select

        'Pictures
        If ShowPics = True Then
            AanToolStripMenuItem3.BackColor = Color.Aqua
        Else
            UitToolStripMenuItem3.BackColor = Color.Aqua
        End If

        ' A custom picture folder is used only when it exists and differs from the default. Its
        ' instrument subfolder is then appended. For example, "D:\Pics" with "Ukulele" becomes
        ' "D:\Pics\Chords\Ukulele\".
        If Directory.Exists(PicTureMap) = True And PicTureMap <> LocalDir + "\LyricsTextScroller" Then
            ChoosenFolderNameToolStripMenuItem.Text = PicTureMap
            DefaultFolderNameToolStripMenuItem.Visible = False
            PicTureMap += "\Chords\" & Instrument & "\"
            DefaultFolderToolStripMenuItem.BackColor = Color.WhiteSmoke
            SelectFolderToolStripMenuItem.BackColor = Color.Aqua
        Else
            ' The chosen-folder entry is hidden only when the saved folder does not exist. When it
            ' equals the default folder, the path still falls back to UserMap.
            If Directory.Exists(PicTureMap) = False Then
                ChoosenFolderNameToolStripMenuItem.Text = ""
                ChoosenFolderNameToolStripMenuItem.Visible = False
            End If

            PicTureMap = UserMap & "\Chords\" & Instrument & "\"

            DefaultFolderToolStripMenuItem.BackColor = Color.Aqua
            SelectFolderToolStripMenuItem.BackColor = Color.WhiteSmoke
        End If

        ' The instrument folder is created when it is missing. If it holds no .png files, pictures
        ' are turned off, even when the ini had them on.
        If Instrument <> "TextOnly" Then
            If Directory.Exists(PicTureMap) = False Then
                System.IO.Directory.CreateDirectory(PicTureMap)
            End If


            Dim dirInfo As New System.IO.DirectoryInfo(PicTureMap)

            If dirInfo.GetFiles("*.png").Length = 0 Then
                ShowPics = False
            End If
        Else
            ShowPics = False
        End If

        ' The colour fields are converted to integers for Color.FromArgb. Each component must lie
        ' within 0–255.
        Panel1.BackColor = Color.FromArgb(ColorPR, ColorPG, ColorPB)
        RichTextBox1.BackColor = Color.FromArgb(ColorR, ColorG, ColorB)
        RichTextBox1.ForeColor = Color.FromArgb(ColorTR, ColorTG, ColorTB)

        'Bereken de PictureBox hoogte op
        PicHeight = Beeldhoogte * VerhV
        Fontverh = VerhV / 0.75

        Label1.Location = New Point(0, 0)
        Label1.Font = New Font("LyricsText 1", FontMaat * VerhH, FontStyle.Bold Or FontStyle.Italic)
        ' FontPixels is always measured with "LyricsText 1" bold italic, whatever font is saved.
        ' It is the fixed reference for the FM ratio below, so it must be taken before Label1
        ' gets the user font.
        FontPixels = Label1.Font.GetHeight

        ' This font is used only to measure the height of the user's font for the FM ratio. It is
        ' replaced below.
        If Style = True Then
            Label1.Font = New Font(UsedFont, FontMaat * VerhH, FontStyle.Bold)
        Else
            Label1.Font = New Font(UsedFont, FontMaat * VerhH, FontStyle.Bold Or FontStyle.Italic)
        End If

        ' FM scales FontMaat by how tall the reference font measured above is compared with the
        ' chosen font, so every font gets about the same line height. If the chosen font is 10%
        ' taller than the reference, FM is about 0.91 × FontMaat × Fontverh.
        FM = System.Convert.ToSingle(FontPixels) / (Label1.Font.GetHeight) * FontMaat * Fontverh
        ' Each built-in font applies its own extra factor to FM and sets SpeedCorrection. For
        ' example, with LyricsText 3 at FontMaat 20, a Fontverh of 1.333 and equal heights, FM is
        ' 26.67 × 0.87 ≈ 23.2. Any other font name leaves FM and SpeedCorrection unchanged.
        Select Case UsedFont
            Case "LyricsText 1"
                FM *= 0.9
                SpeedCorrection = 0.9
                Lettertype1ToolStripMenuItem.BackColor = Color.Aqua
                If Style = True Then
                    NormaalToolStripMenuItem.BackColor = Color.Aqua
                Else
                    CursiefToolStripMenuItem.BackColor = Color.Aqua
                End If

            Case "LyricsText 2"
                FM *= 0.9
                SpeedCorrection = 0.9
                Lettertype2ToolStripMenuItem.BackColor = Color.Aqua
                If Style = True Then
                    NormaalToolStripMenuItem1.BackColor = Color.Aqua
                Else
                    CursiefToolStripMenuItem1.BackColor = Color.Aqua
                End If

            Case "LyricsText 3"
                FM *= 0.87
                SpeedCorrection = 0.86
                Lettertype3ToolStripMenuItem.BackColor = Color.Aqua
                If Style = True Then
                    NormaalToolStripMenuItem2.BackColor = Color.Aqua
                Else
                    CursiefToolStripMenuItem2.BackColor = Color.Aqua
                End If

            Case "LyricsText 4"
                FM *= 0.95
                SpeedCorrection = 0.89
                Lettertype4ToolStripMenuItem.BackColor = Color.Aqua
                If Style = True Then
                    NormaalToolStripMenuItem4.BackColor = Color.Aqua
                Else
                    CursiefToolStripMenuItem4.BackColor = Color.Aqua
                End If
            Case "LyricsText 5"
                FM *= 0.9
                SpeedCorrection = 0.9
                Lettertype5ToolStripMenuItem.BackColor = Color.Aqua
                If Style = True Then
                    NormaalToolStripMenuItem5.BackColor = Color.Aqua
                Else
                    CursiefToolStripMenuItem5.BackColor = Color.Aqua
                End If

        End Select

        ' The text box uses FM as its point size, with the same bold or bold-italic choice as the
        ' measuring label.
        If Style = True Then
            RichTextBox1.Font = New Font(UsedFont, FM, FontStyle.Bold)
        Else
            RichTextBox1.Font = New Font(UsedFont, FM, FontStyle.Bold Or FontStyle.Italic)
        End If

        ' Label1 shares the text box's Font object, so anything measured on Label1 afterwards uses
        ' the text box's font.
        Label1.Font = RichTextBox1.Font

        ' A NumberOfChars of 0 after this call is treated as an incomplete installation. A message
        ' appears, both forms are disposed and closed, and loading stops before any file is
        ' opened.
        MaxNumberOfChars()
        If NumberOfChars = 0 Then
            MsgBox("The computer is not restarted after LyricsTextScroller installation", MsgBoxStyle.Critical)

            Browser.Dispose()
            Browser.Close()

            Me.Dispose()
            Me.Close()
            Exit Sub
        End If
        '''' Terugplaatsen in FileToOpen
        Dim Laden As Boolean = False
        ' The command-line text is consumed once and cleared. Only an existing file whose
        ' extension is .lyr in any letter case sets Laden.
        If CommandText <> "" Then
            FileToOpen = CommandText
            CommandText = ""
            If File.Exists(FileToOpen) = True And UCase(Path.GetExtension(FileToOpen)) = ".LYR" Then
                Laden = True
            End If
        End If


        ' An empty language setting is filled from the current culture's three-letter ISO code.
        ' Cultures other than Dutch, German or French leave it empty, and the next check turns
        ' that into English.
        Select Case MenuTaal
            Case ""
                Select Case UCase(CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                    Case "NLD"
                        MenuTaal = "Nederlands"
                    Case "DEU"
                        MenuTaal = "Deutsch"
                    Case "FRA"
                        MenuTaal = "Français"
                End Select
        End Select

        ' A name that is not one of the four built-in languages is treated as a language-file
        ' path. A missing file falls back to English through the English menu item's click; an
        ' existing file is loaded with OpenLng.
        If MenuTaal <> "Nederlands" And MenuTaal <> "English" And MenuTaal <> "Français" And MenuTaal <> "Deutsch" Then
            If File.Exists(MenuTaal) = False Then
                MenuTaal = "English"
                Call EnglishToolStripMenuItem.PerformClick()
            Else
                LanguageFile = MenuTaal
                OpenLng()
            End If
        End If


        ' TaalInstellen runs only when LngOpen is False, meaning no language file is open.
        If LngOpen = False Then TaalInstellen()
        ' The instrument name is looked up in the Mnu table, except for Keyboard, which stays as a
        ' literal English word.
        Select Case Instrument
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
            Case "TextOnly"
                TranslatedInstrument = Mnu(147)
        End Select
        ' Pending window messages are processed before the TopMost setting is applied.
        System.Windows.Forms.Application.DoEvents()
        If AlwaysVisible = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If


        ' With a valid file, the start and save items are enabled and OpenLyr loads it, with
        ' CurrentFile set first. Otherwise painting is unlocked, FileToOpen is shown followed by
        ' Mnu(43), and the file-dependent items are disabled.
        If Laden = True Then
            StartScrollerToolStripMenuItem.Enabled = True
            BestandOpslaanToolStripMenuItem.Enabled = True
            CurrentFile = FileToOpen
            OpenLyr()
        Else
            LockWindowUpdate(System.IntPtr.Zero)
            MsgBox(FileToOpen + vbCrLf + Mnu(43))
            FileToOpen = ""
            SluitenToolStripMenuItem.Enabled = False
            StopToolStripMenuItem1.Enabled = False
            StartScrollerToolStripMenuItem.Enabled = False
            BestandOpslaanToolStripMenuItem.Enabled = False

        End If
        ' The cursor moves to the horizontal centre of the primary screen, at half the title bar
        ' height, before the synthetic click, so the click lands at the top of the screen.
        SetCursorPos(Screen.PrimaryScreen.Bounds.Width / 2, TitlebarHeight / 2)
        ' now click the mouse in the screen then we can focus
        mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0) ' left button down
        mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0) ' left button up

        ' KeyIsDown is cleared after the synthetic click, so no key state from the click survives
        ' into normal use.
        KeyIsDown = False
        RichTextBox1.Focus()
        Application.DoEvents()
        Cursor.Position = New System.Drawing.Point(MouseX, MouseY)

        ' FormLoaded is set only at the very end, after a file is opened and the cursor is
        ' restored. The early exit for NumberOfChars 0 never sets it.
        FormLoaded = True

    End Sub

#End Region

End Class
