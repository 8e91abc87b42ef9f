' Manages the folder of lyric files shown in ListBox1 and how the form responds to keys and the
' mouse wheel. List entries are file names without their ".lyr" extension, each prefixed with a
' non-breaking space (ChrW(&HA0)); that prefix is stripped whenever a path is rebuilt from
' LastDir. Copy puts the selected files on the clipboard as a file-drop list, and paste copies
' ".lyr" files from that list into LastDir, asking before it replaces anything. Setindex,
' SelectfileFromScroller and the mouse-wheel handler select an entry and move TopIndex, so that
' its column falls inside the AantalKolommen visible columns of ItemsPerColumn rows each.
' AudioCleaner separately rewrites the AudioMap file so it holds only valid pairs.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

#Region "Audio"
    ''' <summary>
    ''' Rewrites AudioMap through AudioTemp, keeping only pairs of lines where the first names an
    ''' existing ".lyr" file and the next names an existing ".mp3", ".mid" or ".wav" file. Both kept
    ''' lines are written exactly as read. If a line is not an existing lyric file, the line after
    ''' it is not consumed as its partner and is tested as a lyric line on the next pass.
    ''' </summary>
    Sub AudioCleaner()
        If File.Exists(AudioMap) Then
            Dim tempout As New System.IO.StreamWriter(AudioTemp, False, System.Text.Encoding.UTF8)
            Dim textin As String = ""
            Dim LyrF As String = ""
            Dim DrumF As String = ""
            Dim LyrExists As Boolean = False
            Dim textinput As New StreamReader(AudioMap, System.Text.Encoding.UTF8)
            While textinput.peek > -1
                textin = textinput.ReadLine()
                ' The extension test is case-insensitive because both sides are compared in upper
                ' case.
                If UCase(Microsoft.VisualBasic.Right(textin, 4)) = ".LYR" And File.Exists(textin) Then
                    LyrExists = True
                    LyrF = textin
                    LyrExists = True
                End If
                If LyrExists Then
                    textin = textinput.ReadLine()
                    ' A partner line that starts with the 14-character tag "<DrumBeatFile>" has
                    ' its path from character 15 onward. For example, "<DrumBeatFile>C:\beat.mp3"
                    ' gives DrumF = "C:\beat.mp3". The extension test below runs on the full line,
                    ' which ends in the same extension.
                    If InStr(textin, "<DrumBeatFile>") = 1 Then
                        DrumF = Mid(textin, 15, textin.Length)
                    Else
                        DrumF = textin
                    End If
                    If (UCase(Microsoft.VisualBasic.Right(textin, 4)) = ".MP3" Or UCase(Microsoft.VisualBasic.Right(textin, 4)) = ".MID" Or UCase(Microsoft.VisualBasic.Right(textin, 4)) = ".WAV") And File.Exists(DrumF) Then
                        tempout.writeline(LyrF)
                        tempout.writeline(textin)
                    End If
                End If
                LyrExists = False
            End While
            textinput.Close()
            tempout.close()
            ' AudioTemp always exists by this point because the writer created it, so the old map
            ' is removed before the temporary file takes its name. File.Move would throw if
            ' AudioMap were still there.
            If (File.Exists(AudioMap)) = True And (File.Exists(AudioTemp)) = True Then
                File.Delete(AudioMap)
            End If
            File.Move(AudioTemp, AudioMap)
        End If
    End Sub
#End Region

