' Sets up the lyrics editor window and loads lyric files into RichTextBox1. At load, sizes and
' fonts are scaled against a 1600×900 reference screen and a per-user folder and ini file are
' created if missing. Settings are then read from the ini, where each tag line is followed by its
' value lines, and the menu language is chosen before TaalInstellen runs. The Open menu first
' offers to save edited text, then calls BestandOpenen, which either shows a file dialog or
' re-reads FileToOpen in the encoding picked by CodeTabel when UseCodeTable is True. Every load
' collects text into a lines array with tabs expanded, then rebuilds the editor text from it.
' Redrawing is locked with LockWindowUpdate around each load and released on every exit path.
Imports System.Diagnostics.FileVersionInfo
Imports System.Text.Encoding
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Order matters here: the ini file must exist before the reader at the settings loop opens it,
    ''' menutaal must be settled before TaalInstellen, and TopMost stays on from the scaling step
    ''' until layout is finished.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.Width = Screen.PrimaryScreen.WorkingArea.Width
        RichTextBox1.Height = Screen.PrimaryScreen.WorkingArea.Height
        ' Freezes redrawing of the form while it is resized; LockWindowUpdate(0) near the end of
        ' this method releases it.
        LockWindowUpdate(Me.Handle)
        Me.OpslaanAlsToolStripMenuItem.Visible = False
        TrackBar1.BackColor = System.Windows.Forms.Control.DefaultBackColor
        TrackBar2.BackColor = System.Windows.Forms.Control.DefaultBackColor
        TrackBar3.BackColor = System.Windows.Forms.Control.DefaultBackColor
        Panel1.Controls.Add(Mp3FileTextBox)
        Panel1.Visible = False
        TrackBar1.Minimum = 0
        TrackBar1.Maximum = 10
        TrackBar2.Minimum = 0
        ' Ratios of the actual screen to a 1600×900 reference. For example, 1920×1080 gives VerhH
        ' = 1.2 and VerhV = 1.2, so MenuTextSize = Ceiling(12 × 1.2) = 15. These ratios use full
        ' screen Bounds, while the form fits itself to WorkingArea.
        VerhH = Screen.PrimaryScreen.Bounds.Width / 1600
        VerhV = Screen.PrimaryScreen.Bounds.Height / 900
        MenuTextSize = Math.Ceiling((12 * VerhH))
        MenuStrip1.Font = New Font(MenuStrip1.Font.Name, MenuTextSize)
        Me.TopMost = True
        TextIsChanged = False
        ' If the form's right edge would pass the working area, it moves to x = 0 and takes the
        ' full width. For example, a 1200-wide form at x = 500 on a 1600-wide area gives 1700 >
        ' 1600. Otherwise the width is scaled by VerhH; height is scaled by VerhV in both
        ' branches.
        If Me.Width + Me.Location.X > My.Computer.Screen.WorkingArea.Width Then
            Me.Location = New Point(0, Me.Location.Y)
            Me.Width = My.Computer.Screen.WorkingArea.Width
            Me.Height = Me.Height * VerhV
        Else
            Me.Width = CInt(Me.Width * VerhH)
            Me.Height = CInt(Me.Height * VerhV)
        End If
        'Controleer of de map LyricsTextScroller al bestaat in de userfolder
        usermap = localdir & "\LyricsTextScroller"
        ' localdir is set outside this method; the folder must exist before the ini file can be
        ' created inside it.
        If Directory.Exists(usermap) = False Then
            Directory.CreateDirectory(usermap)
        End If
        '***************************************************************
        'Controleer of het bestand LyricsTextScroller.ini al bestaat in de userfolder
        IniFile = usermap & "\LyricsTextScroller.ini"
        If File.Exists(IniFile) = False Then
            ' Dispose closes the handle returned by File.Create so the StreamReader below can open
            ' the file; a new empty ini yields no lines, so the defaults that follow stay in
            ' force.
            File.Create(IniFile).Dispose()
        End If
        '********************************************************************************
        Dim sString As String
        sString = ""
        ' Defaults used when the ini lacks a tag: regular weight, size 16, volume 5.
        FontBold = False
        Fontmaat = 16
        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Regular)
        TrackBar3.Value = 5

        Using sR As StreamReader = New StreamReader(IniFile, System.Text.Encoding.UTF8)
            ' Each tag is followed by its value line(s). After a match sString holds the value
            ' just read, so the later If checks in the same pass compare that value, not a fresh
            ' line.
            Do While sR.Peek() <> -1
                sString = sR.ReadLine()
                If sString = "<EditorVolume>" Then
                    sString = sR.ReadLine()
                    ' Val turns non-numeric text into 0 instead of throwing.
                    TrackBar3.Value = CInt(Val(sString))
                End If
                If sString = "<LastSaveFolder>" Then
                    sString = sR.ReadLine
                    ' A saved folder that no longer exists is ignored, so SaveFolder keeps its
                    ' earlier value.
                    If Directory.Exists(sString) Then
                        SaveFolder = sString
                    End If
                End If
                If sString = "<Language>" Then
                    sString = sR.ReadLine
                    menutaal = sString
                End If
                ' The <Editor> block has two value lines, the size and then the style. The style
                ' line is read even when the size is rejected.
                If sString = "<Editor>" Then
                    sString = sR.ReadLine()
                    ' Only sizes above 5 are taken. For example, "20" sets Fontmaat to 20, while
                    ' "4" or text keeps 16; CByte fails for values above 255.
                    If Val(sString) > 5 Then
                        Fontmaat = CByte(Val(sString))
                    End If
                    FNT = sR.ReadLine()
                    If FNT = "Bold" Then
                        FontBold = True
                        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Bold)
                    Else
                        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Regular)
                    End If
                End If
                ' Only the exact value "On" maximizes the form; any other value restores the
                ' normal window state.
                If sString = "<EditorFullScreen>" Then
                    sString = sR.ReadLine()
                    If sString = "On" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
            Loop
        End Using
        '***************************************************************************

        'We starten de editor
        '*************************************************************************************************************
        If (Not File.Exists(menutaal) And Not (menutaal = "English")) And Not (menutaal = "Nederlands") And Not (menutaal = "Deutsch") And Not (menutaal = "Français") Then
            If menutaal = "" Then
                Dim CultInfo As String
                ' Uses the three-letter ISO code, so e.g. "nld" becomes "NLD" and selects
                ' Nederlands; other cultures leave menutaal empty for the English fallback below.
                CultInfo = UCase(System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                If CultInfo = "NLD" Then
                    menutaal = "Nederlands"
                ElseIf CultInfo = "DEU" Then
                    menutaal = "Deutsch"
                ElseIf CultInfo = "FRA" Then
                    menutaal = "Français"
                End If
            End If
        End If
        If menutaal = "" Then
            menutaal = "English"
        End If
        TaalInstellen()

        ResetToolStripMenuItem.Visible = False
        ' The read-lyrics item depends on LyricsTextScroller.exe sitting in the startup folder; it
        ' is hidden again further down when no file was passed in.
        If File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") Then
            LeeslyricsToolStripMenuItem.Visible = True
        Else
            LeeslyricsToolStripMenuItem.Visible = False
        End If
        TextBox1.BackColor = System.Drawing.Color.FromArgb(201, 233, 249)
        OpenMetCodeTabel.Visible = False
        OpslaanToolStripMenuItem.Enabled = False
        OpslaanToolStripMenuItem.Visible = False

        ' From here to the end of the method a failing statement is skipped and execution
        ' continues, so the redraw unlock and command-line handling below still run.
        On Error Resume Next
        Panel1.Width = Me.Width
        VolumeLabel.Font = New Font(VolumeLabel.Font.Name, MenuTextSize)
        ' Widths and heights of these controls are both scaled by the horizontal ratio VerhH.
        TrackBar3.Width = TrackBar3.Width * VerhH
        ' Panel1 takes TrackBar3's height before TrackBar3 is scaled on the next line.
        Panel1.Height = TrackBar3.Height
        TrackBar3.Height = TrackBar3.Height * VerhH
        TempoLabel.Font = New Font(VolumeLabel.Font.Name, MenuTextSize)
        TrackBar1.Width = TrackBar1.Width * VerhH
        TrackBar1.Height = TrackBar1.Height * VerhH
        TrackBar2.Width = TrackBar2.Width * VerhH
        TrackBar2.Height = TrackBar2.Height * VerhH
        ' The toolbar row is laid out left to right, each control starting at the right edge of
        ' the one before: volume label, TrackBar3, tempo label, TrackBar1, MenuStrip2, TrackBar2,
        ' MenuStrip3, then Mp3FileTextBox filling the rest minus 23 pixels.
        VolumeLabel.Location = New Point(0, 0)
        TrackBar3.Location = New Point(VolumeLabel.Width, 0)
        TempoLabel.Location = New Point(TrackBar3.Location.X + TrackBar3.Width, 0)
        TrackBar1.Location = New Point(TempoLabel.Location.X + TempoLabel.Width, 0)
        MenuStrip2.Location = New Point(TrackBar1.Location.X + TrackBar1.Width, 0)
        TrackBar2.Location = New Point(MenuStrip2.Location.X + MenuStrip2.Width, 0)
        MenuStrip3.Location = New Point(TrackBar2.Location.X + TrackBar2.Width, 0)
        Mp3FileTextBox.Location = New Point(MenuStrip3.Location.X + MenuStrip3.Width, 5)
        Mp3FileTextBox.Width = Panel1.Width - Mp3FileTextBox.Location.X - 23
        Mp3FileTextBox.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
        Panel1.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
        Panel1.BackColor = Color.WhiteSmoke
        Mp3FileTextBox.BackColor = System.Drawing.Color.FromArgb(235, 235, 235)
        UseCodeTable = False
        ' TextBox2 sits under the menu bar, TextBox1 starts at its right edge and runs to the form
        ' width minus 23, and RichTextBox1 starts 4 pixels below them.
        TextBox2.Location = New Point(0, MenuStrip1.Height * VerhH)
        TextBox2.Width = TextBox2.Width * VerhH
        TextBox2.Height = TextBox2.Height * VerhH
        TextBox2.Font = New Font(TextBox2.Font.Name, TextBox2.Font.Size * VerhH)
        TextBox1.Width = TextBox1.Width * VerhH
        TextBox1.Height = TextBox2.Height
        TextBox1.Font = New Font(TextBox1.Font.Name, TextBox1.Font.Size * VerhH)
        TextBox1.Location = New Point(TextBox2.Bounds.Right, TextBox2.Location.Y)
        TextBox1.Width = Me.Width - TextBox1.Location.X - 23
        RichTextBox1.Location = New Point(4, TextBox2.Bounds.Bottom + 4)
        Panel1.Location = New Point(0, MenuStrip1.Location.Y + MenuStrip1.Height)
        T1Loc = TextBox2.Location.Y
        RichTextBox1.Focus()
        ' The editor fills the scaled form, with small margins for the border.
        RichTextBox1.Width = Me.Width - 18
        RichTextBox1.Height = Me.Height - RichTextBox1.Location.Y - 38
        RichTextBox1.SelectionStart = 0
        Me.TopMost = False
        LockWindowUpdate(0)
        'Ons programma werd aangeboden via het contextmenu!
        '=====================================================
        If ((Command() <> "")) Then
            If Microsoft.VisualBasic.Right(Command(), 3) = (" /C") Then
                CheckFileCommand = True
                FileToOpen = Microsoft.VisualBasic.Left(Command(), Len(Command()) - 3)
            End If
            If Microsoft.VisualBasic.Right(Command(), 3) = (" /T") Then
                Textonly = True
                CheckFileCommand = True
                FileToOpen = Microsoft.VisualBasic.Left(Command(), Len(Command()) - 3)
            End If
            If CheckFileCommand = False Then
                FileToOpen = Command()
            End If
            OpenMetCodeTabel.Visible = True
            ' With FileToOpen set, loading of the passed file is handed to StartupWithCommand.
            StartupWithCommand()
        End If
        ' FileToOpen stays empty when nothing was passed, so the read-lyrics item is hidden until
        ' a file is opened.
        If FileToOpen = "" Then
            LeeslyricsToolStripMenuItem.Visible = False
        End If
        RichTextBox1.Focus()

    End Sub

    ''' <summary>
    ''' With unsaved edits, a Yes/No/Cancel prompt decides first. No discards the edits, Yes writes
    ''' them back to FileToOpen when one is known, and either way BestandOpenen then runs in dialog
    ''' mode. Cancel keeps everything.
    ''' </summary>
    Private Sub OpenenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenenToolStripMenuItem.Click
        If TextIsChanged = True Then
            Answer = CByte(MsgBox(mnu(33), MsgBoxStyle.YesNoCancel))
            ' This reads as Not (Answer = MsgBoxResult.Cancel), so Cancel does nothing and leaves
            ' the current text in place.
            If Answer = MsgBoxResult.Cancel = False Then
                ' With Yes and no current file there is nowhere to save, so the dialog opens and
                ' the unsaved text is replaced.
                Select Case Answer
                    Case MsgBoxResult.No  '"Nein/No/Nee/Non"
                        'Geen milieusparen in deze zaken.
                        UseCodeTable = False
                        FileToOpen = ""
                        BestandOpenen()
                        Exit Sub
                    Case MsgBoxResult.Yes  '"Ja/OK"
                        If FileToOpen <> "" Then
                            Dim n As Integer = RichTextBox1.Lines.Length
                            Dim write As New IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                            Dim i As Integer
                            For i = 0 To n - 2
                                write.WriteLine(RichTextBox1.Lines(i))
                            Next
                            If i = n - 1 Then
                                write.Write(RichTextBox1.Lines(i))
                            End If
                            write.Close()
                            TextBox1.Text = Path.GetDirectoryName(FileToOpen) & "\" & Path.GetFileName(FileToOpen)
                            OpenMetCodeTabel.Visible = True
                            UseCodeTable = False
                            TextIsChanged = False
                            UseCodeTable = False
                            BestandOpenen()
                            Exit Sub
                        Else
                            UseCodeTable = False
                            BestandOpenen()
                            Exit Sub
                        End If
                End Select
            End If
        Else
            UseCodeTable = False
            BestandOpenen()
        End If
    End Sub

    ''' <summary>
    ''' Two modes: with UseCodeTable False the user picks a file through the dialog, and with True
    ''' the current FileToOpen is re-read in the encoding chosen by CodeTabel. Both end by
    ''' rebuilding RichTextBox1 from a lines array.
    ''' </summary>
    Private Sub BestandOpenen()
        OpslaanToolStripMenuItem.Enabled = True
        ResetFoutControle()
        If UseCodeTable = False Then
            Dim U As Integer
            Dim l As Integer
            Dim sr0 As StreamReader
            sr0 = New StreamReader(IniFile, System.Text.Encoding.UTF8)
            ' The whole ini is scanned, so the last <LastOpenLyrDir> entry wins; without one
            ' LastDirectory keeps its earlier value.
            Do While sr0.Peek() <> -1
                If (sr0.ReadLine() = "<LastOpenLyrDir>") Then
                    LastDirectory = sr0.ReadLine()
                End If
            Loop
            sr0.Close()
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.InitialDirectory = LastDirectory
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = mnu(48) & "|*.*"  '"Alle bestanden (*.*)|*.*"
            OpenFileDialog1.ShowDialog()
            ' Executables are refused with message mnu(46) and the open state is cleared.
            If UCase(Path.GetExtension(OpenFileDialog1.FileName)) = ".EXE" Then
                MsgBox(mnu(46), MsgBoxStyle.OkOnly)
                TextBox1.Text = ""
                FileToOpen = ""
                LeeslyricsToolStripMenuItem.Visible = False
                Exit Sub
            End If
            ' FileName was blanked before the dialog, so Cancel leaves it empty and nothing below
            ' runs.
            If OpenFileDialog1.FileName <> "" Then

                ' A typed name that does not exist is shown briefly, reported, then cleared.
                If Not File.Exists(OpenFileDialog1.FileName) Then
                    TextBox1.Text = Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & Path.GetFileName(OpenFileDialog1.FileName)
                    MsgBox(mnu(46), MsgBoxStyle.OkOnly)
                    TextBox1.Text = ""
                    FileToOpen = ""
                    LeeslyricsToolStripMenuItem.Visible = False
                    Exit Sub
                End If
                ' Layout and redrawing stay suspended until one of the exits below resumes both.
                Me.SuspendLayout()
                LockWindowUpdate(Me.Handle)
                FileToOpen = OpenFileDialog1.FileName
                ' Stores the folder of the chosen file in the ini under <LastOpenLyrDir> through
                ' the shared Inidata fields and WriteIniFile.
                IniMainData = "<LastOpenLyrDir>"
                Inidata1 = Path.GetDirectoryName(FileToOpen)
                Inidata2 = ""
                Inidata3 = ""
                WriteIniFile()
                Dim LineCount As Integer
                LineCount = 0
                ' The shared lines array is cleared, slots 0 to 2000, so leftovers from a longer
                ' earlier file cannot show up.
                For l = 0 To 2000
                    lines(l) = ""
                Next
                Dim RTFfile As Boolean
                RTFfile = False
                Dim RTFLines As UInt16
                RTFLines = 0
                Try
                    RichTextBox1.Text = ""
                    FileToOpen = OpenFileDialog1.FileName
                    LastDirectory = FileToOpen
                    TextBox1.Text = FileToOpen
                    ' RTF files are loaded with formatting, then their lines are copied into
                    ' lines. Because the editor is cleared and refilled from lines afterwards,
                    ' only plain text remains.
                    If UCase(Path.GetExtension(FileToOpen)) = ".RTF" Then
                        UseCodeTable = False
                        OpenMetCodeTabel.Visible = False
                        RTFfile = True
                        RichTextBox1.LoadFile(FileToOpen)
                        RTFLines = RichTextBox1.Lines.Length
                        For U = 0 To RichTextBox1.Lines.Length - 1
                            lines(U) = RichTextBox1.Lines(U)
                            ' Replace removes every tab in one pass, so this loop runs once per
                            ' line containing tabs, e.g. "a<tab>b" becomes "a   b"; TextisChanged1
                            ' records that a tab was replaced.
                            Do While InStr(lines(U), vbTab) > 0
                                TextisChanged1 = True
                                lines(U) = lines(U).Replace(vbTab, "   ")
                            Loop
                        Next U
                        Me.ResumeLayout()
                        LockWindowUpdate(0)
                    Else
                        TL = 0

                        ' Non-.LYR text is read with StreamReader's default encoding handling. TL
                        ' only advances once lines(0) is non-empty, so leading blank lines
                        ' overwrite slot 0. For example, "", "", "Verse", "x" gives lines(0) =
                        ' "Verse", lines(1) = "x" and TL = 2.
                        If Microsoft.VisualBasic.UCase(Path.GetExtension(FileToOpen)) <> ".LYR" Then
                            Using sr As StreamReader = New StreamReader(FileToOpen)
                                'Met UTF8 en UTF32 en andere unicode specials krijge ik problemen op Xp, weinig of geen controle!
                                Do While sr.Peek() > -1
                                    lines(TL) = sr.ReadLine()
                                    Do While InStr(lines(TL), vbTab) > 0
                                        TextisChanged1 = True
                                        lines(TL) = lines(TL).Replace(vbTab, "   ")
                                    Loop
                                    If lines(0) <> "" Then
                                        TL += 1
                                    End If
                                Loop
                            End Using
                            'Zet de lyrics in de VB-lyr vorm:
                            FormatToLyr()
                            Me.ResumeLayout()
                            LockWindowUpdate(0)
                            RichTextBox1.SelectionStart = 0
                            OpslaanToolStripMenuItem.Enabled = True
                            OpslaanToolStripMenuItem.Visible = True
                            Exit Sub
                        Else
                            ' .LYR files are read as UTF-8 and every line is counted, blank lines
                            ' included.
                            OpenMetCodeTabel.Visible = True
                            Using sr1 As StreamReader = New StreamReader(FileToOpen, System.Text.Encoding.UTF8)
                                Do While sr1.Peek() <> -1
                                    lines(LineCount) = sr1.ReadLine()
                                    Do While InStr(lines(LineCount), vbTab) > 0
                                        TextisChanged1 = True
                                        lines(LineCount) = lines(LineCount).Replace(vbTab, "   ")
                                    Loop
                                    LineCount = LineCount + 1
                                Loop
                            End Using
                        End If
                    End If
                Catch

                    ' Any failure while reading restores layout and redrawing, shows the file name
                    ' with mnu(45), and clears the file and change flags so no half-loaded file
                    ' counts as open.
                    Me.ResumeLayout()
                    LockWindowUpdate(0)
                    MsgBox(FileToOpen & vbCrLf & mnu(45))
                    FileToOpen = ""
                    TextBox1.Text = ""
                    ResetToolStripMenuItem.Visible = False
                    TextisChanged1 = False
                    TextIsChanged = False
                    Exit Sub
                End Try
                OpslaanToolStripMenuItem.Enabled = True
                OpslaanToolStripMenuItem.Visible = True
                LeeslyricsToolStripMenuItem.Visible = True
                ResetToolStripMenuItem.Visible = True
                TextBox1.Text = Path.GetDirectoryName(FileToOpen) & "\" & Path.GetFileName(FileToOpen)
                RichTextBox1.Text = ""
                ' For RTF the line count comes from the control, since LineCount is only advanced
                ' on the .LYR path.
                If RTFfile = True Then LineCount = RTFLines
                For l = 0 To LineCount - 1
                    If l < LineCount - 1 Then
                        If FontBold = True Then
                            RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                        Else
                            RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                        End If
                        RichTextBox1.AppendText(lines(l) & vbNewLine)
                    Else
                        If FontBold = True Then
                            RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                        Else
                            RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                        End If
                        RichTextBox1.AppendText(lines(l))
                    End If
                Next l
                TextIsChanged = False
                RichTextBox1.SelectionStart = 0
                Me.ResumeLayout()
                LockWindowUpdate(0)
                Exit Sub
            End If
        Else
            ' Re-reads the current FileToOpen with the encoding selected by CodeTabel 1–7, so an
            ' earlier load must have set FileToOpen.
            Dim sr As StreamReader
            Select Case CodeTabel
                Case 1
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.ASCII)
                Case 2
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.Unicode)
                Case 3
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.BigEndianUnicode)
                Case 4
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.UTF7)
                Case 5
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.UTF8)
                Case 6
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.UTF32)
                Case 7
                    sr = New StreamReader(FileToOpen, System.Text.Encoding.Default)
            End Select
            Dim i As Integer
            i = 0
            ' This local lines array shadows the shared one, so the shared array keeps its
            ' contents on this path.
            Dim lines(2000) As String
            Dim l As Integer
            For l = 0 To 2000
                lines(l) = ""
            Next

            RichTextBox1.Text = ""
            Try
                Do While sr.Peek() <> -1
                    lines(i) = sr.ReadLine()
                    Do While InStr(lines(i), vbTab) > 0
                        TextisChanged1 = True
                        lines(i) = lines(i).Replace(vbTab, "   ")
                    Loop
                    i = i + 1
                Loop
            Catch
                Me.ResumeLayout()
                LockWindowUpdate(0)
                MsgBox(FileToOpen & vbCrLf & mnu(45))
                FileToOpen = ""
                TextBox1.Text = ""
                ResetToolStripMenuItem.Visible = False
                sr.Close()
                TextisChanged1 = False
                TextIsChanged = False
                Exit Sub
            End Try
            sr.Close()

            ' The rebuild follows the same pattern as the dialog path: a line break after every
            ' line except the last.
            RichTextBox1.Text = ""
            Dim m As Integer
            For m = 0 To i - 1
                If m < i - 1 Then
                    If FontBold = True Then
                        RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                    Else
                        RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                    End If
                    RichTextBox1.AppendText(lines(m) & vbNewLine)
                Else
                    If FontBold = True Then
                        RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                    Else
                        RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                    End If
                    RichTextBox1.AppendText(lines(m))
                End If
            Next m


            OpslaanToolStripMenuItem.Enabled = True
            OpslaanToolStripMenuItem.Visible = True
            ResetToolStripMenuItem.Visible = True
            TextBox1.Text = Path.GetDirectoryName(FileToOpen) & "\" & Path.GetFileName(FileToOpen)
            OpenMetCodeTabel.Visible = True
            TextIsChanged = False  'Zodat we niet naar de save vraag gaan bij openen.
            ' The font is set once more after the rebuild so the editor keeps the saved size and
            ' weight even when no lines were appended.
            If FontBold = True Then
                RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
            Else
                RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
            End If

            RichTextBox1.SelectionStart = 0
            Me.ResumeLayout()
            LockWindowUpdate(0)

        End If

    End Sub

End Class
