' Handles the settings menu of the scrolling lyrics window: language, autostart mode, font, file
' selection, key change and chord colour, plus two timers that adjust TempInterval and the speed
' value. Nearly every setting is saved the same way. The handler puts a section header in
' IniMainData and up to three values in IniData1 to IniData3, then calls WriteIniFile, so those
' four fields must be set together right before that call. Most handlers then reopen the current
' lyric through OpenLyr when FileToOpen is not empty, so the change shows at once. WriteFontToIni
' is the exception: it rewrites the font section of the ini file itself through a temporary file.
Option Explicit On

Imports System.IO

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a .Lng file from the Languages folder under the program directory. It
    ''' stores the file's full path as the &lt;Language&gt; record, loads it through OpenLng and
    ''' passes the new language to Browser. TopMost is dropped first so the dialog and message boxes
    ''' are not hidden behind the window.
    ''' </summary>
    Private Sub AnyOtherLanguageToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AnyOtherLanguageToolStripMenuItem.Click
        LanguageMap = Application.StartupPath + "\Languages"
        Me.TopMost = False
        ' Without the folder there is nothing to choose from, so the handler stops here and leaves
        ' the current language and lyric untouched. The cursor is made visible around each message
        ' box and VerbergCursor is reset to Mvisible afterwards; the same pattern repeats
        ' throughout.
        If Not Directory.Exists(LanguageMap) Then
            Call SetMouseVisible()
            MsgBox(Mnu(59), MsgBoxStyle.Critical)
            VerbergCursor = Mvisible
            Exit Sub
        End If
        OpenFileDialog1.Filter = "Languages (*.Lng)|*.Lng"
        OpenFileDialog1.Title = Mnu(60)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath + "\Languages"
        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            LanguageFile = OpenFileDialog1.FileName
            ' The filter only limits what the dialog lists, and a typed name can still have
            ' another extension, so the last four characters are checked case-insensitively.
            If UCase(Strings.Right(LanguageFile, 4)) <> ".LNG" Then
                Call SetMouseVisible()
                MsgBox(Mnu(63), MsgBoxStyle.Critical)
                VerbergCursor = Mvisible
            Else
                IniMainData = "<Language>"
                IniData1 = LanguageFile
                IniData2 = ""
                IniData3 = ""
                Call WriteIniFile()
                ' MenuTaal must hold the new path before OpenLng runs, since that is the file
                ' OpenLng reads.
                MenuTaal = LanguageFile
                Call OpenLng()
                Browser.SetLanguage()
            End If
        End If
        ' Runs after every outcome, including a cancelled dialog, so the open lyric is rebuilt
        ' with whatever menu texts are now loaded.
        KupPressed = True
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub
    ''' <summary>
    ''' Loads menu and message texts from the file named by MenuTaal. Lines are skipped up to a
    ''' "&lt;LYRICSTEXTSCROLLER&gt;" header in any case; the next line goes to MsgEnd and the
    ''' following ones to Mnu(2) through Mnu(164). If the file is missing, MenuTaal becomes
    ''' "English" and LngOpen stays False. On a bad file a fallback name is chosen from the system
    ''' culture and saved, but LngOpen is still set and TaalInstellen still runs.
    ''' </summary>
    Public Sub OpenLng()
        Dim Ahead As Boolean, FaultFound As Boolean
        LngOpen = False
        If Not File.Exists(MenuTaal) Then
            MenuTaal = "English"
            Exit Sub
        Else
            Dim MLInbox As New StreamReader(MenuTaal, System.Text.Encoding.UTF8)
            Dim MlIn As String = ""
            Dim n As Byte = 1
            ' n is a Byte, so stopping at 165 keeps it well inside 0 to 255. Reading also stops at
            ' the end of the file, so a short file leaves the remaining Mnu entries as they were.
            While MLInbox.Peek <> -1 And n < 165
                ' Only the first pass skips anything; once Ahead is True, every later pass reads
                ' exactly one line. If the header never appears, this loop consumes the whole
                ' file.
                While Not Ahead And MLInbox.Peek <> -1
                    MlIn = MLInbox.ReadLine
                    If UCase(MlIn) = "<LYRICSTEXTSCROLLER>" Then Ahead = True
                End While
                MlIn = MLInbox.ReadLine
                ' An empty line counts as a fault, and so does the Nothing that ReadLine returns
                ' at the end of the file, because VB string comparison treats Nothing as equal to
                ' "". A missing header is therefore always flagged, as is a blank line anywhere
                ' among the 164 entries.
                If MlIn = "" Then FaultFound = True
                If n = 1 Then MsgEnd = MlIn
                If n > 1 Then Mnu(n) = MlIn
                n += 1
            End While
            MLInbox.Close()
            If Ahead = False Or FaultFound = True Then
                Me.TopMost = False
                Call SetMouseVisible()
                MsgBox("Error found in " & MenuTaal, MsgBoxStyle.Critical)
                VerbergCursor = Mvisible
                ' Example: on a German system ThreeLetterISOLanguageName is "deu", so MenuTaal
                ' becomes "Deutsch"; any culture not listed falls back to "English". This name,
                ' not a path, is what gets written as the <Language> record.
                Select Case UCase(Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                    Case "NLD"
                        MenuTaal = "Nederlands"
                    Case "DEU"
                        MenuTaal = "Deutsch"
                    Case "FRA"
                        MenuTaal = "Français"
                    Case Else
                        MenuTaal = "English"
                End Select
                IniMainData = "<Language>"
                IniData1 = MenuTaal
                IniData2 = ""
                IniData3 = ""
                Call WriteIniFile()
                ' Lets pending window messages run before TopMost is set back to match
                ' AlwaysVisible.
                Application.DoEvents()
                If AlwaysVisible = True Then
                    Me.TopMost = True
                Else
                    Me.TopMost = False
                End If
            End If
            LngOpen = True
            TaalInstellen()
        End If
    End Sub

    Private Sub ProgrammaAfsluitenToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ProgrammaAfsluitenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes LyricsTextScroller.ini from UserMap, sets DelIni and closes
    ''' both Browser and this window.
    ''' </summary>
    Private Sub DefaultToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles DefaultToolStripMenuItem.Click
        Dim vbanswer As String
        Me.TopMost = False
        Call SetMouseVisible()
        vbanswer = MsgBox(Mnu(61) & vbCrLf & Mnu(62), MsgBoxStyle.YesNo)
        VerbergCursor = Mvisible
        If vbanswer = vbYes Then
            My.Computer.FileSystem.DeleteFile(UserMap & "\LyricsTextScroller.ini")
            Call SetMouseVisible()
            MsgBox(Mnu(64))
            VerbergCursor = Mvisible
            DelIni = True
            Browser.Close()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lowers the speed value in steps of 0.8%, where speed is IntervalVerhouding divided by a
    ''' tenth of TempInterval. Example with IntervalVerhouding 1000 and TempInterval 300: a step
    ''' gives 1000/30.24 = 33.07, above 24, so TempInterval becomes 302.4 and 33.07 is shown. Once a
    ''' further step would reach 24 or less, TempInterval is left alone and the speed is only
    ''' recomputed and displayed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If SpeedCorOff = False Then
            If IntervalVerhouding / (TempInterval / 10 * 1.008) <= 24 Then
                SpeedInterval = IntervalVerhouding / (TempInterval / 10)
                TempoAandidingToolStripMenuItem1.Text = SpeedInterval
            Else
                TempInterval *= 1.008
                ScrollTime *= 1.008 ' the scroll thread's pace follows TempInterval
                SpeedInterval = IntervalVerhouding / (TempInterval / 10)
                TempoAandidingToolStripMenuItem1.Text = SpeedInterval
            End If
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If SpeedCorOff = False And EndScrolling = False Then
            ' Lowers TempInterval by 0.8% per tick while the resulting speed stays under 251. This
            ' runs in the opposite direction to Timer1_Tick.
            If IntervalVerhouding / (TempInterval / 10 * 0.992) < 251 Then
                TempInterval *= 0.992
                ScrollTime *= 0.992
            End If
            ' Each tick grows the text box by one pixel and moves its top up by one, so its bottom
            ' edge stays put; the bound keeps Height below Integer.MaxValue.
            If Me.RichTextBox1.Height < 2147483600 Then
                Me.RichTextBox1.Height += 1
                Me.RichTextBox1.Top -= 1
                Application.DoEvents()
            End If
            ' Any exception from computing or showing the speed is discarded so the tick still
            ' completes.
            Try
                SpeedInterval = IntervalVerhouding / (TempInterval / 10)
                TempoAandidingToolStripMenuItem1.Text = SpeedInterval
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The autostart handlers share one shape. Each highlights its own item in Aqua, resets the
    ''' other items to the control colour and clears Started, ScrollenGestart and PLayerUsed. Each
    ''' then sets one autostart flag and saves a matching value in the &lt;Autostart&gt; record.
    ''' Here the flag is TimerOnMp3 and the value is "MusicOnOpening".
    ''' </summary>
    Private Sub StartenBijOpenenVanEenLyricToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartenBijOpenenVanEenLyricToolStripMenuItem.Click
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = Color.Aqua
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = SystemColors.Control
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = _
        SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = SystemColors.Control
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control
        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = False
        PLayerUsed = False
        TimerOnOpening = False
        TimerOnPresskey = False
        TimerOnMp3 = True
        TimerOnMp3Presskey = False
        Me.IniMainData = "<Autostart>"
        Me.IniData1 = "MusicOnOpening"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

    ''' <summary>
    ''' Sets TimerOnMp3Presskey with StartWithoutTimer False, shows TimerToolStripMenuItem1 and
    ''' SecondenToolStripMenuItem, and saves "MusicOnPedalPress".
    ''' </summary>
    Private Sub StartenNaDrukOpPedaalToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartenNaDrukOpPedaalToolStripMenuItem.Click
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = Color.Aqua
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = _
        SystemColors.Control
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = SystemColors.Control
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control
        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = False
        PLayerUsed = False
        TimerOnOpening = False
        TimerOnPresskey = False
        TimerOnMp3 = False
        TimerOnMp3Presskey = True
        TimerToolStripMenuItem1.Visible = True
        SecondenToolStripMenuItem.Visible = True
        TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
        SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
        Me.IniMainData = "<Autostart>"
        Me.IniData1 = "MusicOnPedalPress"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        PlayPressed = False
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

    ''' <summary>
    ''' Reopens the current lyric with ScrollTimerEnabled cleared first, then drops TopMost; with no
    ''' lyric open it does nothing.
    ''' </summary>
    Private Sub DelaySet()
        If FileToOpen <> "" Then
            ScrollTimerEnabled = False
            Call OpenLyr()
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Sets TimerOnPresskey with StartWithoutTimer True, resets PlayToolStripMenuItem to the
    ''' Mnu(32) caption and saves "StartTimerOnMp3Off".
    ''' </summary>
    Private Sub OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.Click
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = Color.Aqua
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = _
        SystemColors.Control
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = SystemColors.Control
        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = True
        PLayerUsed = False
        PlayPressed = False
        PlayToolStripMenuItem.Text = Mnu(32)
        PlayToolStripMenuItem.BackColor = Color.WhiteSmoke
        TimerOnOpening = False
        TimerOnPresskey = True
        TimerOnMp3 = False
        TimerOnMp3Presskey = False
        TimerToolStripMenuItem1.Visible = True
        SecondenToolStripMenuItem.Visible = True
        TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
        SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
        Me.IniMainData = "<Autostart>"
        Me.IniData1 = "StartTimerOnMp3Off"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

    ''' <summary>
    ''' Sets the same TimerOnMp3Presskey flag as StartenNaDrukOpPedaalToolStripMenuItem_Click;
    ''' StartWithoutTimer True is what tells the two apart. The saved value is
    ''' "StartTimerOnMp3PressedOff".
    ''' </summary>
    Private Sub IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.Click
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = Color.Aqua
        StartenBijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        StartenNaDrukOpPedaalToolStripMenuItem.BackColor = SystemColors.Control
        BijOpenenVanEenLyricToolStripMenuItem.BackColor = SystemColors.Control
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.BackColor = SystemColors.Control
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.BackColor = SystemColors.Control
        KupPressed = True
        Started = False
        ScrollenGestart = False
        StartWithoutTimer = True
        PLayerUsed = False
        PlayPressed = False
        PlayToolStripMenuItem.Text = Mnu(32)
        PlayToolStripMenuItem.BackColor = Color.WhiteSmoke
        TimerOnOpening = False
        TimerOnPresskey = False
        TimerOnMp3 = False
        TimerOnMp3Presskey = True
        TimerToolStripMenuItem1.Visible = True
        SecondenToolStripMenuItem.Visible = True
        TimerToolStripMenuItem1.BackColor = Color.WhiteSmoke
        SecondenToolStripMenuItem.BackColor = Color.WhiteSmoke
        Me.IniMainData = "<Autostart>"
        Me.IniData1 = "StartTimerOnMp3PressedOff"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

    ''' <summary>
    ''' Works as a toggle. When the scroll timer is off, it sends a Down-arrow keystroke through
    ''' SendKeys, going the same route as a key press instead of starting scrolling directly. When
    ''' the timer is on, it only clears ScrollTimerEnabled.
    ''' </summary>
    Private Sub StartScrollerToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartScrollerToolStripMenuItem.Click
        If ScrollTimerEnabled = False Then
            SendKeys.Send("{DOWN}")
        Else : ScrollTimerEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the &lt;FontSetting&gt; section of the ini file with UsedFont, FontMaat and the
    ''' style. The file is renamed to "$$$.$$$" in UserMap and copied back line by line. A leftover
    ''' temporary file is deleted first because File.Move throws when the target exists.
    ''' </summary>
    Public Sub WriteFontToIni()
        If File.Exists(UserMap & "\$$$.$$$") Then
            My.Computer.FileSystem.DeleteFile(UserMap & "\$$$.$$$")
        End If
        System.IO.File.Move(Me.IniFile, UserMap & "\$$$.$$$")
        Dim MLIn As String = ""
        Dim Allin As New StreamReader(UserMap & "\$$$.$$$", System.Text.Encoding.UTF8)
        Dim Allout As New StreamWriter(Me.IniFile, False, System.Text.Encoding.UTF8)
        Dim HeaderFound As Boolean = False
        Dim DataFound As Boolean = False
        While Allin.Peek <> -1
            MLIn = Allin.ReadLine()
            ' Example: for "<Language>", a path, "<FontSetting>", "Arial", "28", "Bold",
            ' "<Autostart>", the first two lines are copied. The three old font lines are read and
            ' dropped, the four new lines are written, and copying resumes at "<Autostart>".
            If MLIn = "<FontSetting>" Then
                HeaderFound = True : DataFound = True
                MLIn = Allin.ReadLine()
                MLIn = Allin.ReadLine()
                MLIn = Allin.ReadLine()
                Allout.WriteLine("<FontSetting>")
                Allout.WriteLine(UsedFont)
                Allout.WriteLine(FontMaat)
                ' Any style other than exactly Bold is saved as "Italic", including a regular
                ' font.
                If Me.RichTextBox1.Font.Style = FontStyle.Bold Then
                    Allout.WriteLine("Bold")
                Else : Allout.WriteLine("Italic")
                End If
            End If
            ' DataFound stays True from a matched header until the next line starting with "<", so
            ' any extra lines inside the old font section are dropped too.
            If InStr(MLIn, "<") = 1 Then DataFound = False
            ' Empty lines are never copied, so blank lines vanish from the whole file on each
            ' rewrite.
            If Not DataFound And MLIn <> "" Then Allout.WriteLine(MLIn)
        End While
        ' When no section existed, the new block is appended at the end.
        If Not HeaderFound Then
            Allout.WriteLine("<FontSetting>")
            Allout.WriteLine(UsedFont)
            Allout.WriteLine(FontMaat)
            If Me.RichTextBox1.Font.Style = FontStyle.Bold Then
                Allout.WriteLine("Bold")
            Else : Allout.WriteLine("Italic")
            End If
        End If
        Allin.Close() : Allout.Close()
        My.Computer.FileSystem.DeleteFile(UserMap & "\$$$.$$$")
    End Sub

    ''' <summary>
    ''' Applies the bold style at FontMaat scaled by VerhH, but the &lt;FontSetting&gt; record
    ''' stores the unscaled FontMaat.
    ''' </summary>
    Private Sub RechtToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs)
        KupPressed = True
        Me.RichTextBox1.Font = New Font(UsedFont, _
        FontMaat * VerhH, FontStyle.Bold)
        Me.IniMainData = "<FontSetting>"
        Me.IniData1 = UsedFont
        Me.IniData2 = FontMaat.ToString
        Me.IniData3 = "Bold"
        Call WriteIniFile()
    End Sub

    ''' <summary>
    ''' Pauses Timer2, scrolling and Timer5 while Dialog6 is shown. Afterwards it reapplies the
    ''' style that was active before the dialog through ChangeToBold or ChangeToItalic.
    ''' </summary>
    Private Sub MaatToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MaatToolStripMenuItem.Click
        Dim S As FontStyle
        Me.TopMost = False
        Me.Timer2.Stop()
        ScrollTimerEnabled = False
        Me.Timer5.Enabled = False
        S = Me.RichTextBox1.Font.Style
        Dialog6.ShowDialog()
        KupPressed = True
        If S = FontStyle.Bold Then
            Call ChangeToBold()
        Else : Call ChangeToItalic()
        End If
        ' Both timers scale with FontMaat around a base of 28, where each is 100 ms. Example at
        ' FontMaat 14: Timer1 gets 100*(28/14) = 200 ms and Timer4 gets 100/2 = 50 ms; at 56 the
        ' values swap to 50 and 200.
        Timer1.Interval = 100 * (28 / FontMaat)
        Timer4.Interval = 100 / (28 / FontMaat)
        ' Only TopMost and Timer2 are restored here, and only when AlwaysVisible is set.
        If AlwaysVisible Then
            Me.TopMost = True
            Timer2.Start()
        End If
        Call MaxNumberOfChars()
        If FileToOpen <> "" Then Call OpenLyr()
        Dialog6.Dispose()
    End Sub

    ''' <summary>
    ''' AanToolStripMenuItem2 and UitToolStripMenuItem form a pair. Each sets LastSelected, saves
    ''' "SelectFile" or "NotSelectFile" in the &lt;SelectFile&gt; record and moves the Aqua
    ''' highlight to itself.
    ''' </summary>
    Private Sub AanToolStripMenuItem2_Click( _
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AanToolStripMenuItem2.Click
        LastSelected = True
        Me.IniMainData = "<SelectFile>"
        Me.IniData1 = "SelectFile"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        AanToolStripMenuItem2.BackColor = Color.Aqua
        UitToolStripMenuItem.BackColor = SystemColors.Control
    End Sub

    Private Sub UitToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles UitToolStripMenuItem.Click
        LastSelected = False
        Me.IniMainData = "<SelectFile>"
        Me.IniData1 = "NotSelectFile"
        Me.IniData2 = ""
        Me.IniData3 = ""
        Call WriteIniFile()
        UitToolStripMenuItem.BackColor = Color.Aqua
        AanToolStripMenuItem2.BackColor = SystemColors.Control
    End Sub

    ''' <summary>
    ''' Resets the key change to 0 and hides KToolStripMenuItem. It saves through WriteChangeKeyIni
    ''' rather than KeychangeSetting, which would make that item visible again. The lyric is not
    ''' reopened while Saving is set.
    ''' </summary>
    Private Sub OffToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OffToolStripMenuItem.Click
        BestandOpslaanToolStripMenuItem.Enabled = False
        ChangeKey = 0 : Kchanged = True : KeyChanToolStripMenuItem.BackColor = Color.WhiteSmoke
        KeyChanToolStripMenuItem.ForeColor = Color.Black
        KToolStripMenuItem.Visible = False
        KToolStripMenuItem.Text = ChangeKey
        Call WriteChangeKeyIni()
        If Not Saving And FileToOpen <> "" Then Call OpenLyr()
    End Sub

    Private Sub ToolStripMenuItem9_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem9.Click
        ' Each fixed entry sets ChangeKey to one value from -5 to 6. Saving, the indicator and
        ' reloading are left to KeychangeSetting.
        ChangeKey = 1 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem10_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem10.Click
        ChangeKey = 2 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem11_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem11.Click
        ChangeKey = 3 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem4_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem4.Click
        ChangeKey = 4 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem5_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem5.Click
        ChangeKey = 5 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem8_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem8.Click
        ChangeKey = 6 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem12_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem12.Click
        ChangeKey = -1 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem13_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem13.Click
        ChangeKey = -2 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem14_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem14.Click
        ChangeKey = -3 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem6_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem6.Click
        ChangeKey = -4 : Call KeychangeSetting()
    End Sub

    Private Sub ToolStripMenuItem7_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem7.Click
        ChangeKey = -5 : Call KeychangeSetting()
    End Sub

    ''' <summary>
    ''' Shows Dialog5 with TopMost dropped and Timer2 stopped. On OK the setting is applied: a
    ''' non-zero ChangeKey clears ShowConnectedwarning, and 0 resets the indicator items instead.
    ''' </summary>
    Private Sub OtherToolStripMenuItem1_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OtherToolStripMenuItem1.Click
        Call SetMouseVisible()
        Me.TopMost = False : Timer2.Stop()
        Dialog5.ShowDialog()
        If Dialog5.DialogResult = Windows.Forms.DialogResult.OK Then
            Call KeychangeSetting()
            If ChangeKey <> 0 Then
                ShowConnectedwarning = False
            Else
                KeyChanToolStripMenuItem.BackColor = Color.WhiteSmoke
                KeyChanToolStripMenuItem.ForeColor = Color.Black
                KToolStripMenuItem.Visible = False
                KToolStripMenuItem.Text = ChangeKey
                Kchanged = False
            End If
        End If
        Dialog5.Dispose() : MouseHideTimer.Stop() : VerbergCursor = Mvisible
        If AlwaysVisible Then
            Me.TopMost = True
            Timer2.Start()
        End If
        ' Runs whether or not the dialog was confirmed, so the <Changekey> record is rewritten
        ' with the current ChangeKey and the lyric is reopened again.
        Call KeychangeSetting()
    End Sub

    ''' <summary>
    ''' Saves the &lt;Changekey&gt; record as three values: RememberKchange as "On" or "Off",
    ''' ChangeKey itself, and ConnectedWarning as "On" or "Off". Example: remembering on, ChangeKey
    ''' -2 and warning off give "On", "-2", "Off".
    ''' </summary>
    Public Sub KeychangeSetting()
        Kchanged = True
        Me.IniMainData = "<Changekey>"
        If RememberKchange = True Then
            Me.IniData1 = "On"
        Else
            Me.IniData1 = "Off"
        End If
        Me.IniData2 = ChangeKey
        If ConnectedWarning = True Then
            Me.IniData3 = "On"
        Else
            Me.IniData3 = "Off"
        End If
        Call WriteIniFile()
        ' The indicator is highlighted in yellow and red for any value, including 0.
        KeyChanToolStripMenuItem.BackColor = Color.Yellow
        KeyChanToolStripMenuItem.ForeColor = Color.Red
        KToolStripMenuItem.Visible = True
        KToolStripMenuItem.Text = ChangeKey
        ' Saving is offered only with a lyric open and a non-zero key change.
        If FileToOpen <> "" And ChangeKey <> 0 Then
            BestandOpslaanToolStripMenuItem.Enabled = True
        Else : BestandOpslaanToolStripMenuItem.Enabled = False
        End If
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

    ''' <summary>
    ''' The colour dialog starts from the window's BackColor. On OK the chosen red, green and blue
    ''' parts go into ColorAR, ColorAG and ColorAB and into the &lt;ChordColor&gt; record, and the
    ''' lyric is reopened.
    ''' </summary>
    Private Sub KleurInstellenToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles KleurInstellenToolStripMenuItem.Click
        ColorDialog1.Color = BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorAR = ColorDialog1.Color.R
            ColorAG = ColorDialog1.Color.G
            ColorAB = ColorDialog1.Color.B
            Me.IniMainData = "<ChordColor>"
            Me.IniData1 = ColorAR
            Me.IniData2 = ColorAG
            Me.IniData3 = ColorAB
            Call WriteIniFile()
            KupPressed = True
            If FileToOpen <> "" Then Call OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' Resets the chord colour to ColorTR, ColorTG and ColorTB and saves those three values as the
    ''' &lt;ChordColor&gt; record.
    ''' </summary>
    Private Sub UitToolStripMenuItem2_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles UitToolStripMenuItem2.Click
        ColorAR = ColorTR
        ColorAG = ColorTG
        ColorAB = ColorTB
        Me.IniMainData = "<ChordColor>"
        Me.IniData1 = ColorTR
        Me.IniData2 = ColorTG
        Me.IniData3 = ColorTB
        Call WriteIniFile()
        If FileToOpen <> "" Then Call OpenLyr()
    End Sub

End Class