#Region "Files"
    ''' <summary>
    ''' CutFiles is cleared so that a later paste copies the files and does not delete the sources.
    ''' </summary>
    Private Sub BestandKopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandKopierenToolStripMenuItem.Click
        CutFiles = False
        CopyFileToClipBrd()
    End Sub

    ''' <summary>
    ''' Puts the full paths of every selected list entry on the clipboard as a FileDrop list that
    ''' other programs can paste. The clipboard is cleared first, so if any file is missing the
    ''' method stops and the clipboard is left empty.
    ''' </summary>
    Sub CopyFileToClipBrd()
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' This holds the last index, not the count. Three selected entries give 2 and an array
        ' with bounds 0 to 2.
        NumberOfSelectedFiles = ListBox1.SelectedItems.Count - 1

        My.Computer.Clipboard.Clear()
        Dim fc = New DataObject
        Dim files(0 To NumberOfSelectedFiles) As String
        For p = 0 To NumberOfSelectedFiles
            ' The entry text already begins with the non-breaking space, so it is removed from the
            ' joined path. For example, LastDir "C:\Songs" and entry NBSP+"Intro" become
            ' "C:\Songs\Intro.lyr".
            files(p) = LastDir & "\" & ListBox1.SelectedItems(p).ToString & ".lyr"
            files(p) = files(p).Replace(ChrW(&HA0), "")
            If Not File.Exists(files(p)) Then
                MsgBox(files(p) + vbCrLf + Mnu(23), MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next
        ' The False argument stores the path array in FileDrop format only, with no automatic
        ' conversion to other formats.
        fc.SetData(DataFormats.FileDrop, False, files)
        Clipboard.SetDataObject(fc)
    End Sub

    Private Sub BestandPlakkenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandPlakkenToolStripMenuItem.Click
        FilePlakken()
    End Sub

    ''' <summary>
    ''' Copies every ".lyr" path on the clipboard's file-drop list into LastDir, and deletes each
    ''' source when CutFiles is set. It then clears CutFiles, calls Vernieuwen and reselects in
    ''' ListBox1 the files recorded as pasted. Entries with other extensions are ignored.
    ''' </summary>
    Sub FilePlakken()
        ' Both arrays are sized again from the clipboard's file list below, which may come from
        ' another program as well as from the last copy made in this form.
        Dim Plakstatus(0 To NumberOfSelectedFiles) As Boolean
        Dim TempFiles(0 To NumberOfSelectedFiles) As String
        ' NRofFiles is the slot in TempFiles and Plakstatus for the current ".lyr" entry. It
        ' advances for every ".lyr" entry, including ones skipped as same-folder, so it never
        ' passes the clipboard entry count the arrays are sized from.
        NRofFiles = 0
        Dim dataObj As IDataObject = Clipboard.GetDataObject()
        Dim myObj As String
        Dim Status As Byte = 0
        Dim ReplaceThisFile As Boolean = False
        Dim ReplaceAllFiles As Boolean = False
        Dim SkipAll As Boolean = False
        If dataObj.GetDataPresent(DataFormats.FileDrop) Then
            'Waarde van status = 0 --> niets, 6 --> OK, 7 --> Cancel
            'want zo werkt een messagebox met yes/no 
            'en yescancel 
            NumberOfSelectedFiles = dataObj.GetData(DataFormats.FileDrop).Length - 1
            ReDim Plakstatus(NumberOfSelectedFiles), TempFiles(NumberOfSelectedFiles)
            For Each myObj In dataObj.GetData(DataFormats.FileDrop)
                CLBFile = Path.GetFileName(myObj)

                If UCase(System.IO.Path.GetExtension(CLBFile)) = ".LYR" Then
                    FiletoCopyTo = Path.Combine(LastDir, Path.GetFileName(myObj))
                    TempFiles(NRofFiles) = FiletoCopyTo
                    FileToCopy = myObj
                    ' Pasting into the folder the files came from would copy a file onto itself,
                    ' so such entries are passed over, however their paths are written.
                    If UCase(Path.GetFullPath(myObj)) <> UCase(Path.GetFullPath(FiletoCopyTo)) Then
                        ' When the clipboard holds more than one entry, conflicts go through
                        ' Dialog11 with its five choices. A single entry uses the plain Yes/No
                        ' message box in the Else branch.
                        If NumberOfSelectedFiles > 0 Then
                            Try
                                If File.Exists(FiletoCopyTo) Then
                                    ReplaceThisFile = True
                                    ' Once SkipAll or ReplaceAllFiles is set, later conflicts
                                    ' are not prompted and the existing target is skipped or
                                    ' copied over below.
                                    If Not ReplaceAllFiles And Not SkipAll Then
                                        Dialog11.Label1.Text = Mnu(31)
                                        Dialog11.TextBox1.Text = FiletoCopyTo
                                        Dialog11.OK_Button.Text = Mnu(58)
                                        Dialog11.No_Button.Text = Mnu(62)
                                        Dialog11.All_Button.Text = Mnu(60)
                                        Dialog11.None_Button.Text = Mnu(59)
                                        Dialog11.Cancel_Button.Text = Mnu(61)
                                        Dialog11.ShowDialog()
                                        ' No and Cancel end the whole paste. Ignore skips and
                                        ' Retry overwrites from here on. Abort leaves this one
                                        ' file untouched.
                                        Select Case Dialog11.DialogResult
                                            Case = DialogResult.No
                                                Dialog11.Dispose()
                                                Exit Sub
                                            Case = DialogResult.Ignore
                                                SkipAll = True
                                            Case = DialogResult.Retry
                                                ReplaceAllFiles = True
                                            Case = DialogResult.Abort
                                                ReplaceThisFile = False
                                            Case = DialogResult.Cancel
                                                Dialog11.Dispose()
                                                Exit Sub
                                        End Select
                                        Dialog11.Dispose()
                                    End If
                                End If
                                ' For an existing target, ReplaceThisFile stays True unless Abort
                                ' cleared it or SkipAll is set, and True here means the file is
                                ' copied over it.
                                If (ReplaceThisFile And Not SkipAll) Or ReplaceAllFiles Or Not File.Exists(FiletoCopyTo) Then
                                    ' FileCopy replaces an existing target. After the copy,
                                    ' FileToCopy holds the source path for AudioKoppelingKopieren.
                                    ' Plakstatus marks the slot so the file is reselected after
                                    ' the loop.
                                    FileCopy(FileToCopy, FiletoCopyTo)
                                    If CutFiles Then File.Delete(myObj)
                                    FileToCopy = myObj
                                    AudioKoppelingKopieren()
                                    Plakstatus(NRofFiles) = True
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                Dialog11.Dispose()
                            End Try
                        Else
                            ' The message box returns 6 for Yes and 7 for No. Yes deletes the
                            ' existing target and copies. No jumps past the delete with Status 7,
                            ' so the copy below is skipped. Status stays 0 when the target did not
                            ' exist.
                            If File.Exists(FiletoCopyTo) Then
                                Status = 0
                                Status = MsgBox(FiletoCopyTo & " " & Mnu(31), MsgBoxStyle.YesNo)
                                Select Case Status
                                    Case vbCancel
                                        CutFiles = False
                                        Exit Sub
                                    Case vbYes
                                        GoTo Noallfiles
                                    Case Else
                                        GoTo fileexists
                                End Select
Noallfiles:
                                ' File.Copy without an overwrite flag throws when the target
                                ' exists, so the old file must be deleted first.
                                File.Delete(FiletoCopyTo)
                            End If
fileexists:

                            ' This branch sets TempFiles(0) but not Plakstatus, so the reselect
                            ' loop after pasting does not select a file pasted by itself.
                            If Status = 0 Or Status = 6 Then
                                TempFiles(0) = FiletoCopyTo
                                File.Copy(myObj, FiletoCopyTo)
                                If CutFiles Then
                                    File.Delete(myObj)
                                End If
                                FileToCopy = myObj
                                AudioKoppelingKopieren()
                            End If
                        End If
                    End If
                    NRofFiles += 1
                End If
            Next
            ' The reselect loop walks 0 to NumberOfSelectedFiles, which is now the clipboard's
            ' last index. Each marked slot's file name, prefixed with the non-breaking space, is
            ' matched against the refreshed list entries and added to the selection.
            CutFiles = False
            Vernieuwen()
            ListBox1.SelectedItems.Clear()
            Dim FileLocation As Integer
            For i = 0 To NumberOfSelectedFiles
                If Plakstatus(i) = True Then
                    CLBFile = Path.GetFileNameWithoutExtension(TempFiles(i))
                    If ListBox1.Items.Count > 0 Then
                        For z = 0 To ListBox1.Items.Count - 1
                            If ListBox1.Items(z) = ChrW(&HA0) + CLBFile Then
                                FileLocation = ListBox1.Items.IndexOf(ChrW(&HA0) + CLBFile)
                                ListBox1.SetSelected(FileLocation, True)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "Zoeken"

    ''' <summary>
    ''' Typing a character selects the first entry whose text, ignoring case, starts with the
    ''' non-breaking space followed by that character. The flag b keeps later matches from taking
    ''' over. TopListItem keeps the scroll position from before the jump so that Setindex can leave
    ''' the view alone when the match is already visible.
    ''' </summary>
    Private Sub Listbox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListBox1.KeyPress
        TopListItem = ListBox1.TopIndex
        Dim b As Boolean = False
        For f As Integer = 0 To ListBox1.Items.Count - 1
            If Not b And (InStr(UCase(ListBox1.Items(f)), UCase(ChrW(&HA0) + e.KeyChar)) = 1) Then
                ListBox1.SelectedItems.Clear()
                ListBox1.SelectedIndex = f
                b = True
            End If
        Next
        ' With no match the previous selection stays, and its text is passed to Setindex all the
        ' same.
        CommandText = ListBox1.SelectedItem
        Setindex()
    End Sub

    ''' <summary>
    ''' Escape closes the scroller, the search window and this form. F1, F3 and F12 open the search
    ''' window for the current folder. Enter opens the selected lyric file. The remaining keys are
    ''' handled only when Enter was not pressed.
    ''' </summary>
    Private Sub listbox1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Scroller.Close()
            ZoekenVenster.Close()
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F12 Then
            ZoekenVenster.CommandText = LastDir
            ZoekenVenster.CommandMenuTaal = MenuTaal
            ZoekenVenster.Show()
        End If
        If e.KeyCode = Keys.Enter Then

            If ListBox1.SelectedIndex <> -1 Then
                FileToOpen = LastDir & "\" & ListBox1.Items(ListBox1.SelectedIndex).ToString & ".lyr"
                FileToOpen = FileToOpen.Replace(ChrW(&HA0), "")
                LyricsFilesOpener()
            End If
        Else
            If e.KeyCode = (Keys.Delete) Then
                Wissen()
            End If
            ' Comparing Modifiers with Keys.Control matches only when Control is the sole
            ' modifier, so Ctrl+Shift+C does not copy. SuppressKeyPress stops the KeyPress handler
            ' from also jumping to an entry starting with "c".
            If e.Modifiers = Keys.Control And e.KeyCode = Keys.C Then
                If ListBox1.SelectedItem <> "" Then
                    CopyFileToClipBrd()
                End If
                e.SuppressKeyPress = True
            End If
            If e.Modifiers = Keys.Control And e.KeyCode = Keys.V Then
                e.SuppressKeyPress = True
                FilePlakken()
            End If
            If e.Modifiers = Keys.Control And e.KeyCode = Keys.A Then
                e.SuppressKeyPress = True
                For i = 0 To ListBox1.Items.Count - 1
                    ListBox1.SetSelected(i, True)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the entry whose full text, including the leading non-breaking space, equals
    ''' CommandText without regard to case. When the whole list needs more columns than are visible,
    ''' it also moves TopIndex so that entry's column is on screen. Any exception is swallowed.
    ''' </summary>
    Friend Sub Setindex()
        Try
            If CommandText <> "" Then
                CommandText = UCase(CommandText)
                ListBox1.SelectedItems.Clear()
                If ListBox1.Items.Count > -1 Then
                    Dim ChangedItem As String
                    For i1 As Integer = 0 To ListBox1.Items.Count - 1
                        If UCase(ListBox1.Items(i1)) = CommandText Then
                            ChangedItem = ListBox1.Items(i1)
                            Fileindex = ListBox1.Items.IndexOf(ChangedItem)
                            ListBox1.SelectedIndex = Fileindex
                            ' This is the number of columns the whole list needs. For example, 25
                            ' items at 10 per column gives Floor(24 / 10) + 1 = 3. ColumnInUse
                            ' counts from 1: index 9 is column 1 and index 10 is column 2.
                            Dim aant_kol As Byte = Math.Floor((ListBox1.Items.Count - 1) / ItemsPerColumn) + 1
                            ColumnInUse = Math.Ceiling((Fileindex + 1) / ItemsPerColumn)
                            ' When every column already fits, no scrolling is done and the loop
                            ' goes on to the end.
                            If aant_kol > AantalKolommen Then
                                ' If the entry is already inside the visible window, which is
                                ' AantalKolommen × ItemsPerColumn entries starting at TopListItem,
                                ' the earlier scroll position is restored and the view does not
                                ' jump.
                                If Fileindex >= TopListItem And Fileindex < (TopListItem + (AantalKolommen * ItemsPerColumn)) Then
                                    ListBox1.TopIndex = TopListItem
                                    Exit Sub
                                End If
                                ' If the view starts after the entry's column, it scrolls left so
                                ' that this column becomes the first visible one.
                                If TopListItem > ((ColumnInUse - 1) * ItemsPerColumn) - 1 Then
                                    ListBox1.TopIndex = Math.Floor(Fileindex / ItemsPerColumn) * ItemsPerColumn
                                Else
                                    ' Otherwise it scrolls right so that the entry's column
                                    ' becomes the last visible one. With 10 per column, 3 columns,
                                    ' TopListItem 0 and Fileindex 45, ColumnInUse is 5 and
                                    ' TopIndex becomes (5 − 3) × 10 = 20, which shows entries 20
                                    ' to 49.
                                    If TopListItem < (ColumnInUse * ItemsPerColumn) - 1 Then
                                        ListBox1.TopIndex = (ColumnInUse - AantalKolommen) * ItemsPerColumn
                                    End If
                                End If
                                Exit Sub
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
        ' Only paths that reach this line clear CommandText. Both Exit Sub returns above leave it
        ' in upper case.
        CommandText = ""
    End Sub

    Private Sub ZoekenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoekenToolStripMenuItem1.Click
        zoeken()
    End Sub

    Private Sub ZoekenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoekenToolStripMenuItem.Click
        zoeken()
    End Sub

    ''' <summary>
    ''' Clears any pending target, then shows the search window on top in the current menu language.
    ''' </summary>
    Sub zoeken()
        CommandText = ""
        ZoekenVenster.CommandMenuTaal = MenuTaal
        ZoekenVenster.Show()
        ZoekenVenster.TopMost = True
    End Sub

#End Region

#Region "Snelopen"

    Private Sub BestandWissenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandWissenToolStripMenuItem1.Click
        Wissen()
    End Sub

    Private Sub NaamWijzigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NaamWijzigenToolStripMenuItem.Click
        Hernoemen()
    End Sub

    Private Sub ToevoegenAanFavorietenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToevoegenAanFavorietenToolStripMenuItem1.Click
        toevoegenaanfavorieten()
    End Sub

    Private Sub OpslaanAlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanAlsToolStripMenuItem.Click, KopierenNaarAndereMapToolStripMenuItem.Click
        kopierennaaranderemap()
    End Sub

    Private Sub BestandKopierenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandKopierenToolStripMenuItem1.Click
        CutFiles = False
        CopyFileToClipBrd()
    End Sub

    Private Sub BestandPlakkenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandPlakkenToolStripMenuItem1.Click
        FilePlakken()
    End Sub

#End Region

#Region "Inladen van de vorige lyrics"
    ''' <summary>
    ''' Both toggles write the "&lt;SelectLastFile&gt;" setting with On or Off, plus the current
    ''' entry and scroll position. The chosen menu item is highlighted in aqua and the other is
    ''' reset to the normal menu color.
    ''' </summary>
    Private Sub AanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanToolStripMenuItem.Click
        LastSelected = True
        IniMainData = "<SelectLastFile>"
        Inidata1 = "On"
        Inidata2 = ListBox1.SelectedItem
        Inidata3 = ListBox1.TopIndex
        WriteIniFile()
        AanToolStripMenuItem.BackColor = Color.Aqua
        UitToolStripMenuItem.BackColor = SystemColors.Control
    End Sub

    Private Sub UitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitToolStripMenuItem.Click
        LastSelected = False
        IniMainData = "<SelectLastFile>"
        Inidata1 = "Off"
        Inidata2 = ListBox1.SelectedItem
        Inidata3 = ListBox1.TopIndex
        WriteIniFile()
        AanToolStripMenuItem.BackColor = SystemColors.Control
        UitToolStripMenuItem.BackColor = Color.Aqua
    End Sub
#End Region

    ''' <summary>
    ''' Label1 is first auto-sized at the font scaled by VerhH so its width is known and it can be
    ''' placed at the right edge of the menu. ComboBox1 then spans from the right edge of menu item
    ''' 5 to the label and is centered vertically. This needs at least six menu items.
    ''' </summary>
    Sub MenuInstellen()
        Label1.AutoSize = True
        Label1.BackColor = MenuStrip1.BackColor
        Label1.Font = New System.Drawing.Font(Label1.Font.Name, 12.5 * VerhH)
        Label1.Location = New Point(MenuStrip1.Width - Label1.Width, 0)
        ComboBox1.Location = New Point(MenuStrip1.Items(5).Bounds.Location.X + MenuStrip1.Items(5).Bounds.Width, (MenuStrip1.Height - ComboBox1.Height) / 2)
        ComboBox1.Width = Label1.Location.X - ComboBox1.Location.X

        ' The label is then fixed to the menu height and made to fill the space right of the combo
        ' box.
        Label1.AutoSize = False
        Label1.Height = MenuStrip1.Height
        Label1.Width = MenuStrip1.Width - ComboBox1.Bounds.Right

        ComboBox1.SelectionLength = 0
        ListBox1.Select()
    End Sub

    ''' <summary>
    ''' Closing is refused while the list shows the wait cursor.
    ''' </summary>
    Private Sub Browser_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ListBox1.Cursor = Cursors.WaitCursor Then
            e.Cancel = True
            Exit Sub
        End If
        ZoekenVenster.Close()
        If LastSelected = True Then
            ' When remembering the last file is on, each ComboBox1 folder gets one line
            ' "file:topindex" taken from the parallel ComboboxSelectedFile and
            ' ComboboxSelectedTopindex arrays. The last line is written without a line break.
            Using writer As New StreamWriter(UserPath & "\" & "SelectedFiles.dat")
                For i = 0 To ComboBox1.Items.Count - 1
                    If i = ComboBox1.Items.Count - 1 Then
                        writer.Write(ComboboxSelectedFile(i))
                        writer.Write(":" & ComboboxSelectedTopindex(i))
                    Else
                        writer.Write(ComboboxSelectedFile(i))
                        writer.WriteLine(":" & ComboboxSelectedTopindex(i))
                    End If
                Next
            End Using
            If ListBox1.SelectedIndex > -1 And ListBox1.Items.Count > 0 Then
                IniMainData = "<SelectLastFile>"
                Inidata1 = "On"
                If ListBox1.SelectedIndex = -1 Then ListBox1.SelectedIndex = 0
                Inidata2 = ListBox1.SelectedItem
                Inidata3 = ListBox1.TopIndex
                WriteIniFile()
            End If
        Else
            ' With the option off, the stored per-folder selections are removed.
            If File.Exists(UserPath & "\" & "SelectedFiles.dat") Then
                File.Delete(UserPath & "\" & "SelectedFiles.dat")
            End If
        End If
    End Sub

    ''' <summary>
    ''' CommandText holds a file path here. Its name without extension is matched against the list
    ''' entries and selected. If its column lies past the visible ones, the list scrolls so that
    ''' column becomes the last visible one.
    ''' </summary>
    Sub SelectfileFromScroller()
        Dim clbFileLocation As Integer
        CLBFile = Path.GetFileNameWithoutExtension(CommandText)
        CommandText = ""
        ' The visible columns are counted from the column where TopIndex starts. With TopIndex 0,
        ' 10 per column and 3 columns this gives 3, and entry 34 has ColNR 4, so TopIndex becomes
        ' (4 − 3) × 10 = 10.
        Dim MaxColumnsInView As Double = Math.Ceiling(ListBox1.TopIndex / ItemsPerColumn) + AantalKolommen
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedItems.Clear()
            For z = 0 To ListBox1.Items.Count - 1
                If ListBox1.Items(z) = ChrW(&HA0) + CLBFile Then
                    clbFileLocation = ListBox1.Items.IndexOf(ChrW(&HA0) + CLBFile)
                    ListBox1.SelectedIndex = clbFileLocation
                    ' ColumnAtOpening counts columns from 0, while ColNR below counts from 1.
                    ColumnAtOpening = Math.Floor(ListBox1.SelectedIndex / ItemsPerColumn)
                    Dim ColNR As Integer = Math.Ceiling((ListBox1.SelectedIndex + 1) / ItemsPerColumn)
                    If ColNR > (MaxColumnsInView) Then
                        ListBox1.TopIndex = (ColNR - AantalKolommen) * ItemsPerColumn
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub Listbox1_Mousewheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseWheel
        ' Marking the event handled stops the list box from scrolling by itself. Selection and
        ' TopIndex are set below. Mono passes plain MouseEventArgs, which cannot be marked.
        If TypeOf e Is HandledMouseEventArgs Then CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        ' ColumnInUse is measured relative to TopIndex, so 1 is the first visible column.
        Dim NewItem As Integer = ListBox1.SelectedIndex
        ColumnInUse = Math.Ceiling((NewItem + 1 - ListBox1.TopIndex) / ItemsPerColumn)
        Application.DoEvents()
        ListBox1.ClearSelected()
        ' The wheel moves one entry when Scroller.T7Ticks is above zero and three entries
        ' otherwise, clamped to the list. For example, at 17 of 20 entries a downward step of
        ' three gives 19. A negative Delta is a scroll downward.
        If (Scroller.T7Ticks > 0) Then
            If (e.Delta < 0) And (NewItem < ListBox1.Items.Count - 1) Then
                NewItem += 1
            ElseIf (e.Delta > 0) And (NewItem > 0) Then
                NewItem -= 1
            End If
        Else
            If (e.Delta < 0) Then
                If (NewItem < ListBox1.Items.Count - 4) Then
                    NewItem += 3
                Else
                    NewItem = ListBox1.Items.Count - 1
                End If
            Else
                If (NewItem > 3) Then
                    NewItem -= 3
                Else
                    NewItem = 0
                End If
            End If
        End If
        Dim NewColumn As Integer = Math.Ceiling((NewItem + 1 - ListBox1.TopIndex) / ItemsPerColumn)
        Application.DoEvents()
        ' Moving from the last visible column into the next one shifts TopIndex by whole columns.
        ' With 10 per column and 3 columns, going from entry 29 to 30 at TopIndex 0 moves TopIndex
        ' to 10.
        If NewColumn > ColumnInUse And ColumnInUse = AantalKolommen Then
            ListBox1.TopIndex = ListBox1.TopIndex + ((NewColumn - AantalKolommen) * ItemsPerColumn)
        End If
        ListBox1.SelectedIndex = NewItem
        ' Resetting T7Ticks and re-enabling Timer7 on each wheel event feeds the step-size test
        ' above on the next event.
        Scroller.T7Ticks = 0
        Scroller.Timer7.Enabled = True
    End Sub

#Region "Kopieren van lyricbestanden naar een andere map"
    Private Sub Combobox1_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseDown
        ' A right click runs the menu item that removes a folder from the list. SelectionLength 0
        ' keeps the combo box text from showing as highlighted.
        If Control.MouseButtons = Windows.Forms.MouseButtons.Right Then
            MapVerwijderenUitDeLijstToolStripMenuItem1.PerformClick()
        End If
        ComboBox1.SelectionLength = 0
    End Sub

    Private Sub OpenMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMapToolStripMenuItem.Click
        Try
            Dim fb As New FolderBrowserDialog()
            fb.Description = Mnu(19)
            If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' LockWindowUpdate holds back redrawing of the form while the list is refilled,
                ' and it is released on both the normal path and the error path.
                LockWindowUpdate(Handle)
                ListBox1.Items.Clear()
                LastDir = fb.SelectedPath
                Dim di As New DirectoryInfo(LastDir)
                For Each fi As FileInfo In di.GetFiles("*.lyr")
                    ' The extension is checked again because a three-letter pattern such as
                    ' "*.lyr" also matches longer extensions that begin the same way.
                    If UCase(Path.GetExtension(fi.Name)) = ".LYR" Then
                        ListBox1.Items.Add(ChrW(&HA0) + Path.GetFileNameWithoutExtension(fi.Name))
                    End If
                Next
                LockWindowUpdate(0)
            Else
                Exit Sub
            End If
            ' Only a folder that still exists is passed to AddFolder.
            If Not Directory.Exists(LastDir) Then Exit Sub
            AddFolder()
        Catch ex As Exception
            LockWindowUpdate(0)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region
End Class
