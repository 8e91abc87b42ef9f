' Turns song text with bracketed chords into chord-over-lyric lines, saves the editor text as
' UTF-8 .lyr files, colours lines by kind for checking, and serves the edit, font, new-file and
' startup-open commands. FormatToLyr reads the shared lines array up to TL and rebuilds
' RichTextBox1; the save routines write RichTextBox1 back line by line; CheckFile rebuilds the
' same box with coloured selections that ResetFoutControle clears. FileToOpen holds the current
' path, TextIsChanged is set by RichTextBox1_TextChanged and cleared after each save, startup load
' or new file, and ErrorCorrectionInUse keeps CheckFile's rebuild from counting as an edit.
' Settings reach WriteIniFile through IniMainData and Inidata1 to Inidata3, which must all be
' filled before each call. ExitScroller and RunsProgram find and end LyricsTextScroller processes,
' by process name or by the command line under Mono.
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Text
Imports System.IO
Imports System.Diagnostics
Imports System.Security.AccessControl

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Clears RichTextBox1 and rebuilds it from the field array lines, indices 0 to TL; each input
    ''' line becomes an optional chord line plus a lyric line, and title, artist and similar
    ''' directives become plain text lines.
    ''' </summary>
    Public Sub FormatToLyr()
        RichTextBox1.Text = ""

        Dim chords As String = ""
        Dim lyric As String = ""
        Dim emptyline As Boolean = False
        Dim s As String = ""

        For i As Integer = 0 To TL

            chords = ""
            lyric = ""
            emptyline = False
            s = lines(i)

            ' Emptiness is noted before directives are cleared, so a {key:, {eop} or # line
            ' produces no output at all, while a line that was empty on input still yields a blank
            ' line at the end of the pass.
            If s = "" Then emptyline = True

            If InStr(s, "{key:") = 1 Then s = ""
            If InStr(s, "{eop}") = 1 Then s = ""
            If InStr(s, "#") = 1 Then s = ""

            ' An exception in one line, for example a directive such as "{t:" too short for its
            ' Mid length, is swallowed and that line's output stops there; the loop goes on with
            ' the next line.
            Try


                ' The text between the colon and the last character is kept: for "{title:Song}"
                ' (12 characters) Mid(s, 8, 4) gives "Song". Setting s to "" makes the later tests
                ' and the chord loop see nothing, and only the first line omits the leading line
                ' break, so the box never starts with an empty line.
                If InStr(s, "{title:") = 1 Then
                    If i = 0 Then
                        RichTextBox1.AppendText((Mid(s, 8, s.Length - 8)))
                    Else
                        RichTextBox1.AppendText(vbCrLf + (Mid(s, 8, s.Length - 8)))
                    End If
                    s = ""
                End If
                If InStr(s, "{t:") = 1 Then
                    If i = 0 Then
                        RichTextBox1.AppendText((Mid(s, 4, s.Length - 4)))
                    Else
                        RichTextBox1.AppendText(vbCrLf + (Mid(s, 4, s.Length - 4)))
                    End If
                    s = ""
                End If
                If InStr(s, "{artist:") = 1 Then
                    If i = 0 Then
                        RichTextBox1.AppendText((Mid(s, 9, s.Length - 9)))
                    Else
                        RichTextBox1.AppendText(vbCrLf + (Mid(s, 9, s.Length - 9)))
                    End If
                    s = ""
                End If
                If InStr(s, "{sop:") = 1 Then
                    If i = 0 Then
                        RichTextBox1.AppendText((Mid(s, 6, s.Length - 6)))
                    Else
                        RichTextBox1.AppendText(vbCrLf + (Mid(s, 6, s.Length - 6)))
                    End If
                    s = ""
                End If


                ' DoEvents keeps the window responsive during a long conversion, but it also lets
                ' other UI events run between lines.
                Application.DoEvents()


                ' This chord state is set afresh for each line, so an unclosed "[" does not carry
                ' into the next line.
                Dim inchord As Boolean = False
                Dim chordfound As Boolean = False
                Dim chordsahead As Byte = 0


                ' Chord letters go to chords and lyric letters to lyric. chordsahead counts chord
                ' letters still owed, and each lyric character after a chord uses up one instead of
                ' adding a space, so chords stay over their syllables. Example: "[C]Hello [G]world"
                ' gives chords "C     G    " and lyric "Hello world", with C over H and G over w.
                For j As Integer = 0 To s.Length - 1
                    If s(j) = "[" Then inchord = True

                    Application.DoEvents()

                    If inchord Then

                        If s(j) <> "[" And s(j) <> "]" Then
                            chordsahead += 1
                            chords = chords + s(j)
                        End If
                    Else
                        If inchord = False And chordsahead = 0 Then
                            chords = chords + " "
                        End If
                        If chordsahead > 0 Then chordsahead -= 1

                    End If

                    If inchord = False And s(j) <> "[" And s(j) <> "]" Then

                        ' A space at the start of the line, or directly after a closing "]", is
                        ' left out of the lyric, yet it still adds a space to chords or uses up a
                        ' chord slot; for "[C] Hello" the chords are "C" plus five spaces over
                        ' "Hello".
                        If j = 0 Then
                            If s(j) <> "[" And s(j) <> " " Then
                                lyric = lyric + s(j)
                            End If
                        Else

                            If s(j - 1) = "]" And s(j) <> " " Then
                                lyric = lyric + s(j)
                            ElseIf s(j - 1) <> "]" Then
                                lyric = lyric + s(j)
                            End If

                        End If

                    End If

                    ' chordfound is set only when a "]" closes an open chord, so a stray "]" alone
                    ' does not make a chord line.
                    If s(j) = "]" Then
                        If inchord Then chordfound = True
                        inchord = False
                    End If
                Next

                ' chordfound is True only after a closed chord, so a line without chords yields
                ' no chord line.
                If chordfound = False Then chords = ""
                chordfound = False

                chords = chords.Replace("[", "")
                chords = chords.Replace("]", "")
                chordsahead = 0

                ' Only the lyric loses trailing spaces; chords keeps its padding.
                lyric = lyric.TrimEnd(" ")

                ' CheckFile treats a line holding five spaces in a row as a chord line, and this
                ' padding guarantees that for short chord lines: "[C]Hi" gives "C " and becomes
                ' "C" followed by six spaces.
                If chords <> "" And InStr(chords, "     ") = 0 Then chords = chords + "     "
                ' On the first line no line break precedes the output; a chord line is followed by
                ' its lyric on the next line, and a lyric without chords stands alone.
                If i = 0 Then

                    If chords <> "" Then RichTextBox1.AppendText((chords))

                    If chords = "" And lyric <> "" Then RichTextBox1.AppendText(lyric)

                    If chords <> "" And lyric <> "" Then
                        RichTextBox1.AppendText(vbCrLf + lyric)
                    End If

                Else

                    If chords <> "" Then RichTextBox1.AppendText(vbCrLf + (chords))

                    If lyric <> "" Then
                        RichTextBox1.AppendText(vbCrLf + lyric)
                    End If

                End If

                If emptyline Then RichTextBox1.AppendText(vbCrLf)


                ' Runs on every pass, but only the first changes anything: the path gets a .lyr
                ' extension in the same folder, so a later Save writes a new file beside the
                ' source instead of overwriting it.
                If UCase(Path.GetExtension(FileToOpen)) <> ".LYR" Then
                    FileToOpen = Path.GetDirectoryName(FileToOpen) + Path.DirectorySeparatorChar + Path.GetFileNameWithoutExtension(FileToOpen) + ".lyr"
                    TextBox1.Text = (FileToOpen)
                End If


            Catch

            End Try

        Next i
    End Sub
    Private Sub OpslaanAlsToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles OpslaanAlsToolStripMenuItem.Click
        OpslaanAls()
    End Sub
    ''' <summary>
    ''' Asks for a target path and writes RichTextBox1 there as a UTF-8 .lyr file; the dialog title
    ''' and filter text come from mnu(4) and mnu(29), and SaveCanceled reports the outcome.
    ''' </summary>
    Private Sub OpslaanAls()

        SaveFileDialog1.Title = mnu(4)
        SaveFileDialog1.DefaultExt = "lyr"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = mnu(29) + "|" + "*.lyr"
        LastDirectory = FileToOpen

        ' When SaveFolder is empty, the dialog starts from the current file's path held in
        ' LastDirectory.
        If SaveFolder = "" Then
            SaveFileDialog1.InitialDirectory = LastDirectory
        Else
            SaveFileDialog1.InitialDirectory = SaveFolder
        End If

        SaveFileDialog1.CheckFileExists = False
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(FileToOpen)

        Dim varTL As Integer


        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then


            FileToOpen = SaveFileDialog1.FileName


            ' A .lyr extension in any case is removed so that exactly one is appended below:
            ' "Song.LYR" becomes "Song.lyr", and a name without it just gains ".lyr".
            If UCase(Path.GetExtension(FileToOpen)) = ".LYR" Then FileToOpen = Path.GetDirectoryName(FileToOpen) + Path.DirectorySeparatorChar + Path.GetFileNameWithoutExtension(FileToOpen)

            varTL = RichTextBox1.Lines.Length


            Dim sw As StreamWriter = New StreamWriter(FileToOpen + ".lyr", False, System.Text.Encoding.UTF8)
            FileToOpen = FileToOpen + ".lyr"
            Dim i As Integer

            ' All lines but the last use WriteLine and the last uses Write, so no line break ends
            ' the file. After the For loop i is one past its limit: with 3 lines it runs for 0 and
            ' 1 and leaves i = 2, the last index; with 1 line i stays 0; with an empty box the
            ' test fails and the file is empty.
            For i = 0 To varTL - 2
                sw.WriteLine(RichTextBox1.Lines(i))
            Next
            If i = varTL - 1 Then
                sw.Write(RichTextBox1.Lines(i))
            End If

            sw.Close()

            TextBox1.Text = Path.GetDirectoryName(FileToOpen) + "\" + Path.GetFileName(FileToOpen)

            OpslaanToolStripMenuItem.Enabled = True
            OpslaanToolStripMenuItem.Visible = True
            ResetToolStripMenuItem.Visible = True

            ' SameFolder is True when this save uses the same folder as before, which skips the
            ' ini write below.
            SameFolder = (SaveFolder = Path.GetDirectoryName(SaveFileDialog1.FileName))
            SaveFolder = Path.GetDirectoryName(SaveFileDialog1.FileName)

            TextIsChanged = False
            UseCodeTable = False

            ' WriteIniFile reads IniMainData and Inidata1 to Inidata3, so all four are set first;
            ' the tag <LastSaveFolder> carries the new folder.
            If SameFolder = False Then
                IniMainData = "<LastSaveFolder>"
                Inidata1 = SaveFolder
                Inidata2 = ""
                Inidata3 = ""
                WriteIniFile()
            End If

            ' RichTextBox1_TextChanged clears SaveCanceled again on the next edit.
            SaveCanceled = False
        Else
            SaveCanceled = True
        End If

    End Sub

    ''' <summary>
    ''' Overwrites FileToOpen without a dialog; with no current file the click does nothing.
    ''' </summary>
    Private Sub OpslaanToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles OpslaanToolStripMenuItem.Click
        If FileToOpen <> "" Then
            ' As on closing, a non-.lyr file is saved beside the original under a .lyr name.
            If UCase(Path.GetExtension(FileToOpen)) <> ".LYR" Then FileToOpen = Path.GetDirectoryName(FileToOpen) & "\" & Path.GetFileNameWithoutExtension(FileToOpen) & ".lyr"

            Dim varTL As Integer

            varTL = RichTextBox1.Lines.Length

            ' Passing False replaces the file; the line loop matches OpslaanAls, with no line
            ' break after the last line.
            Dim sw As StreamWriter = New StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)

            Dim i As Integer

            For i = 0 To varTL - 2
                sw.WriteLine(RichTextBox1.Lines(i))
            Next
            If i = varTL - 1 Then
                sw.Write(RichTextBox1.Lines(i))
            End If

            sw.Close()

            TextBox1.Text = Path.GetDirectoryName(FileToOpen) + "\" + Path.GetFileName(FileToOpen)
            OpenMetCodeTabel.Visible = True
            UseCodeTable = False
            TextIsChanged = False


        End If
    End Sub

    Private Sub KopierenToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem1.Click
        If RichTextBox1.SelectedText <> "" Then
            Clipboard.SetText(RichTextBox1.SelectedText)
        End If
    End Sub

    Private Sub PlakkenToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles PlakkenToolStripMenuItem1.Click
        Plakken()
    End Sub
    ''' <summary>
    ''' Puts clipboard text in place of the selection as plain text.
    ''' </summary>
    Private Sub Plakken()


        If Clipboard.ContainsText Then

            Dim content As String = Clipboard.GetText()
            ' Tabs become three spaces, the same rule CheckFile and StartupWithCommand apply. The
            ' trims drop trailing LF then trailing CR: "text\r\n" becomes "text", while
            ' "text\r\n\r\n" keeps one break as "text\r\n".
            content = content.Replace(vbTab, "   ")
            content = content.TrimEnd(Chr(10))
            content = content.TrimEnd(Chr(13))

            RichTextBox1.SelectedText = content

        End If

        ' The stored size and weight are reapplied to the whole box after every paste attempt,
        ' even when the clipboard held no text.
        If FontBold = True Then
            RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Bold)
        Else
            RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Regular)
        End If


    End Sub


    Private Sub KnippenToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles KnippenToolStripMenuItem1.Click
        RichTextBox1.Cut()
    End Sub
    ''' <summary>
    ''' Rebuilds RichTextBox1 line by line and colours each line: light yellow for text, green for a
    ''' chord line, red with yellow letters for a chord line that follows another chord line or
    ''' opens the text.
    ''' </summary>
    Private Sub CheckFile()
        Dim linetocheck As Boolean = False
        Dim ShowNote As Boolean = False
        Dim ChordLine As Boolean = False
        Dim Check As Boolean = False
        Dim STArtLine As Integer
        Dim EndLine As Integer
        Dim TypeItem As Byte


        ' While this is True, RichTextBox1_TextChanged leaves TextIsChanged alone, so recolouring
        ' does not count as an edit.
        ErrorCorrectionInUse = True

        Application.DoEvents()

        If RichTextBox1.TextLength > 0 Then

            Dim RegsNR As Integer = RichTextBox1.Lines.Length
            Dim Regs(RegsNR) As Object

            For i As Integer = 0 To RegsNR - 1
                Regs(i) = RichTextBox1.Lines(i)
            Next

            For i As Integer = 0 To RegsNR - 1
