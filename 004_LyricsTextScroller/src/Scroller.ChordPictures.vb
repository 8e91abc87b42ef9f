' Builds a row of chord-diagram pictures under the lyrics text and handles the menu items that
' switch that row on or off, choose its background colour, set its height and import PNG files
' into the instrument's picture folder. ShowPictures collects the distinct chord names that have a
' matching PNG in PicTureMap into the 25 slots of Chordnames. It then places one PictureBox per
' name in the matching ChordPic slot, shrinking PicHeight until the row fits the primary screen
' width. The menu handlers store their choices through the IniMainData/IniData fields and
' WriteIniFile. Several of them reset PicsLoaded and call OpenLyr again when FileToOpen is set.
Imports System.Threading
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects Chords(0..n) to be filled and Chordnames and ChordPic to have slots 0 to 24. Nothing
    ''' is returned; the results are the picture controls on the form, the new RichTextBox1 and
    ''' Panel1 sizes, and a possibly reduced PicHeight.
    ''' </summary>
    Public Sub ShowPictures()
        Me.TopMost = False
        Dim BH As Integer = RichTextBox1.Height              'Originele Bladhoogte
        Dim BM As Boolean = False                            'Originele Bladhoogte bereikt
        Dim CW As Byte = 0
        PH = PicHeight
        If Not IO.Directory.Exists(PicTureMap) Then IO.Directory.CreateDirectory(PicTureMap)

        ' Empties all 25 slots so names from an earlier call cannot survive into this one.
        For i As Integer = 0 To 24
            Chordnames(i) = ""
        Next
        Dim ChordKnown As Boolean = False                       'Chord is al gevonden ook afwisseling van of.
        Dim TheSignText As String = ""
        Dim ChordText As String
        Dim DuplicationFound As Boolean
        Dim LastNamePos1 As Boolean = False
        Dim LastNamePos2 As Boolean = False                     'Only one space left posibility for picture.
        For i As Integer = 0 To CInt(n)
            ' The padding matters because the inner loop runs from index 1 to Len-1, so the
            ' trailing space is the separator that flushes the last name. For example "Am-G"
            ' becomes " Am-G ", which gives "Am" at the dash and "G" at the final space.
            ChordText = " " & Chords(i) & " "                   'Add leading/succeeding space to Chordname.
            ChordText = ChordText.Replace("/", ChrW(160))
            ' An empty chord pads to two spaces (length 2) and is skipped.
            If Len(ChordText) > 2 Then
                For ii As Integer = 1 To Len(ChordText) - 1
                    ChordKnown = False
                    If ChordText(ii) <> " " And ChordText(ii) <> "-" And ChordText(ii) <> "!" Then
                        TheSignText &= ChordText(ii)
                    Else

                        ' The path is built by plain concatenation, so PicTureMap must end with a
                        ' directory separator.
                        If IO.File.Exists(PicTureMap & TheSignText & ".png") Then

                            DuplicationFound = False
                            ' Compares through UCase, so "am.png" and "Am.png" count as the same
                            ' picture.
                            For a As Integer = 0 To 24
                                If UCase(Chordnames(a)) = UCase(TheSignText & ".png") Then
                                    DuplicationFound = True
                                End If
                            Next
                            If DuplicationFound = False Then

                                ' LastNamePos2 is set once slot 24 is used. A later new distinct
                                ' name then sets LastNamePos1. Since no slot is free, that 26th
                                ' name is dropped, and the message at Melding reports it.
                                If LastNamePos2 Then LastNamePos1 = True

                                ' Fills only the first empty slot; ChordKnown blocks the remaining
                                ' empty slots.
                                For b As Integer = 0 To 24
                                    If Not ChordKnown And Chordnames(b) = "" Then
                                        Chordnames(b) = TheSignText & ".png"
                                        TheSignText = ""
                                        ChordKnown = True
                                    End If
                                Next

                                If Chordnames(24) <> "" Then LastNamePos2 = True

                            End If
                        End If

                        ' Clears the name after every separator, whether or not a picture was
                        ' found for it.
                        TheSignText = ""

                    End If


                Next
            End If
        Next

        Dim ChordPicW As Integer = 0
        Dim CW_add As Integer = 3
        Dim Path As IO.DirectoryInfo = New _
            IO.DirectoryInfo(PicTureMap)
        Path.GetFiles("*.png")
        Dim fits As Boolean = False
        Dim IsTooBig As Boolean = False

        CW = 0                                                   'Aantal chords
        ' Empty strings sort before names, so the filled names end up in the last slots. With
        ' three names they sit in slots 22, 23 and 24, sorted alphabetically. The placement loop
        ' still walks all 25 slots and skips the empty ones.
        Array.Sort(Chordnames)                                   'Sorteer lijst
        For f As Integer = 0 To 24
            If Chordnames(f) <> "" Then CW += 1
        Next
        Dim ItemsFits As Byte

        Do While fits = False
            IsTooBig = False
            ItemsFits = 0
            ' The text box is shortened only while PicsLoaded is False, that is, until the row has
            ' once been shown.
            If PicsLoaded = False Then RichTextBox1.Height = BH - PicHeight   'Bladhoogte terugbrengen.

            Dim ChS As Byte = 0
            ChordPicW = 0
            Panel1.Location = New System.Drawing.Point(0, Ondermaat + MenuStrip1.Height - PicHeight - 2)
            Panel1.Height = PicHeight + 8

            Panel1.Width = RichTextBox1.Width
            Panel1.BackColor = Color.FromArgb(ColorPR, ColorPG, ColorPB)
            ChS = 0
            Do
                If ChS = 24 Then fits = True
                ' Removes and disposes the control and image left in every slot by an earlier pass
                ' or call, including slots that are now empty. The ?. skips slots that were never
                ' filled.
                Me.Controls.Remove(ChordPic(ChS))                     ' Verwijder conrol voor het geval ze al aangemaakt is.
                ChordPic(ChS)?.Image?.Dispose()
                ChordPic(ChS)?.Dispose()
                If Chordnames(ChS) <> "" Then
                    PicNr = ChS
                    ' Opened only to read the aspect ratio, through a stream as below (Mono's
                    ' Bitmap(path) misses the backslash paths). Both are disposed at once, so the
                    ' file is not kept open.
                    Dim TestStream As New IO.FileStream(PicTureMap & Chordnames(PicNr), IO.FileMode.Open)
                    Dim TestBitmap As Bitmap = New Bitmap(TestStream)  'Pak de pic formaat.
                    ' Width-to-height ratio. A 120×160 PNG gives 0.75, so with PicHeight 100 the
                    ' box is 75 wide and PicWidth = Ceiling(100 × 0.75 + 2) = 77, which leaves a
                    ' 2-pixel gap before the next picture.
                    PicVerhouding = TestBitmap.Width / TestBitmap.Height
                    TestBitmap.Dispose()
                    TestStream.Close()
                    PicWidth = Math.Ceiling(PicHeight * PicVerhouding + 2)
                    ChordPic(ChS) = New PictureBox
                    ' X is the running width of the pictures already placed plus the 3-pixel left
                    ' margin; Y is 3 pixels below the top of the panel.
                    ChordPic(ChS).Location = New Point(ChordPicW + CW_add, Panel1.Location.Y + 3)
                    ChordPic(ChS).Height = PicHeight
                    ChordPic(ChS).Width = PicHeight * PicVerhouding
                    ChordPic(ChS).SizeMode = PictureBoxSizeMode.Zoom

                    ChordPicW += PicWidth

                    Dim FS As New IO.FileStream(PicTureMap & Chordnames(ChS), IO.FileMode.Open)
                    ' A copy: an image read from a stream needs that stream for as long as it lives.
                    Dim Loaded As Image = Image.FromStream(FS)
                    Dim Img As Image = New Bitmap(Loaded)
                    Loaded.Dispose()
                    FS.Close()
                    ' The limit is the primary screen width, not the width of the form or the
                    ' panel.
                    If ChordPicW + CW_add <= Screen.PrimaryScreen.Bounds.Width Then
                        ChordPic(ChS).Image = Img                 ' Open picture.
                        Me.Controls.Add(ChordPic(ChS))
                        ChordPic(ChS).BringToFront()
                        ItemsFits += 1
                    Else
                        Img.Dispose()
                        fits = False
                        ' Only the first overflow in the last slot scales the height by the share
                        ' of pictures that fitted. For example 150 × (6 × 1.051) / 10 ≈ 94.6 when
                        ' 6 of 10 fitted. BM keeps this from repeating.
                        If Not BM And ChS = 24 Then
                            'This part is for when the font is to big ChS=24
                            PicHeight *= ((ItemsFits * 1.051) / CW)      'Terugbrenging ChordItems.
                            BM = True
                            ' Above 49 the row is rebuilt at the new height. Otherwise the row is
                            ' shown as it stands and the jump skips the normal ending, which does
                            ' the same two steps.
                            If PicHeight > 49 And ChS < 25 Then
                                IsTooBig = True
                            Else
                                Panel1.Visible = True                 ' Zet panel1 zichtbaar.
                                PicsLoaded = True
                                GoTo Melding
                            End If
                        End If

                        'Als er niet genoeg plek is, pas zó aan dat het in ieder geval wél past!

                        If Not IsTooBig Then
                            fits = True
                            PicHeight *= 0.995
                            If PicHeight < 50 Then
                                Panel1.Visible = True                 ' Zet panel1 zichtbaar.
                                PicsLoaded = True
                                GoTo Melding
                            End If
                        End If

                    End If
                End If
                ChS += 1
            Loop Until ChS > 24

        Loop
        Panel1.Visible = True
        PicsLoaded = True

Melding:
        ' Shown only when a distinct picture had to be dropped. TopMost is cleared and the mouse
        ' made visible so the message box can be seen and clicked, and VerbergCursor is set back
        ' to Mvisible afterwards.
        If LastNamePos1 = True Then
            Me.TopMost = False
            SetMouseVisible        'Mouse visible.
            MsgBox(Mnu(143) & vbNewLine & Mnu(144))
            VerbergCursor = Mvisible
        End If
    End Sub

    ''' <summary>
    ''' First saves the instrument's own view flag as "On" under its ini key; an instrument not
    ''' listed here writes nothing. It then checks that the picture folder holds PNG files. If there
    ''' are none it exits after a message, with ShowPics unchanged.
    ''' </summary>
    Private Sub AanToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles AanToolStripMenuItem3.Click
        Select Case Instrument
            Case "Guitar"
                GuitarView = True
                IniMainData = "<GuitarPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Banjo_5-Str"
                Banjo5View = True
                IniMainData = "<Banjo5PicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Banjo"
                BanjoView = True
                IniMainData = "<BanjoPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Ukulele"
                UkuleleView = True
                IniMainData = "<UkulelePicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Mandolin"
                MandolinView = True
                IniMainData = "<MandolinPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Mandola"
                MandolaView = True
                IniMainData = "<MandolaPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Bouzouki"
                BouzoukiView = True
                IniMainData = "<BouzoukiPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Keyboard"
                KeyboardView = True
                IniMainData = "<KeyboardPicView>"
                IniData1 = "On"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
        End Select
        PicsLoaded = False
        KupPressed = False
        If Not IO.Directory.Exists(PicTureMap) Then IO.Directory.CreateDirectory(PicTureMap)
        Dim Path As IO.DirectoryInfo = New _
          IO.DirectoryInfo(PicTureMap)
        Dim AantalPictures As Integer = Path.GetFiles("*.png").Length
        If AantalPictures = 0 Then
            Me.TopMost = False
            SetMouseVisible        'Mouse visible.
            MsgBox(Mnu(88))
            VerbergCursor = Mvisible
            Exit Sub
        End If
        ShowPics = True
        ' Aqua marks the active choice of the On/Off pair; the other item goes back to the normal
        ' control colour.
        AanToolStripMenuItem3.BackColor = Color.Aqua                   ' Zet AanToolStripMenuItem3 aan.
        UitToolStripMenuItem3.BackColor = SystemColors.Control
        IniMainData = "<Pictures>"
        ' The <Pictures> entry keeps the picture height and the on/off state together, so every
        ' write repeats the current height.
        IniData1 = Beeldhoogte
        IniData2 = "On"
        IniData3 = ""
        WriteIniFile()
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' Mirrors the On handler: it saves "Off" for the current instrument and for &lt;Pictures&gt;,
    ''' then takes all 25 picture controls off the form. They are disposed at the next ShowPictures
    ''' call.
    ''' </summary>
    Private Sub UitToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles UitToolStripMenuItem3.Click
        Select Case Instrument
            Case "Guitar"
                GuitarView = False
                IniMainData = "<GuitarPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Banjo_5-Str"
                Banjo5View = False
                IniMainData = "<Banjo5PicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Banjo"
                BanjoView = False
                IniMainData = "<BanjoPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Ukulele"
                UkuleleView = False
                IniMainData = "<UkulelePicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Mandolin"
                MandolinView = False
                IniMainData = "<MandolinPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Bouzouki"
                BouzoukiView = False
                IniMainData = "<BouzoukiPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Mandola"
                MandolaView = False
                IniMainData = "<MandolaPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
            Case "Keyboard"
                KeyboardView = False
                IniMainData = "<KeyboardPicView>"
                IniData1 = "Off"
                IniData2 = ""
                IniData2 = ""
                WriteIniFile()
        End Select
        ShowPics = False
        UitToolStripMenuItem3.BackColor = Color.Aqua                   ' Zet UitToolStripMenuItem3 aan.
        AanToolStripMenuItem3.BackColor = SystemColors.Control
        IniMainData = "<Pictures>"
        IniData1 = Beeldhoogte
        IniData2 = "Off"
        IniData3 = ""
        WriteIniFile()

        For i As Integer = 0 To 24
            Me.Controls.Remove(ChordPic(i))
        Next
        Panel1.Visible = False
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    Private Sub AnderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnderToolStripMenuItem.Click
        ColorDialog1.Color = Me.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorPR = ColorDialog1.Color.R
            ColorPG = ColorDialog1.Color.G
            ColorPB = ColorDialog1.Color.B
            Panel1.BackColor = Color.FromArgb(ColorPR, ColorPG, ColorPB)
            ZelfdeAlsHoofdschermToolStripMenuItem.BackColor = Color.WhiteSmoke
            AnderToolStripMenuItem.BackColor = Color.Aqua
            PictBackColorSame = False
            IniMainData = "<PictureBackColor>"
            IniData1 = ColorPR
            IniData2 = ColorPG
            IniData3 = ColorPB
            WriteIniFile()
        End If
    End Sub

    ''' <summary>
    ''' Copies the main screen colour into the picture colour fields but saves only the "SameAsMain"
    ''' marker, not the numbers.
    ''' </summary>
    Private Sub ZelfdeAlsHoofdschermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZelfdeAlsHoofdschermToolStripMenuItem.Click
        Panel1.BackColor = Color.FromArgb(ColorR, ColorG, ColorB)
        ColorPR = ColorR
        ColorPG = ColorG
        ColorPB = ColorB
        ZelfdeAlsHoofdschermToolStripMenuItem.BackColor = Color.Aqua                   ' Zet ZelfdeAlsHoofdschermToolStripMenuItem aan.
        PictBackColorSame = True
        AnderToolStripMenuItem.BackColor = Color.WhiteSmoke
        IniMainData = "<PictureBackColor>"
        IniData1 = "SameAsMain"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
    End Sub

    ''' <summary>
    ''' Timer2 is stopped and TopMost cleared while the input box is open. They are restored after a
    ''' valid height only when AlwaysVisible is set.
    ''' </summary>
    Private Sub MaatToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles MaatToolStripMenuItem1.Click
        Me.TopMost = False
        Timer2.Stop()
        KupPressed = False
        Dim HeightInput As String = ""
        Dim HeightTaken As Boolean = False
        Do While HeightTaken = False
            Try
                HeightInput = ""
                HeightInput = InputBox(Mnu(85) & " (50 - 250)", , 150)
                ' Cancel returns an empty string, which is not numeric, so the method leaves at
                ' once and nothing is saved.
                If Val(HeightInput) < 0 Or Not IsNumeric(HeightInput) Then Exit Sub
                ' Accepts 50 to 250 inclusive. Any other number shows an error and asks again.
                If Val(HeightInput) > 49 And Val(HeightInput) < 251 Then
                    Beeldhoogte = Val(HeightInput)
                    ' The stored setting is the typed value; the working height is that value
                    ' times VerhV. For example 150 with VerhV 1.2 gives 180.
                    PicHeight = Beeldhoogte * VerhV
                    HeightTaken = True
                Else
                    SetMouseVisible        'Mouse visible.
                    MsgBox(Mnu(85) & " " & Mnu(51) & vbNewLine & " 50 - 250", MsgBoxStyle.Critical, )
                    VerbergCursor = Mvisible
                End If
            Catch
                SetMouseVisible        'Mouse visible.
                MsgBox(Mnu(85) & " " & Mnu(51) & vbNewLine & " 50 - 250", MsgBoxStyle.Critical, )
                VerbergCursor = Mvisible
            End Try
            ' Lets the form repaint between prompts.
            Application.DoEvents()
        Loop
        IniMainData = "<Pictures>"
        IniData1 = Beeldhoogte
        If ShowPics = True Then
            IniData2 = "On"
        Else
            IniData2 = "Off"
        End If
        IniData3 = ""
        WriteIniFile()
        If AlwaysVisible Then
            Timer2.Start()
            Me.TopMost = True
        End If
        ' With a file open, pictures are switched on and PicsLoaded cleared before OpenLyr, so the
        ' row is built again at the new height.
        If FileToOpen <> "" Then
            Panel1.BringToFront()
            KupPressed = False
            ShowPics = True
            PicsLoaded = False
            OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' LockWindowUpdate with Nothing releases any window-update lock so the prompts can draw. The
    ''' instrument name is shown translated in the confirmation, whose default button is No.
    ''' </summary>
    Private Sub AfbeeldingenImporterenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AfbeeldingenImporterenToolStripMenuItem.Click
        LockWindowUpdate(Nothing)
        Me.TopMost = False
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
        End Select

        If MessageBox.Show(Mnu(96) & " " & TranslatedInstrument, " ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        If Not IO.Directory.Exists(PicTureMap) Then IO.Directory.CreateDirectory(PicTureMap)
        Dim omap As New OpenFileDialog
        omap.ValidateNames = False
        omap.CheckFileExists = False

        omap.FileName = Mnu(158)
        omap.InitialDirectory = "c:\"
        omap.Filter = "png files (*.png)|*.png"
        omap.RestoreDirectory = True
        omap.Multiselect = True
        If omap.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' GetDirectoryName only understands the system separator, so backslashes are converted
            ' first.
            Dim sourcep As String = PicTureMap.Replace("\", IO.Path.DirectorySeparatorChar)
            ' With the trailing separator (the system's, the one GetDirectoryName knows), the first
            ' call strips only that separator and the second gives the parent of the instrument
            ' folder.
            sourcep = IO.Path.GetDirectoryName(sourcep)
            sourcep = IO.Path.GetDirectoryName(sourcep)
            ' Refuses any source folder whose path starts, case-sensitively, with the parent of
            ' the instrument folder. For example, with PicTureMap "C:\App\Pics\Guitar\" the parent
            ' is "C:\App\Pics", so "C:\App\Pics\Banjo" is refused, and so is "C:\App\PicsOld".
            If InStr(IO.Path.GetDirectoryName(omap.FileName), sourcep, CompareMethod.Binary) = 1 Then
                omap.Dispose()
                MsgBox(Mnu(162))
                VerbergCursor = Mvisible
                Exit Sub
            End If
            ' DoCopy gets its target, source and instrument through these shared fields, so they
            ' must be set before the call.
            CopyToFolder = PicTureMap
            CopyFromFolder = omap.FileName
            CopyFromFolder = IO.Path.GetDirectoryName(CopyFromFolder)
            CopyIntrumentName = Instrument
            Me.Cursor = Cursors.WaitCursor
            Try
                DoCopy()                        'Dit duurt nog enige tijd
                Application.DoEvents()
            Catch
                ' Any exception from the copy ends in this one general failure message.
                MsgBox(Mnu(97))               'Afbeeldingen importeren is mislukt.
            End Try
            Me.Cursor = Cursors.Default
        End If
        ' Also reached when the file dialog is cancelled, so the cursor is hidden again whenever
        ' VerbergCursor is set.
        If VerbergCursor = True Then MouseOff()
    End Sub

End Class
