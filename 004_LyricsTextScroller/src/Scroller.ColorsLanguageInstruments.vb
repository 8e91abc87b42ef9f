Imports System.IO

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

#Region " Kleuren "

    Private Sub KleurVoorgroundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KleurVoorgroundToolStripMenuItem.Click
        If ChooseColor("<TextColor>", ColorTR, ColorTG, ColorTB) Then ShowLyricAgain()
    End Sub

    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        If ChooseColor("<BackColor>", ColorR, ColorG, ColorB) Then
            ShowBackColor()
            ShowLyricAgain()
        End If
    End Sub

    Private Sub DefaultColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultColorToolStripMenuItem.Click
        SaveColor("<BackColor>", ColorR, ColorG, ColorB, "0", "0", "50")
        ShowBackColor()
        ShowLyricAgain()
    End Sub

    Private Sub AchtergrondToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AchtergrondToolStripMenuItem.Click
        If ChooseColor("<ColorWarning>", ColorWarningR, ColorWarningG, ColorWarningB) Then WarningColorDefault(False) : ShowLyricAgain()
    End Sub

    Private Sub VoorgroundWaarschuwingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoorgroundWaarschuwingToolStripMenuItem.Click
        If ChooseColor("<TextColorW>", ColorWarningTR, ColorWarningTG, ColorWarningTB) Then WarningColorDefault(False) : ShowLyricAgain()
    End Sub

    Private Sub StandaardKleurToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandaardKleurToolStripMenuItem1.Click
        WarningColorDefault(True)
        ShowLyricAgain()
    End Sub

    Private Sub AchtergrondEndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AchtergrondEndToolStripMenuItem.Click
        If ChooseColor("<EndBackColor>", ColorEndR, ColorEndG, ColorEndB) Then EndMarkerChosen(Nothing)
    End Sub

    Private Sub TekstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TekstToolStripMenuItem.Click
        If ChooseColor("<EndTextColor>", ColorEndTR, ColorEndTG, ColorEndTB) Then EndMarkerChosen(Nothing)
    End Sub

    Private Sub VerbergenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerbergenToolStripMenuItem.Click
        ' A hidden end marker takes the main background as its background and text colour; Load
        ' also counts such a marker as hidden.
        EndMarkerColors(ColorR, ColorG, ColorB, ColorR, ColorG, ColorB)
        EndMarkerChosen(VerbergenToolStripMenuItem)
    End Sub

    Private Sub StandaardKleurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandaardKleurToolStripMenuItem.Click
        EndMarkerColors("255", "0", "0", "255", "255", "0")
        EndMarkerChosen(StandaardKleurToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Every colour of the Kleuren menu back to the value Load starts with; the picture strip
    ''' follows the main screen again.
    ''' </summary>
    Private Sub StandaardkleurenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandaardkleurenToolStripMenuItem.Click
        SaveColor("<TextColor>", ColorTR, ColorTG, ColorTB, "200", "200", "200")
        SaveColor("<ChordColor>", ColorAR, ColorAG, ColorAB, "0", "250", "250")
        SaveColor("<SecondColor>", ColorCRR, ColorCRG, ColorCRB, "0", "255", "64")
        SaveColor("<ThirdColor>", ColorCR2R, ColorCR2G, ColorCR2B, "255", "255", "0")
        SaveColor("<FourthColor>", ColorCR3R, ColorCR3G, ColorCR3B, "255", "128", "0")
        SaveColor("<BackColor>", ColorR, ColorG, ColorB, "0", "0", "50")
        PictBackColorSame = True
        ShowBackColor()
        WarningColorDefault(True)
        EndMarkerColors("255", "0", "0", "255", "255", "0")
        EndMarkerChosen(StandaardKleurToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Shows the colour dialog through SetColor, which saves the choice under Section. Only on OK
    ''' do the chosen R, G and B go into the three colour fields given.
    ''' </summary>
    Private Function ChooseColor(ByVal Section As String, ByRef R As String, ByRef G As String, ByRef B As String) As Boolean
        ColorOkay = False
        IniColor = Section
        SetColor()
        If ColorOkay Then R = CLR : G = CLG : B = CLB
        Return ColorOkay
    End Function

    ''' <summary>
    ''' Sets three colour fields and saves them as three lines under Section.
    ''' </summary>
    Private Sub SaveColor(ByVal Section As String, ByRef R As String, ByRef G As String, ByRef B As String,
                          ByVal NewR As String, ByVal NewG As String, ByVal NewB As String)
        R = NewR : G = NewG : B = NewB
        WriteIniSection(Section, NewR, NewG, NewB)
    End Sub

    ''' <summary>
    ''' Feeds WriteIniFile its fields: the section tag and up to three value lines.
    ''' </summary>
    Private Sub WriteIniSection(ByVal Section As String, ByVal Data1 As String, Optional ByVal Data2 As String = "", Optional ByVal Data3 As String = "")
        IniMainData = Section
        IniData1 = Data1
        IniData2 = Data2
        IniData3 = Data3
        WriteIniFile()
    End Sub

    ''' <summary>
    ''' The main background shows on the form (as My.MyApplication sets it at start) and in the text
    ''' box, and in the picture strip while that is the same as the main screen.
    ''' </summary>
    Private Sub ShowBackColor()
        BackColor = Color.FromArgb(ColorR, ColorG, ColorB)
        RichTextBox1.BackColor = BackColor
        If PictBackColorSame Then ZelfdeAlsHoofdschermToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' IsDefault puts the warning's default colours back. The menu mark and
    ''' &lt;DefaultWarningColor&gt; (On or Off) tell whether the default is in use.
    ''' </summary>
    Private Sub WarningColorDefault(ByVal IsDefault As Boolean)
        If IsDefault Then
            SaveColor("<ColorWarning>", ColorWarningR, ColorWarningG, ColorWarningB, "255", "0", "0")
            SaveColor("<TextColorW>", ColorWarningTR, ColorWarningTG, ColorWarningTB, "255", "255", "0")
        End If
        StandaardKleurToolStripMenuItem1.BackColor = If(IsDefault, Color.Aqua, SystemColors.Control)
        WriteIniSection("<DefaultWarningColor>", If(IsDefault, "On", "Off"))
    End Sub

    Private Sub EndMarkerColors(ByVal R As String, ByVal G As String, ByVal B As String, ByVal TR As String, ByVal TG As String, ByVal TB As String)
        SaveColor("<EndBackColor>", ColorEndR, ColorEndG, ColorEndB, R, G, B)
        SaveColor("<EndTextColor>", ColorEndTR, ColorEndTG, ColorEndTB, TR, TG, TB)
    End Sub

    ''' <summary>
    ''' Marks Verbergen or Standaard kleur as the end marker's choice (Nothing: a colour of the
    ''' user's own), saves them as &lt;HideEndOfLyric&gt; and &lt;DefaultEndOfLyr&gt; for Load and
    ''' shows the lyric again.
    ''' </summary>
    Private Sub EndMarkerChosen(ByVal Chosen As ToolStripMenuItem)
        VerbergenToolStripMenuItem.BackColor = If(Chosen Is VerbergenToolStripMenuItem, Color.Aqua, SystemColors.Control)
        StandaardKleurToolStripMenuItem.BackColor = If(Chosen Is StandaardKleurToolStripMenuItem, Color.Aqua, SystemColors.Control)
        WriteIniSection("<HideEndOfLyric>", If(Chosen Is VerbergenToolStripMenuItem, "Yes", "No"))
        WriteIniSection("<DefaultEndOfLyr>", If(Chosen Is StandaardKleurToolStripMenuItem, "Yes", "No"))
        ShowLyricAgain()
    End Sub

    ''' <summary>
    ''' A loaded lyric is opened again so that it shows the change; without one the change is only
    ''' kept.
    ''' </summary>
    Private Sub ShowLyricAgain()
        If FileToOpen = "" Then Exit Sub
        KupPressed = True
        OpenLyr()
    End Sub

#End Region

#Region " Taal "

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        SetMenuLanguage("English")
    End Sub

    Private Sub FrançaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrançaisToolStripMenuItem.Click
        SetMenuLanguage("Français")
    End Sub

    Private Sub NederlandsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NederlandsToolStripMenuItem.Click
        SetMenuLanguage("Nederlands")
    End Sub

    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click
        SetMenuLanguage("Deutsch")
    End Sub

    ''' <summary>
    ''' One of the built-in languages, saved as &lt;Language&gt; and set in the Scroller and the
    ''' Browser as AnyOtherLanguageToolStripMenuItem_Click does for a language file.
    ''' </summary>
    Private Sub SetMenuLanguage(ByVal Taal As String)
        WriteIniSection("<Language>", Taal)
        MenuTaal = Taal
        TaalInstellen()
        Browser.SetLanguage()
        ' Load clicks English before it has checked the lyric, and opens that itself.
        If FormLoaded Then ShowLyricAgain()
    End Sub

#End Region

#Region " Instrument en afbeeldingen "

    Private Sub BouzoukiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BouzoukiToolStripMenuItem.Click
        ChooseInstrument(BouzoukiToolStripMenuItem, "Bouzouki", Mnu(121), BouzoukiView)
    End Sub

    Private Sub MandolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MandolaToolStripMenuItem.Click
        ChooseInstrument(MandolaToolStripMenuItem, "Mandola", Mnu(122), MandolaView)
    End Sub

    Private Sub KeyboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyboardToolStripMenuItem.Click
        ' The title keeps the word "Keyboard" in every language, as TaalInstellen sets it.
        ChooseInstrument(KeyboardToolStripMenuItem, "Keyboard", "Keyboard", KeyboardView)
    End Sub

    ''' <summary>
    ''' Same as the guitar item (GitaarToolStripMenuItem_Click) for the instrument Name, whose
    ''' pictures are in UserMap\Chords\Name and shown while View is on.
    ''' </summary>
    Private Sub ChooseInstrument(ByVal Item As ToolStripMenuItem, ByVal Name As String, ByVal Title As String, ByVal View As Boolean)
        For Each Other As ToolStripItem In InstrumentToolStripMenuItem.DropDownItems
            Other.BackColor = SystemColors.Control
        Next
        Item.BackColor = Color.Aqua
        AfbeeldingenToolStripMenuItem.Visible = True
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Visible = True
        Text = "LyricsTextScroller - " & Title
        If Instrument = "TextOnly" And TryTextOnly Then SluitenToolStripMenuItem.PerformClick()
        Instrument = Name
        PicTureMap = UserMap & "\Chords\" & Name & "\"
        If Not Directory.Exists(PicTureMap) Then _
            Directory.CreateDirectory(PicTureMap)
        WriteIniSection("<Instrument>", Instrument)
        TextOnly = False
        Dim Info As DirectoryInfo = New DirectoryInfo(PicTureMap)
        If Info.GetFiles("*.png").Length = 0 Or Not View Then
            UitToolStripMenuItem3.PerformClick()
        Else
            AanToolStripMenuItem3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Starts the picture maker from the program's folder for the current instrument: the
    ''' ChordsPictureMaker with the switch its Form1_Load reads, or the KeyboardTabsPictureMaker.
    ''' When it is closed, the pictures are read again.
    ''' </summary>
    Private Sub ChordPictureMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChordPictureMakerToolStripMenuItem.Click
        Dim Maker As String = "ChordsPictureMaker.exe"
        Dim Switch As String = ""
        Select Case Instrument
            Case "Banjo_5-Str" : Switch = "/B5"
            Case "Banjo" : Switch = "/B4"
            Case "Mandolin" : Switch = "/ML"
            Case "Ukulele" : Switch = "/U"
            Case "Bouzouki" : Switch = "/B"
            Case "Mandola" : Switch = "/MA"
            Case "Keyboard" : Maker = "KeyboardTabsPictureMaker.exe"
        End Select
        TopMost = False
        SetMouseVisible()
        ' Joined by Path.Combine: under Mono a "\" in its path leaves the started program without
        ' its own folder (and the libraries there).
        Process.Start(IO.Path.Combine(Application.StartupPath, Maker), Switch).WaitForExit()
        VerbergCursor = Mvisible
        If AlwaysVisible Then TopMost = True
        ReadPics = True
        If FileToOpen <> "" Then OpenLyr()
    End Sub

#End Region

End Class