NextCheck:

                ' One Replace removes every tab, so the jump back to NextCheck adds at most one
                ' extra test per line; TextisChanged1 records that a tab was converted.
                If InStr(Regs(i), vbTab) > 0 Then
                    TextisChanged1 = True
                    Regs(i) = Regs(i).replace(vbTab, "   ")
                    GoTo NextCheck
                End If


            Next

            ' Redraw stays locked while the box is emptied and refilled, until the unlock after
            ' the loop.
            LockWindowUpdate(Me.Handle)

            RichTextBox1.Text = ""

            ' Each line is appended and then selected without the break added after it, so the
            ' colours set below apply to that line only.
            For i As Integer = 0 To RegsNR - 1

                RichTextBox1.SelectionLength = 0
                STArtLine = RichTextBox1.TextLength
                If i < RegsNR - 1 Then
                    RichTextBox1.AppendText(Regs(i) & vbCrLf)
                    EndLine = RichTextBox1.TextLength - 1
                Else
                    RichTextBox1.AppendText(Regs(i))
                    EndLine = RichTextBox1.TextLength
                End If
                RichTextBox1.SelectionStart = STArtLine
                RichTextBox1.SelectionLength = (EndLine - STArtLine)


                TypeItem = 1


                ' ChordLine still holds the previous line's result here; ShowNote survives only if
                ' this line is chord-like too.
                If ChordLine Then ShowNote = True

                ' Chord-like means five spaces in a row or a "°", with no no-break space
                ' (ChrW(160)) anywhere in the line.
                If ((InStr(Regs(i), "     ") > 0 Or InStr(Regs(i), "°") > 0) And InStr(Regs(i), ChrW(160)) = 0) Then
                    ChordLine = True
                Else
                    ' Check becomes True for any ordinary line after the third that is longer than
                    ' two characters and holds none of "Tempo:", "Wait»:" or "Rate»:".
                    If i > 2 And InStr(Regs(i), "Tempo:") = 0 And InStr(Regs(i), "Wait»:") = 0 And InStr(Regs(i), "Rate»:") = 0 And Regs(i).length > 2 Then
                        Check = True
                    End If


                    ChordLine = False
                    ShowNote = False
                End If


                ' Lines "Title", "C     G", "Hello", "D     A", "E     B" come out yellow, green,
                ' yellow, green, red. Both flags are cleared after a red line, so a third
                ' chord-like line in a row is green again.
                TypeItem = 1
                If ChordLine Then TypeItem = 2
                If ShowNote Then TypeItem = 3
                If ShowNote Then
                    ChordLine = False
                    ShowNote = False
                End If

                ' A chord-like first line is always red.
                If i = 0 And InStr(Regs(0), ChrW(160)) = 0 And (InStr(Regs(0), "     ") > 0 Or InStr(Regs(0), "°") > 0) Then
                    TypeItem = 3
                End If


                If TypeItem = 1 Then
                    RichTextBox1.SelectionBackColor = Color.LightYellow
                    RichTextBox1.SelectionColor = Color.FromArgb(0, 0, 0)

                End If
                If TypeItem = 2 Then
                    linetocheck = True
                    RichTextBox1.SelectionBackColor = Color.FromArgb(0, 255, 0)
                    RichTextBox1.SelectionColor = Color.FromArgb(0, 0, 0)
                End If

                If TypeItem = 3 Then
                    linetocheck = True
                    RichTextBox1.SelectionBackColor = Color.FromArgb(255, 0, 0)
                    RichTextBox1.SelectionColor = Color.FromArgb(255, 255, 0)
                End If


            Next

            RichTextBox1.SelectionLength = 0

            LockWindowUpdate(0)

            ' linetocheck stays False when no line became green or red, and then mnu(30) is shown.
            If linetocheck = False Then MsgBox(mnu(30))

            ' With Textonly set, mnu(55) is shown when no line set Check.
            If Textonly And Check = False Then
                MsgBox(mnu(55))
            End If

            RichTextBox1.SelectionStart = 0

            Application.DoEvents()

        End If

        ErrorCorrectionInUse = False

    End Sub

    ''' <summary>
    ''' Stores the size and Normal under &lt;Editor&gt;, then makes the whole box regular; FontBold
    ''' is later read by Plakken, the size command and StartupWithCommand.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles NormaalToolStripMenuItem.Click

        IniMainData = "<Editor>"
        Inidata1 = Fontmaat
        Inidata2 = "Normal"
        Inidata3 = ""
        WriteIniFile()


        LockWindowUpdate(Me.Handle)

        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Regular)

        LockWindowUpdate(0)

        FontBold = False

    End Sub

    ''' <summary>
    ''' Works like the Normal command but stores Bold and sets FontBold.
    ''' </summary>
    Private Sub VetToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles VetToolStripMenuItem.Click

        IniMainData = "<Editor>"
        Inidata1 = Fontmaat
        Inidata2 = "Bold"
        Inidata3 = ""
        WriteIniFile()


        LockWindowUpdate(Me.Handle)

        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat, FontStyle.Bold)

        LockWindowUpdate(0)

        FontBold = True

    End Sub

    ''' <summary>
    ''' Any error, such as a cancelled box giving "" or input outside the Byte range like "300",
    ''' jumps to cancel before Fontmaat changes, leaving font and ini as they were.
    ''' </summary>
    Private Sub MaatToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles MaatToolStripMenuItem.Click
        On Error GoTo cancel

        Fontmaat = CByte(InputBox(mnu(31), "Font", "16"))
        TopMost = False
        ' Accepted sizes are clamped to 6..40: "3" gives 6 and "100" gives 40.
        If Fontmaat < 6 Then Fontmaat = 6
        If Fontmaat > 40 Then Fontmaat = 40

        LockWindowUpdate(Me.Handle)

        ' The font is rebuilt at the new size first, then bold is added or removed to match
        ' FontBold.
        RichTextBox1.Font = New Font(RichTextBox1.Font.Name, Fontmaat)
        If FontBold = True Then
            RichTextBox1.Font = New Font(RichTextBox1.Font, RichTextBox1.Font.Style Or FontStyle.Bold)
        Else
            RichTextBox1.Font = New Font(RichTextBox1.Font, RichTextBox1.Font.Style And Not FontStyle.Bold)
        End If

        LockWindowUpdate(0)

        ' The final size and style are stored under <Editor> in the same form as the Normal and
        ' Bold commands.
        IniMainData = "<Editor>"
        Inidata1 = Fontmaat
        If FontBold = True Then
            Inidata2 = "Bold"
        Else
            Inidata2 = "Normal"
        End If
        Inidata3 = ""
        WriteIniFile()

        Application.DoEvents()


