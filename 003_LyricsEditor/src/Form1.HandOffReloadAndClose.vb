' Handles leaving the editor for LyricsTextScroller.exe, reloading the open file from disk,
' putting marker characters at the end of the current line, choosing a read encoding, closing, and
' help. State is shared through fields: FileToOpen names the file, TextIsChanged and
' TextisChanged1 mark unsaved text, SaveCanceled reports the outcome of OpslaanAls, and CodeTabel
' with UseCodeTable pick the encoding the reset uses. Before each hand-off calls Me.Close it sets
' CloseCommand, so Form1_FormClosing writes its ini settings and then returns without its
' unsaved-text prompt. Saving writes the RichTextBox1 lines as UTF-8 with no line break after the
' last line. The reset joins the lines it reads in the same way.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Open and read a file"

    Private Sub LeeslyricsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeeslyricsToolStripMenuItem.Click
        Dim Answer As Byte
        'write ini file VolumeSetting
        IniMainData = "<EditorVolume>"
        ' The trackbar value goes to WriteIniFile under the <EditorVolume> key before any check,
        ' so it is stored even when the hand-off stops early.
        Inidata1 = TrackBar3.Value
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        'edit complete
        If System.IO.File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") = False Then
            ' If the scroller program is not beside the editor, only a message is shown; the later
            ' hand-off branches rely on this check.
            MsgBox(mnu(32), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Any name not ending in .lyr (compared case-insensitively) asks first. An empty
        ' FileToOpen has an empty extension, so it also lands here.
        If UCase(System.IO.Path.GetExtension(FileToOpen)) <> ".LYR" Then
            Answer = MsgBox(mnu(49) & vbCrLf & mnu(56), MsgBoxStyle.YesNo)
            Select Case Answer
                Case MsgBoxResult.Yes
                    ' SaveCanceled is read right after OpslaanAls, to stop when that save did not
                    ' complete.
                    OpslaanAls()
                    If SaveCanceled = True Then Exit Sub
                    ' Runs this handler again from the top with whatever FileToOpen OpslaanAls
                    ' leaves. When that call returns, this one ends.
                    LeeslyricsToolStripMenuItem.PerformClick()
                    Exit Sub
                ' No ends the handler and the editor stays open.
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        If FileToOpen = "" And TextIsChanged = False Then
            ' With nothing loaded and nothing edited, the scroller starts with only the /S switch
            ' and the editor closes.
            ExitScroller()
            Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/S")
            ' Setting CloseCommand before Me.Close makes Form1_FormClosing return after writing
            ' its settings, skipping the unsaved-text prompt. The same pair follows every hand-off
            ' below.
            CloseCommand = True
            Me.Close()
            Exit Sub
        End If

        If TextIsChanged = True Then
            ' Yes saves before handing off; No hands off the file on disk as it is.
            Answer = MsgBox(mnu(33), MsgBoxStyle.YesNo)
            Select Case Answer
                Case MsgBoxResult.No
                    If System.IO.File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") = True Then
                        ExitScroller()
                        ' The path is joined to the switch with no space: FileToOpen
                        ' C:\Lyrics\a.lyr gives the argument /FromEditorC:\Lyrics\a.lyr.
                        Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/FromEditor" & FileToOpen)
                        CloseCommand = True
                        Me.Close()
                        Exit Sub
                    End If

                Case MsgBoxResult.Yes
                    If FileToOpen <> "" Then
                        Dim regels As Integer = RichTextBox1.Lines.Length
                        ' False overwrites any existing content, and Encoding.UTF8 writes a byte
                        ' order mark at the start of the file.
                        Dim OutputFile As New System.IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                        Dim i As Integer
                        ' Every line but the last gets a line break. With 3 lines, the loop writes
                        ' indexes 0 and 1 and leaves i at 2, so the test below writes index 2
                        ' without a break. With 0 lines, the loop is skipped and i stays 0, which
                        ' differs from -1, so the file ends up empty.
                        For i = 0 To regels - 2
                            OutputFile.WriteLine((RichTextBox1.Lines(i)))
                        Next
                        If i = regels - 1 Then
                            OutputFile.Write((RichTextBox1.Lines(i)))
                        End If
                        OutputFile.Close()
                        ' The directory plus the file name rebuild the full path for display.
                        TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
                        If System.IO.File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") = True Then
                            ExitScroller()
                            Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/FromEditor" & FileToOpen)
                            CloseCommand = True
                            Me.Close()
                            Exit Sub
                        End If
                    Else
                        SaveFileDialog1.Title = mnu(4)
                        ' If the dialog is cancelled, nothing is saved, nothing is started and the
                        ' editor stays open.
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FileToOpen = SaveFileDialog1.FileName
                            SaveFileDialog1.InitialDirectory = LastDirectory
                            ' LastDirectory receives the full path of the chosen file, not only
                            ' its folder.
                            LastDirectory = FileToOpen
                            SaveFileDialog1.RestoreDirectory = True
                            Dim regels As Integer = RichTextBox1.Lines.Length
                            Dim OutputFile As New System.IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                            Dim i As Integer
                            For i = 0 To regels - 2
                                OutputFile.WriteLine((RichTextBox1.Lines(i)))
                            Next
                            If i = regels - 1 Then
                                OutputFile.Write((RichTextBox1.Lines(i)))
                            End If
                            OutputFile.Close()
                            TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
                            ' OpslaanToolStripMenuItem is shown and enabled once the text has a
                            ' file name.
                            OpslaanToolStripMenuItem.Enabled = True
                            OpslaanToolStripMenuItem.Visible = True
                            If System.IO.File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") = True Then
                                ExitScroller()
                                Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/FromEditor" & FileToOpen)
                                CloseCommand = True
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                    End If
            End Select
        Else
            ' Unchanged text that has a file is handed off without asking.
            If FileToOpen <> "" Then
                ExitScroller()
                Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/FromEditor" & FileToOpen)
                CloseCommand = True
                Me.Close()
            End If
        End If
    End Sub

#End Region

#Region "Edit Tools"

    ''' <summary>
    ''' Discards the edits by reading FileToOpen again from disk with the selected encoding, then
    ''' marks the text as unchanged.
    ''' </summary>
    Private Sub ResetToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        If System.IO.File.Exists(FileToOpen) = False Then
            ' A missing file, and likewise an empty FileToOpen, only shows a message.
            MsgBox(mnu(46), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim arrayCount As Integer
        ' Drawing of the form is frozen during the reload. Both the error exit and the normal end
        ' release it with LockWindowUpdate(0).
        LockWindowUpdate(Me.Handle)
        Dim FileReader As System.IO.StreamReader
        ' Without a chosen code table the file is read as UTF-8. CodeTabel 1 to 7 picks ASCII,
        ' UTF-16 little endian, UTF-16 big endian, UTF-7, UTF-8, UTF-32 or the system ANSI code
        ' page, matching the numbers the encoding menu items set. StreamReader still follows a
        ' byte order mark found in the file.
        If UseCodeTable = False Then
            LastDirectory = FileToOpen
            FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.UTF8)
        Else
            Select Case CodeTabel
                Case 1
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.ASCII)
                Case 2
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.Unicode)
                Case 3
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.BigEndianUnicode)
                Case 4
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.UTF7)
                Case 5
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.UTF8)
                Case 6
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.UTF32)
                Case 7
                    FileReader = New System.IO.StreamReader(FileToOpen, System.Text.Encoding.Default)
            End Select
        End If
        arrayCount = 0
        ' lines has indexes 0 to 2000, so it holds 2001 lines. A longer file makes the store throw
        ' inside the Try and takes the error path.
        Dim lines(2000) As String
        For k As Integer = 0 To 2000
            lines(k) = ""
        Next
        Try
            RichTextBox1.Text = ""
            ' Peek returns -1 at the end of the file, so an empty file gives arrayCount 0 and an
            ' empty editor.
            While FileReader.Peek <> -1
                lines(arrayCount) = FileReader.ReadLine()
                ' Each tab becomes three spaces: a, tab, b reads as "a   b". TextisChanged1
                ' records that the loaded text now differs from the file, and Form1_FormClosing
                ' checks it.
                Do While InStr(lines(arrayCount), vbTab) > 0
                    TextisChanged1 = True
                    lines(arrayCount) = lines(arrayCount).Replace(vbTab, "   ")
                Loop
                arrayCount = arrayCount + 1
            End While

        Catch ex As System.Exception
            ' On a read error, the name is cleared and both change flags are reset, so closing
            ' will not prompt.
            LockWindowUpdate(0)
            TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
            MsgBox(FileToOpen & vbCrLf & mnu(45))
            FileToOpen = ""
            TextBox1.Text = ""
            FileReader.Close()
            TextisChanged1 = False
            TextIsChanged = False
            Exit Sub
        End Try
        FileReader.Close()
        RichTextBox1.Text = ""
        ' Lines are joined with vbNewLine except after the last, so the text matches what the save
        ' loops write. The font is set from FontBold and Fontmaat on each pass.
        For i As Integer = 0 To arrayCount - 1
            If i < arrayCount - 1 Then
                If FontBold = True Then
                    RichTextBox1.Font = New System.Drawing.Font("Lyricstext 6", Fontmaat, System.Drawing.FontStyle.Bold)
                Else
                    RichTextBox1.Font = New System.Drawing.Font("Lyricstext 6", Fontmaat, System.Drawing.FontStyle.Regular)
                End If
                RichTextBox1.AppendText(lines(i) & vbNewLine)
            Else
                If FontBold = True Then
                    RichTextBox1.Font = New System.Drawing.Font("Lyricstext 6", Fontmaat, System.Drawing.FontStyle.Bold)
                Else
                    RichTextBox1.Font = New System.Drawing.Font("Lyricstext 6", Fontmaat, System.Drawing.FontStyle.Regular)
                End If
                RichTextBox1.AppendText(lines(i))
            End If
        Next
        ResetFoutControle()
        ' Moves the caret back to the start of the text.
        RichTextBox1.SelectionStart = 0
        OpslaanToolStripMenuItem.Enabled = True
        OpslaanToolStripMenuItem.Visible = True
        OpenMetCodeTabel.Visible = True

        TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
        ' The reloaded text counts as unchanged. TextisChanged1 keeps the value set by the tab
        ' check, so replaced tabs still cause a prompt on close.
        TextIsChanged = False
        LockWindowUpdate(0)
    End Sub

    ''' <summary>
    ''' Appends a ° to the end of the line holding the caret. The character goes in through the
    ''' clipboard and Paste, which replaces whatever the user had on the clipboard.
    ''' </summary>
    Private Sub AkkoordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AkkoordToolStripMenuItem.Click
        Dim LineBegin As Integer = RichTextBox1.GetFirstCharIndexOfCurrentLine ' primary index
        ' The caret's line index selects the text in Lines, and its length added to the line's
        ' first character index gives the line end. For example, a line starting at index 10 with
        ' the text Hello puts the caret at 15.
        Dim Rowstart As Integer = RichTextBox1.GetLineFromCharIndex(LineBegin)
        ' Empty text is skipped, because Lines then has no entry to index.
        If RichTextBox1.Text.Length > 0 Then
            Dim newrow As String = RichTextBox1.Lines(Rowstart)
            RichTextBox1.SelectionStart = LineBegin + Len(newrow)
            RichTextBox1.SelectionLength = 0
            Clipboard.SetDataObject("°")
            RichTextBox1.Paste()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as AkkoordToolStripMenuItem_Click, for a second menu item: a ° at the end of the
    ''' caret's line, via the clipboard.
    ''' </summary>
    Private Sub AkkoordtekenInvoegenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AkkoordtekenInvoegenToolStripMenuItem.Click
        Dim LineBegin As Integer = RichTextBox1.GetFirstCharIndexOfCurrentLine ' primary index
        Dim Rowstart As Integer = RichTextBox1.GetLineFromCharIndex(LineBegin)
        If RichTextBox1.Text.Length > 0 Then
            Dim newrow As String = RichTextBox1.Lines(Rowstart)
            RichTextBox1.SelectionStart = LineBegin + Len(newrow)
            RichTextBox1.SelectionLength = 0
            Clipboard.SetDataObject("°")
            RichTextBox1.Paste()
        End If
    End Sub

    ''' <summary>
    ''' Appends the character with code 160, the Unicode no-break space, to the end of the caret's
    ''' line, via the clipboard as in the ° handlers.
    ''' </summary>
    Private Sub TekstlijntekenInvoegenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekstlijntekenInvoegenToolStripMenuItem1.Click
        Dim LineBegin As Integer = RichTextBox1.GetFirstCharIndexOfCurrentLine ' primary index
        Dim Rowstart As Integer = RichTextBox1.GetLineFromCharIndex(LineBegin)
        If RichTextBox1.Text.Length > 0 Then
            Dim newrow As String = RichTextBox1.Lines(Rowstart)
            RichTextBox1.SelectionStart = LineBegin + Len(newrow)
            RichTextBox1.SelectionLength = 0
            Clipboard.SetDataObject(CStr(ChrW(160)))
            RichTextBox1.Paste()
        End If
    End Sub

    ''' <summary>
    ''' Identical to TekstlijntekenInvoegenToolStripMenuItem1_Click, for the other menu item.
    ''' </summary>
    Private Sub TekstlijntekenInvoegenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekstlijntekenInvoegenToolStripMenuItem.Click
        Dim LineBegin As Integer = RichTextBox1.GetFirstCharIndexOfCurrentLine ' primary index
        Dim Rowstart As Integer = RichTextBox1.GetLineFromCharIndex(LineBegin)
        If RichTextBox1.Text.Length > 0 Then
            Dim newrow As String = RichTextBox1.Lines(Rowstart)
            RichTextBox1.SelectionStart = LineBegin + Len(newrow)
            RichTextBox1.SelectionLength = 0
            Clipboard.SetDataObject(CStr(ChrW(160)))
            RichTextBox1.Paste()
        End If
    End Sub

#End Region

#Region "Power tool"

#Region "Encoding"

    ''' <summary>
    ''' Each encoding item stores its number in CodeTabel (1 here, up to 7 for ANSI) and sets
    ''' UseCodeTable before calling BestandOpenen. The reset handler maps the same numbers to
    ''' encodings. Nothing happens while FileToOpen is empty.
    ''' </summary>
    Private Sub ASCIIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ASCIIToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 1
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub UnicodeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnicodeToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 2
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub BigEndianUnicodeToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BigEndianUnicodeToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 3
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub UTF7ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UTF7ToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 4
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub UTF8ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UTF8ToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 5
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub UTF32ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UTF32ToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 6
        UseCodeTable = True
        BestandOpenen()
    End Sub

    Private Sub ANSIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ANSIToolStripMenuItem.Click
        If FileToOpen = "" Then Exit Sub
        CodeTabel = 7
        UseCodeTable = True
        BestandOpenen()
    End Sub

