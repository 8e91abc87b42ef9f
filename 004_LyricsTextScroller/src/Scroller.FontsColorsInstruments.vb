' Handles the scroller form's font, text colour and instrument menus, and saves settings to its
' INI file when the form closes. The font handlers set UsedFont and highlight the chosen menu
' entries, then call ChangeToItalic or ChangeToBold. Those scale the point size against
' "LyricsText 1", apply it to RichTextBox1, recompute NumberOfChars and persist the font. The
' colour and instrument handlers and the closing handler all persist through WriteIniFile, which
' reads the shared fields IniMainData and IniData1 to IniData3, so callers must set all four
' first. After a change, a loaded lyric is reopened through OpenLyr so it is drawn again with the
' new settings.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Math
Imports System.Text
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects font 4 in italic. Aqua marks both the font's parent entry and the chosen style
    ''' entry, and every other font entry is reset to WhiteSmoke so only one choice stays
    ''' highlighted.
    ''' </summary>
    Private Sub CursiefToolStripMenuItem4_Click(sender As Object, e As System.EventArgs) Handles CursiefToolStripMenuItem4.Click
        'LyricsText 4 for italic
        UsedFont = "LyricsText 4"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.Aqua
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ' ChangeToItalic reads UsedFont, so UsedFont must be assigned before this call. The font
        ' is applied and persisted even when no lyric is open.
        ChangeToItalic()
        ' An empty FileToOpen means no lyric is loaded, so there is nothing to reopen.
        If FileToOpen = "" Then Exit Sub
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Selects font 5 in the upright bold style. The highlighting and reload follow the same
    ''' sequence as the italic handlers.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles NormaalToolStripMenuItem5.Click
        UsedFont = "LyricsText 5"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem5.BackColor = Color.Aqua
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ChangeToBold()
        If FileToOpen = "" Then Exit Sub
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Selects font 5 in italic, with the same highlight, apply and reload sequence as font 4
    ''' italic.
    ''' </summary>
    Private Sub CursiefToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles CursiefToolStripMenuItem5.Click
        'LyricsText 5 for italic
        UsedFont = "LyricsText 5"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.Aqua
        ChangeToItalic()
        If FileToOpen = "" Then Exit Sub
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Finds how many characters fit across the primary screen by widening Label1 one "o" at a time
    ''' in the lyric font. The count kept is the length just before the width reached the screen.
    ''' For example, if the width first reaches the screen at 60 characters, NumberOfChars becomes
    ''' 59. If it never does, NumberOfChars keeps its previous value.
    ''' </summary>
    Sub MaxNumberOfChars()
        Label1.Font = RichTextBox1.Font
        Label1.Text = "oooooooooooo"
        ' The text starts at 12 characters and gains one per pass for 201 passes, so at most 213
        ' characters are tried.
        For i = 0 To 200
            Label1.Text = Label1.Text + "o"
            If Label1.Width >= Screen.PrimaryScreen.Bounds.Width _
            Then
                NumberOfChars = Label1.Text.Length - 1
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes each font look about as tall as "LyricsText 1" at the same nominal size. First it
    ''' measures the line height of the reference font, then the height of UsedFont, and scales
    ''' FontMaat by their ratio and by Fontverh.
    ''' </summary>
    Sub ChangeToItalic()
        Label1.Font = New System.Drawing.Font("LyricsText 1", FontMaat * VerhH, FontStyle.Bold Or FontStyle.Italic)
        ' FontPixels holds the reference line height, which later becomes the numerator of the
        ' size ratio.
        FontPixels = CDec(Label1.Font.GetHeight)
        Label1.Font = New System.Drawing.Font(UsedFont, FontMaat * VerhH, FontStyle.Bold Or FontStyle.Italic)
        ' Worked example: reference height 30, UsedFont height 36, FontMaat 20, Fontverh 1. That
        ' gives FM = 30 / 36 * 20 ≈ 16.67. For "LyricsText 3" the factor below then makes it ≈
        ' 14.67.
        FM = CSng(FontPixels) / Label1.Font.GetHeight * FontMaat * Fontverh
Select UsedFont
            Case "LyricsText 1"
            FM *= 0.9
            SpeedCorrection = 0.9
            Case "LyricsText 2"
            FM *= 0.9
            SpeedCorrection = 0.9
            Case "LyricsText 3"
            FM *= 0.88
            SpeedCorrection = 0.88
            Case "LyricsText 4"
            FM *= 0.95
            SpeedCorrection = 0.95
            Case "LyricsText 5"
            FM *= 0.9
            SpeedCorrection = 0.9
        End Select
        ' The computed FM becomes the display size. Label1 then takes the same font so
        ' MaxNumberOfChars measures with exactly what RichTextBox1 shows.
        RichTextBox1.Font = New System.Drawing.Font(UsedFont, FM, FontStyle.Bold Or FontStyle.Italic)
        Label1.Font = RichTextBox1.Font
        MaxNumberOfChars()
        WriteFontToIni()
        KupPressed = True
        TitleTooLong = False
    End Sub

    ''' <summary>
    ''' Same size normalisation as ChangeToItalic, but with FontStyle.Bold only, so the upright
    ''' style is sized by the same ratios and factors.
    ''' </summary>
    Sub ChangeToBold()
        Label1.Font = New System.Drawing.Font("LyricsText 1", FontMaat * VerhH, FontStyle.Bold)
        FontPixels = CDec(Label1.Font.GetHeight)
        Label1.Font = New System.Drawing.Font(UsedFont, FontMaat * VerhH, FontStyle.Bold)
        FM = CSng(FontPixels) / Label1.Font.GetHeight * FontMaat * Fontverh
Select UsedFont
            Case "LyricsText 1"
            FM *= 0.9
            SpeedCorrection = 0.9
            Case "LyricsText 2"
            FM *= 0.9
            SpeedCorrection = 0.9
            Case "LyricsText 3"
            FM *= 0.88
            SpeedCorrection = 0.88
            Case "LyricsText 4"
            FM *= 0.95
            SpeedCorrection = 0.95
            Case "LyricsText 5"
            FM *= 0.9
            SpeedCorrection = 0.9
        End Select
        RichTextBox1.Font = New System.Drawing.Font(UsedFont, FM, FontStyle.Bold)
        Label1.Font = RichTextBox1.Font
        MaxNumberOfChars()
        WriteFontToIni()
        KupPressed = True
        TitleTooLong = False
    End Sub

    ''' <summary>
    ''' Chooses the second text colour. ColorOkay is cleared first, so a cancelled dialog leaves
    ''' ColorCRR, ColorCRG and ColorCRB untouched. IniColor names the INI section header that
    ''' SetColor writes.
    ''' </summary>
    Private Sub TweedeKleurVoorTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TweedeKleurVoorTToolStripMenuItem.Click
        ColorOkay = False
        UsedColor = "ColorCR"
        IniColor = "<SecondColor>"
        SetColor()
        If ColorOkay Then
            ' SetColor leaves the picked components in CLR, CLG and CLB, and they are copied into
            ' this colour's own fields.
            ColorCRR = CLR
            ColorCRG = CLG
            ColorCRB = CLB
            If FileToOpen = "" Then Exit Sub
            ' Reopening the lyric redraws it with the new colour.
            KupPressed = True
            OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the second colour, but it stores into the ColorCR2 fields under the
    ''' "&lt;ThirdColor&gt;" section.
    ''' </summary>
    Private Sub DerdeTekstkleurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerdeTekstkleurToolStripMenuItem.Click
        ColorOkay = False
        UsedColor = "ColorCR2"
        IniColor = "<ThirdColor>"
        SetColor()
        If ColorOkay Then
            ColorCR2R = CLR
            ColorCR2G = CLG
            ColorCR2B = CLB
            If FileToOpen = "" Then Exit Sub
            KupPressed = True
            OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' Same flow again, for the ColorCR3 fields and the "&lt;FourthColor&gt;" section.
    ''' </summary>
    Private Sub VierdeTekstkleurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VierdeTekstkleurToolStripMenuItem.Click
        ColorOkay = False
        UsedColor = "ColorCR3"
        IniColor = "<FourthColor>"
        SetColor()
        If ColorOkay Then
            ColorCR3R = CLR
            ColorCR3G = CLG
            ColorCR3B = CLB
            If FileToOpen = "" Then Exit Sub
            KupPressed = True
            OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' Shows the colour dialog and, only on OK, records the choice and writes it as three lines
    ''' (red, green, blue) under the header held in IniColor.
    ''' </summary>
    Sub SetColor()
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ColorOkay = True
            CLR = ColorDialog1.Color.R
            CLG = ColorDialog1.Color.G
            CLB = ColorDialog1.Color.B
            ' The background is set from ColorR, ColorG and ColorB, not from the colour just
            ' picked.
            RichTextBox1.BackColor = Color.FromArgb(ColorR, ColorG, ColorB)
            IniMainData = IniColor
            ' IniData1 to IniData3 are compared with "" in WriteIniFile. A component of 0 becomes
            ' "0", which is not empty, so all three lines are always written here.
            IniData1 = CLR
            IniData2 = CLG
            IniData3 = CLB
            WriteIniFile()
        End If
    End Sub

    ''' <summary>
    ''' Replaces or appends one INI section. The file is renamed to a temporary name, its lines are
    ''' copied back, and the section whose header equals IniMainData is swapped for the new data.
    ''' Trace: the file holds "&lt;Instrument&gt;", "Guitar", "&lt;LastVolume&gt;", "50", with
    ''' IniMainData "&lt;Instrument&gt;" and IniData1 "Banjo". The header is matched, "Guitar" is
    ''' read and skipped, and the header plus "Banjo" are written. "&lt;LastVolume&gt;" ends the
    ''' skipping, so it and "50" are copied unchanged.
    ''' </summary>
    Sub WriteIniFile()
        ' A temporary file left from an earlier run is removed, because File.Move throws when the
        ' destination already exists.
        If File.Exists(UserMap & "\" & "$$$.$$$") Then _
            My.Computer.FileSystem.DeleteFile(UserMap & "\" & "$$$.$$$")
        Application.DoEvents()
        ' IniFile must already exist, or File.Move throws and nothing is written.
        File.Move(IniFile, UserMap & "\" & "$$$.$$$")
        Dim lineoftext As String = ""
        Dim Reader As New StreamReader(UserMap & "\" & "$$$.$$$", Encoding.UTF8)
        Dim Writer As New StreamWriter(IniFile, False, Encoding.UTF8)
        Dim DataSaved As Boolean = False
        Dim DeleteDataLines As Boolean = False
        Do While Reader.Peek <> -1
            lineoftext = Reader.ReadLine
            If lineoftext = IniMainData Then
                DataSaved = True
                DeleteDataLines = True
                ' One old data line is consumed for each non-empty new value. If the old section
                ' had more lines, DeleteDataLines keeps dropping them until the next header.
                If IniData1 <> "" Then lineoftext = Reader.ReadLine
                If IniData2 <> "" Then lineoftext = Reader.ReadLine
                If IniData3 <> "" Then lineoftext = Reader.ReadLine
                Writer.WriteLine(IniMainData)
                If IniData1 <> "" Then Writer.WriteLine(IniData1)
                If IniData2 <> "" Then Writer.WriteLine(IniData2)
                If IniData3 <> "" Then Writer.WriteLine(IniData3)
            End If
            ' Any line starting with "<" is a header and ends the skipping. This includes a line
            ' consumed just above when the old section had fewer lines than the new one, so that
            ' following header is still copied.
            If InStr(lineoftext, "<") = 1 Then DeleteDataLines = False
            ' Blank lines are never copied, so the rewrite also strips empty lines from the whole
            ' file.
            If Not DeleteDataLines And lineoftext <> "" Then Writer.WriteLine(lineoftext)
        Loop
        ' The header was not found anywhere, so the section is appended at the end of the file.
        If Not DataSaved Then
            Writer.WriteLine(IniMainData)
            If IniData1 <> "" Then Writer.WriteLine(IniData1)
            If IniData2 <> "" Then Writer.WriteLine(IniData2)
            If IniData3 <> "" Then Writer.WriteLine(IniData3)
        End If
        Reader.Close()
        Writer.Close()
        Application.DoEvents()
        My.Computer.FileSystem.DeleteFile(UserMap & "\" & "$$$.$$$")
        ' Only IniMainData is cleared. Stale IniData values would carry over, which is why callers
        ' set all three, even to "".
        IniMainData = ""
    End Sub

    ''' <summary>
    ''' Refuses to close while RichTextBox1 shows the wait cursor. Otherwise it stops scrolling and
    ''' playback and closes the helper dialogs. Unless DelIni is set, it saves the volume and then
    ''' either closes the browser window or shows it again with the current file reselected.
    ''' </summary>
    Private Sub Scroller_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If RichTextBox1.Cursor = Cursors.WaitCursor Then
            e.Cancel = True
            Exit Sub
        End If
        PlayBtnPressed = False
        ScrollTimerEnabled = False
        Dialog1.Dispose()
        Dialog2.Dispose()
        Dialog3.Dispose()
        dialog4.Dispose()
        ZoekenVenster.Close()
        ' Errors raised while stopping the drum audio or the player are swallowed, so closing
        ' continues.
        Try
            If IsDrumBeat Then
                My.Computer.Audio.Stop()
                DrumPlays = False
            Else
                Player.close()
            End If
        Catch
        End Try
        ' With DelIni set, no settings are written; the only remaining step is making the mouse
        ' cursor visible again.
        If DelIni Then
            If Not MouseVisible Then
                MouseVisible = True
                Cursor.Show()
            End If
            Exit Sub
        End If

        IniMainData = "<LastVolume>"
        IniData1 = VolumeSetting
        IniData2 = ""
        IniData3 = ""
        ' When NoCores is set, the volume is not saved.
        If Not NoCores Then WriteIniFile()
        Application.DoEvents()
        Browser.Timer1.Start()
        ' This branch shuts the browser down as well. On an Escape close it first reselects the
        ' open file and, if LastSelected is on, stores the browser selection and scroll position
        ' under "<SelectLastFile>".
        If CloseF1 Or NoCores Then
            If ClosedByEscape Then
                Browser.CommandText = FileToOpen
                Browser.SelectfileFromScroller()
                If LastSelected Then
                    If Browser.ListBox1.Items.Count > 0 Then
                        IniMainData = "<SelectLastFile>"
                        IniData1 = "On"
                        ' The list is known to be non-empty, so index 0 exists. Forcing it when
                        ' nothing is selected keeps SelectedItem from being Nothing.
                        If Browser.ListBox1.SelectedIndex = -1 Then Browser.ListBox1.SelectedIndex = 0
                        IniData2 = Browser.ListBox1.SelectedItem
                        IniData3 = Browser.ListBox1.TopIndex
                        WriteIniFile()
                    End If
                End If
            End If
            ' Puts the mouse back at the position stored in MouseXIn and MouseYIn.
            If OpenFromExplorer Then _
           Cursor.Position = New Point(MouseXIn, MouseYIn)
            Browser.Close()
        Else
            ' Otherwise the browser window stays open and is shown again; the mouse returns to
            ' MouseBXIn and MouseBYIn unless CloseX is set.
            If Not CloseX Then Cursor.Position = New Point(MouseBXIn, MouseBYIn)
            Browser.Show()
            If FileToOpen <> "" And LastSelected And _
               (OpenedFromLyricsEditor Or SelectBrowserFile) Then
                Browser.CommandText = FileToOpen
                Browser.SelectfileFromScroller()

            End If
        End If
        ' Any close that reaches this point leaves the mouse cursor visible.
        If Not MouseVisible Then
            MouseVisible = True
            Cursor.Show()
        End If
    End Sub

    ''' <summary>
    ''' Switches to guitar. It highlights the entry, shows the picture menus, sets the window title,
    ''' ensures the chord picture folder under UserMap exists, persists "&lt;Instrument&gt;", and
    ''' then turns chord pictures on or off.
    ''' </summary>
    Private Sub GitaarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GitaarToolStripMenuItem.Click
        GitaarToolStripMenuItem.BackColor = Color.Aqua
        Banjo5StringToolStripMenuItem.BackColor = SystemColors.Control
        Banjo4StringToolStripMenuItem.BackColor = SystemColors.Control
        UkeleleToolStripMenuItem.BackColor = SystemColors.Control
        MandolineToolStripMenuItem.BackColor = SystemColors.Control
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        TextOnlyToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Mnu(115)
        ' This test reads the previous Instrument value, so it must run before Instrument is
        ' reassigned.
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = "Guitar"
        PicTureMap = UserMap & "\Chords\Guitar\"
        If Not Directory.Exists(PicTureMap) Then _
            Directory.CreateDirectory(PicTureMap)
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = False
        Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
        ' Pictures are turned off when the folder has no PNG files, even if GuitarView is set.
        ' They are turned on only when PNG files exist and GuitarView is set.
        If Info.GetFiles("*.png").Length = 0 Or Not GuitarView Then
            UitToolStripMenuItem3.PerformClick()
        Else
            If GuitarView Then AanToolStripMenuItem3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same switching sequence for the 5-string banjo, using its own folder and the Banjo5View
    ''' flag.
    ''' </summary>
    Private Sub Banjo5StringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Banjo5StringToolStripMenuItem.Click
        GitaarToolStripMenuItem.BackColor = SystemColors.Control
        Banjo5StringToolStripMenuItem.BackColor = Color.Aqua
        Banjo4StringToolStripMenuItem.BackColor = SystemColors.Control
        UkeleleToolStripMenuItem.BackColor = SystemColors.Control
        MandolineToolStripMenuItem.BackColor = SystemColors.Control
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        TextOnlyToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Mnu(116)
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = "Banjo_5-Str"
        PicTureMap = UserMap & "\Chords\Banjo_5-Str\"
        If Not Directory.Exists(PicTureMap) Then
            Directory.CreateDirectory(PicTureMap)
        End If
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = False
        If Directory.Exists(PicTureMap) Then
            Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
            If Info.GetFiles("*.png").Length = 0 Or Not Banjo5View Then
                UitToolStripMenuItem3.PerformClick()
            ElseIf Banjo5View Then
                AanToolStripMenuItem3.PerformClick()
            End If
        Else
            UitToolStripMenuItem3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for the 4-string banjo, stored as "Banjo" with the BanjoView flag.
    ''' </summary>
    Private Sub Banjo4StringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Banjo4StringToolStripMenuItem.Click
        GitaarToolStripMenuItem.BackColor = SystemColors.Control
        Banjo5StringToolStripMenuItem.BackColor = SystemColors.Control
        Banjo4StringToolStripMenuItem.BackColor = Color.Aqua
        UkeleleToolStripMenuItem.BackColor = SystemColors.Control
        MandolineToolStripMenuItem.BackColor = SystemColors.Control
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        TextOnlyToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Mnu(117)
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = "Banjo"
        PicTureMap = UserMap & "\Chords\Banjo\"
        If Not Directory.Exists(PicTureMap) Then
            Directory.CreateDirectory(PicTureMap)
        End If
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = False
        Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
        If Info.GetFiles("*.png").Length = 0 Or Not BanjoView Then
            UitToolStripMenuItem3.PerformClick()
        Else
            If BanjoView Then AanToolStripMenuItem3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for the ukulele, using the UkuleleView flag.
    ''' </summary>
    Private Sub UkeleleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UkeleleToolStripMenuItem.Click
        GitaarToolStripMenuItem.BackColor = SystemColors.Control
        Banjo5StringToolStripMenuItem.BackColor = SystemColors.Control
        Banjo4StringToolStripMenuItem.BackColor = SystemColors.Control
        UkeleleToolStripMenuItem.BackColor = Color.Aqua
        MandolineToolStripMenuItem.BackColor = SystemColors.Control
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        TextOnlyToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Mnu(118)
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = "Ukulele"
        PicTureMap = UserMap & "\Chords\Ukulele\"
        If Not Directory.Exists(PicTureMap) Then _
            Directory.CreateDirectory(PicTureMap)
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = False
        Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
        If Info.GetFiles("*.png").Length = 0 Or Not UkuleleView Then
            UitToolStripMenuItem3.PerformClick()
        Else
            If UkuleleView Then AanToolStripMenuItem3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for the mandolin, using the MandolinView flag.
    ''' </summary>
    Private Sub MandolineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MandolineToolStripMenuItem.Click
        GitaarToolStripMenuItem.BackColor = SystemColors.Control
        Banjo5StringToolStripMenuItem.BackColor = SystemColors.Control
        Banjo4StringToolStripMenuItem.BackColor = SystemColors.Control
        UkeleleToolStripMenuItem.BackColor = SystemColors.Control
        MandolineToolStripMenuItem.BackColor = Color.Aqua
        BouzoukiToolStripMenuItem.BackColor = SystemColors.Control
        MandolaToolStripMenuItem.BackColor = SystemColors.Control
        KeyboardToolStripMenuItem.BackColor = SystemColors.Control
        TextOnlyToolStripMenuItem.BackColor = SystemColors.Control
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Mnu(119)
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = "Mandolin"
        PicTureMap = UserMap & "\Chords\Mandolin\"
        If Not Directory.Exists(PicTureMap) Then _
            Directory.CreateDirectory(PicTureMap)
        IniMainData = "<Instrument>"
        IniData1 = Instrument
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
        TextOnly = False
        Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
        If Info.GetFiles("*.png").Length = 0 Or Not MandolinView Then
            UitToolStripMenuItem3.PerformClick()
        Else
            If MandolinView Then AanToolStripMenuItem3.PerformClick()
        End If
    End Sub

End Class