cancel:

    End Sub

    Private Sub FoutcontroleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FoutcontroleToolStripMenuItem1.Click
        CheckFile()
    End Sub

    ''' <summary>
    ''' Undoes CheckFile's colouring by giving the whole text a light yellow background and black
    ''' letters, then leaves the caret at the start.
    ''' </summary>
    Private Sub ResetFoutControle()
        LockWindowUpdate(Me.Handle)

        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = RichTextBox1.TextLength
        RichTextBox1.SelectionBackColor = Color.LightYellow
        RichTextBox1.SelectionColor = Color.Black
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0

        LockWindowUpdate(0)
    End Sub

    Private Sub AllesSeleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        RichTextBox1.SelectAll()

    End Sub

    Private Sub ResetFoutcontroleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ResetFoutcontroleToolStripMenuItem1.Click
        ResetFoutControle()
    End Sub

    Private Sub KopierenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem.Click
        If RichTextBox1.SelectedText <> "" Then
            Clipboard.SetText(RichTextBox1.SelectedText)
        End If
    End Sub

    Private Sub PlakkenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles PlakkenToolStripMenuItem.Click
        Plakken()
    End Sub

    Private Sub KnippenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles KnippenToolStripMenuItem.Click
        RichTextBox1.Cut()
    End Sub

    Private Sub AllesSelecterenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AllesSelecterenToolStripMenuItem1.Click
        RichTextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Setting Text to "" can raise RichTextBox1_TextChanged, which shows Save As and Leeslyrics
    ''' and marks the text changed; the lines after it hide those items again and clear
    ''' TextIsChanged, so they must follow it.
    ''' </summary>
    Private Sub NieuwToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles NieuwToolStripMenuItem.Click

        RichTextBox1.Text = ""
        TextBox1.Text = ""
        FileToOpen = ""
        LeeslyricsToolStripMenuItem.Visible = False
        OpslaanToolStripMenuItem.Enabled = False
        OpslaanToolStripMenuItem.Visible = False
        OpslaanAlsToolStripMenuItem.Visible = False
        ResetToolStripMenuItem.Visible = False
        OpenMetCodeTabel.Visible = False

        UseCodeTable = False
        TextIsChanged = False


    End Sub

    Private Sub AllesSelecterenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllesSelecterenToolStripMenuItem.Click
        RichTextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Loads FileToOpen as UTF-8 into RichTextBox1 line by line, replacing tabs, and runs CheckFile
    ''' afterwards when CheckFileCommand is set.
    ''' </summary>
    Private Sub StartupWithCommand()

        LockWindowUpdate(Me.Handle)
        LastDirectory = FileToOpen

        ' A path holding a double quote loses its first and last character, so "\"a b.lyr\""
        ' becomes "a b.lyr".
        If InStr(FileToOpen, Chr(34)) > 0 Then FileToOpen = Mid(FileToOpen, 2, Len(FileToOpen) - 2)

        Dim sr As StreamReader = New StreamReader(FileToOpen, System.Text.Encoding.UTF8)
        Dim i As Integer = 0
        ' This local array and the TL below hide the fields of the same names, so FormatToLyr's
        ' data is left as it is. The buffer holds indices 0 to 2000 and grows for a longer file.
        Dim lines(2000) As String
        For j As Integer = 0 To 2000
            lines(j) = ""
        Next
        RichTextBox1.Text = ""
        ' Peek returns -1 at end of stream; past index 2000 the array grows by one slot per extra
        ' line.
        Do While sr.Peek <> -1
            If i > UBound(lines) Then ReDim Preserve lines(i)
            lines(i) = sr.ReadLine()
            Do While InStr(lines(i), vbTab) > 0
                TextisChanged1 = True
                lines(i) = lines(i).Replace(vbTab, "   ")
            Loop
            i += 1
        Loop
        sr.Close()

        ' TL is the last index read; for an empty file it is -1 and nothing is appended, and only
        ' the last line is appended without a line break.
        Dim TL = i - 1
        For i = 0 To TL
            If i < TL Then
                If FontBold Then
                    RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                Else
                    RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                End If
                RichTextBox1.AppendText(lines(i) + vbCrLf)
            Else
                If FontBold Then
                    RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Bold)
                Else
                    RichTextBox1.Font = New Font("Lyricstext 6", Fontmaat, FontStyle.Regular)
                End If
                RichTextBox1.AppendText(lines(i))
            End If
        Next

        ' The appends raised RichTextBox1_TextChanged, so the changed flag is cleared afterwards.
        TextIsChanged = False

        OpslaanToolStripMenuItem.Enabled = True
        OpslaanToolStripMenuItem.Visible = True

        TextBox1.Text = Path.GetDirectoryName(FileToOpen) + "\" + Path.GetFileName(FileToOpen)

        UseCodeTable = False
        If CheckFileCommand = True Then CheckFile()
        RichTextBox1.SelectionStart = 0
        LockWindowUpdate(0)

    End Sub


    ''' <summary>
    ''' Any edit outside CheckFile marks the text changed; every change, CheckFile's included,
    ''' clears SaveCanceled and shows the Save As and Leeslyrics items.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If Not ErrorCorrectionInUse Then TextIsChanged = True
        SaveCanceled = False
        OpslaanAlsToolStripMenuItem.Visible = True
        LeeslyricsToolStripMenuItem.Visible = True
    End Sub

    ''' <summary>
    ''' Ends every running LyricsTextScroller; any error, such as a process that has already
    ''' exited, is ignored.
    ''' </summary>
    Private Sub ExitScroller()
        Try
            For Each p As Process In Process.GetProcesses
                If RunsProgram(p, "LyricsTextScroller") Then
                    p.Kill()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Whether p runs the program Name: by its process name on Windows, and under Mono, where every
    ''' program's process is named after mono, by the exe on its command line (/proc/id/cmdline).
    ''' </summary>
    Private Function RunsProgram(ByVal p As Process, ByVal Name As String) As Boolean
        Try
            ' OrElse reads /proc only when the process name differs; where that path does not
            ' exist the read fails and Catch returns False. The command line is NUL-separated:
            ' "mono\0/opt/LyricsTextScroller.exe\0" splits into "mono",
            ' "/opt/LyricsTextScroller.exe" and "", and the second matches Name & ".exe".
            Return p.ProcessName.Equals(Name) OrElse File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) Path.GetFileName(a) = Name & ".exe")
        Catch
            Return False
        End Try
    End Function
End Class