#End Region

#End Region

#Region "close File or close  lyrics Editor"

    ''' <summary>
    ''' Close raises Form1_FormClosing, which deals with any unsaved text.
    ''' </summary>
    Private Sub AfsluitenToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfsluitenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the window and volume settings on every close, then asks about unsaved text unless a
    ''' hand-off has set CloseCommand.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'write ini file
        IniMainData = "<EditorFullScreen>"
        ' Maximized is stored as On; normal or minimized is stored as Off.
        If Me.WindowState = FormWindowState.Maximized Then
            Inidata1 = "On"
        Else
            Inidata1 = "Off"
        End If
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        Application.DoEvents()
        'write ini file VolumeSetting
        IniMainData = "<EditorVolume>"
        Inidata1 = TrackBar3.Value
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        'edit complet
        Application.DoEvents()
        ' Hand-off handlers set CloseCommand after they have already dealt with unsaved text.
        If CloseCommand = True Then Return
        ' TextisChanged1 also counts, so tabs replaced on loading trigger the prompt even without
        ' typing.
        If TextIsChanged = True Or TextisChanged1 = True Then
            ' A file that is not .lyr is switched to the same folder and base name with .lyr:
            ' C:\Lyrics\song.txt becomes C:\Lyrics\song.lyr. Saving then writes a new .lyr file
            ' and leaves the original file as it was.
            If FileToOpen <> "" And UCase(System.IO.Path.GetExtension(FileToOpen)) <> ".LYR" Then
                FileToOpen = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileNameWithoutExtension(FileToOpen) & ".lyr"
                TextBox1.Text = FileToOpen
            End If
            ' Closing is held back until the user answers.
            e.Cancel = True
            Answer = MsgBox(mnu(33), MsgBoxStyle.YesNoCancel)
            Select Case Answer
                Case MsgBoxResult.Yes
                    ' Yes lets the close go ahead. It saves to FileToOpen, or goes through
                    ' OpslaanAls when there is no name yet.
                    e.Cancel = False
                    If FileToOpen <> "" Then
                        Dim regels As Integer = RichTextBox1.Lines.Length
                        Dim OutputFile As New System.IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                        Dim i As Integer
                        For i = 0 To regels - 2
                            OutputFile.WriteLine((RichTextBox1.Lines(i)))
                        Next
                        If i = regels - 1 Then
                            OutputFile.Write((RichTextBox1.Lines(i)))
                        End If
                        OutputFile.Close()
                        TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
                        OpenMetCodeTabel.Visible = True
                        ' UseCodeTable goes back to False, so a later reset reads the saved file
                        ' as UTF-8, the encoding just written.
                        UseCodeTable = False
                        TextIsChanged = False
                    Else
                        OpslaanAls()
                    End If

                Case MsgBoxResult.No
                    e.Cancel = False
                    Exit Sub

                ' Cancel leaves e.Cancel True, which keeps the form open.
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
            ' After OpslaanAls, a cancelled save also keeps the form open.
            If SaveCanceled = True Then e.Cancel = True
        End If

    End Sub

#End Region

#Region "Open in Browser"

    ''' <summary>
    ''' Starts the scroller with /BrowsFromEditor joined to the path when the file exists, and with
    ''' no arguments otherwise. It does not close the editor; its callers do.
    ''' </summary>
    Private Sub OpenBrowser()
        If System.IO.File.Exists(Application.StartupPath & "\LyricsTextScroller.exe") = False Then
            MsgBox(mnu(32), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If System.IO.File.Exists(FileToOpen) Then
            Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"), "/BrowsFromEditor" & FileToOpen)
        Else
            Process.Start(IO.Path.Combine(Application.StartupPath, "LyricsTextScroller.exe"))
        End If
    End Sub

    ''' <summary>
    ''' Opens the scroller's browser and closes the editor, first offering to save changed text.
    ''' </summary>
    Private Sub LyricsMapsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LyricsMapsToolStripMenuItem.Click
        Dim Answer As Byte
        If TextIsChanged = True Then
            ' Text that is not .lyr, or has no name, can only be saved through OpslaanAls. Any
            ' answer other than Yes hands off without saving.
            If UCase(System.IO.Path.GetExtension(FileToOpen)) <> ".LYR" Then
                Answer = MsgBox(mnu(33), MsgBoxStyle.YesNo)
                Select Case Answer
                    Case MsgBoxResult.Yes
                        OpslaanAls()
                        If SaveCanceled = True Then Exit Sub
                        OpenBrowser()
                        CloseCommand = True
                        Me.Close()
                        Exit Sub
                    Case Else
                        OpenBrowser()
                        CloseCommand = True
                        Me.Close()
                        Exit Sub
                End Select
            Else
                ' A .lyr file is saved in place on Yes.
                Answer = MsgBox(mnu(33), MsgBoxStyle.YesNo)
                Select Case Answer
                    Case MsgBoxResult.No
                        OpenBrowser()
                        CloseCommand = True
                        Me.Close()
                        Exit Sub

                    Case MsgBoxResult.Yes
                        If FileToOpen <> "" Then
                            Dim regels As Integer = RichTextBox1.Lines.Length
                            Dim OutputFile As New System.IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                            Dim i As Integer
                            For i = 0 To regels - 2
                                OutputFile.WriteLine((RichTextBox1.Lines(i)))
                            Next
                            If i = regels - 1 Then
                                OutputFile.Write((RichTextBox1.Lines(i)))
                            End If
                            OutputFile.Close()
                            TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
                            OpenBrowser()
                            CloseCommand = True
                            Me.Close()
                            Exit Sub
                        Else
                            SaveFileDialog1.Title = mnu(4)
                            ' Cancelling the dialog ends the handler with the editor open and
                            ' nothing started.
                            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                                FileToOpen = SaveFileDialog1.FileName
                                SaveFileDialog1.InitialDirectory = LastDirectory
                                LastDirectory = FileToOpen
                                SaveFileDialog1.RestoreDirectory = True
                                Dim regels As Integer = RichTextBox1.Lines.Length
                                Dim OutputFile As New System.IO.StreamWriter(FileToOpen, False, System.Text.Encoding.UTF8)
                                Dim i As Integer
                                For i = 0 To regels - 2
                                    OutputFile.WriteLine((RichTextBox1.Lines(i)))
                                Next
                                If i = regels - 1 Then
                                    OutputFile.Write((RichTextBox1.Lines(i)))
                                End If
                                OutputFile.Close()
                                TextBox1.Text = IO.Path.GetDirectoryName(FileToOpen) & "\" & System.IO.Path.GetFileName(FileToOpen)
                                OpslaanToolStripMenuItem.Enabled = True
                                OpslaanToolStripMenuItem.Visible = True
                                OpenBrowser()
                                CloseCommand = True
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                End Select
            End If
        Else
            ' Unchanged text opens the browser and closes without asking.
            OpenBrowser()
            CloseCommand = True
            Me.Close()
        End If
    End Sub
#End Region

#Region "HELP"

    ''' <summary>
    ''' A menutaal value of Nederlands picks Help-Nld.chm from the Help folder; any other value
    ''' picks Help-Eng.chm. Process.Start opens it with the program associated with .chm files.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        If menutaal = "Nederlands" Then
            If System.IO.File.Exists(Application.StartupPath & "\Help\Help-Nld.chm") = True Then
                Process.Start(Application.StartupPath & "\Help\Help-Nld.chm")
            Else
                MsgBox(mnu(35))
            End If
        Else
            If System.IO.File.Exists(Application.StartupPath & "\Help\Help-Eng.chm") = True Then
                Process.Start(Application.StartupPath & "\Help\Help-Eng.chm")
            Else
                MsgBox(mnu(35))
            End If

        End If
    End Sub

#End Region

End Class
