' Renames and copies lyrics (.lyr) files listed in ListBox1, removes folders from the folder list
' and sets the menu language, storing these choices in text files under UserPath. Rename and copy
' share form fields: FileToOpen or FileToCopy holds the source path and FiletoCopyTo the target,
' and AudioKoppelingKopieren reads them afterwards to give the target the source's audio link in
' the AudioMap list. Settings are saved through WriteIniFile, which callers prime by setting
' IniMainData (a section line such as "<Language>") and Inidata1 to Inidata3 first. Folder-list
' changes rewrite Maps.ini from ComboBox1's items, and window redraw is held with LockWindowUpdate
' while menus are rebuilt.
Imports System.Management
Imports System.IO
Imports System.Text
Imports VB = Microsoft.VisualBasic

Partial Public Class Browser
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Renames each selected lyrics file in LastDir, asking for a new name per item. Only the first
    ''' selected item is checked to exist before the prompts start. An empty answer, which is also
    ''' what InputBox returns on Cancel, returns at once, so Vernieuwen at the end runs only when
    ''' the loop finishes.
    ''' </summary>
    Public Sub Hernoemen()

        If ListBox1.SelectedIndex <> -1 Then
            ' The trailing backslash is trimmed so the joins below give exactly one separator,
            ' e.g. "C:\Lyrics\" and "Song" give "C:\Lyrics\Song".
            LastDir = LastDir.TrimEnd("\")
            FileToOpen = LastDir & "\" & ListBox1.Items(ListBox1.SelectedIndex).ToString
            ' Any non-breaking space (ChrW(160)) in the list text is dropped before the text is
            ' used as a file name.
            FileToOpen = FileToOpen.Replace(ChrW(160), "")
            If FileToOpen = "" Then MsgBox(Mnu(17)) : Exit Sub
            FileToOpen &= ".lyr"
            If File.Exists(FileToOpen) = False Then MsgBox(FileToOpen & vbNewLine & Mnu(23), MsgBoxStyle.Critical) : Exit Sub
            Dim NieuweNaam As String = ""
            Dim q As Boolean = False
            Dim OudeNaam As String = ""
            ' Each selected item is handled on its own; an item that is empty after stripping is
            ' passed over.
            For i = 0 To ListBox1.SelectedItems.Count - 1
                OudeNaam = ListBox1.SelectedItems(i).ToString
                OudeNaam = OudeNaam.Replace(ChrW(160), "")
                If OudeNaam = "" Then Continue For
                FileToOpen = LastDir & "\" & OudeNaam & ".lyr"
                NieuweNaam = InputBox(Mnu(18), "LyricsBrowser", OudeNaam)
                If NieuweNaam = "" Then Exit Sub
                q = False
                ' Repeats until the name holds none of the characters Windows forbids in file
                ' names; each rejection prompts again with the old name as default.
                While q = False
                    If InStr(NieuweNaam, "\") > 0 Or InStr(NieuweNaam, "/") > 0 Or InStr(NieuweNaam, "*") > 0 _
                        Or InStr(NieuweNaam, "?") > 0 Or InStr(NieuweNaam, """") > 0 _
                        Or InStr(NieuweNaam, "<") > 0 Or InStr(NieuweNaam, ">") > 0 _
                        Or InStr(NieuweNaam, "|") > 0 Or InStr(NieuweNaam, ":") > 0 Then
                        MsgBox("\ / : * ? "" < > | " & Mnu(36))
                        NieuweNaam = InputBox(Mnu(18), "LyricsBrowser", OudeNaam)
                        If NieuweNaam = "" Then Exit Sub
                    Else
                        q = True
                    End If
                End While
                ' A typed ".lyr" in any case is removed so the extension is not doubled, e.g.
                ' "Song.LYR" becomes "Song" and then "Song.lyr".
                If UCase(Path.GetExtension(NieuweNaam)) = ".LYR" Then NieuweNaam = Path.GetFileNameWithoutExtension(NieuweNaam)
                ' IndexFile gets the bare new file name, without the folder.
                IndexFile = NieuweNaam & ".lyr"
                NieuweNaam = LastDir & "\" & NieuweNaam & ".lyr"
                ' An existing file is never overwritten; the user is told and the item keeps its
                ' name.
                If File.Exists(NieuweNaam) = False Then
                    FiletoCopyTo = NieuweNaam
                    MoveFile()
                Else
                    MsgBox(Mnu(54))
                End If
            Next


            Vernieuwen()
        End If
    End Sub

    ''' <summary>
    ''' Moves FileToOpen to FiletoCopyTo, which the caller sets first. FileToCopy is then set to the
    ''' old path because AudioKoppelingKopieren looks the audio link up by FileToCopy and adds it
    ''' for FiletoCopyTo; the lookup runs twice, the second time with this window's redraw held.
    ''' </summary>
    Public Sub MoveFile()
        System.IO.File.Move(FileToOpen, FiletoCopyTo)
        FileToCopy = FileToOpen
        AudioKoppelingKopieren()
        LockWindowUpdate(Me.Handle)
        AudioKoppelingKopieren()
        LockWindowUpdate(0)
    End Sub

    ''' <summary>
    ''' Replaces or appends one section of IniFile: the line IniMainData followed by the non-empty
    ''' values among Inidata1 to Inidata3. The old file is moved to "$$$.$$$" in UserPath and read
    ''' back while IniFile is written anew. Blank lines are dropped, and nothing is written when
    ''' IniFile does not exist.
    ''' </summary>
    Public Sub WriteIniFile()
        ' Schrijven van het ini bestand
        ' Eerst eventueel een nieuwe tijdelijke ini aanmaken als
        ' die nog niet bestond of indien de oude verwijderd werd
        If File.Exists(UserPath & "\$$$.$$$") Then File.Delete(UserPath & "\$$$.$$$")
        If File.Exists(IniFile) Then
            ' Ini file hernoemen naar .$$$
            File.Move(IniFile, UserPath & "\$$$.$$$")
            Dim IniRegel As String = ""
            Dim objReader As New StreamReader(UserPath & "\$$$.$$$", System.Text.Encoding.UTF8)
            Dim VernieuwenLijst As New StreamWriter(IniFile, False, System.Text.Encoding.UTF8)

            Dim Found As Boolean = False
            Dim DeSkip As Boolean = False
            While objReader.Peek() <> -1
                IniRegel = objReader.ReadLine
                ' On the matching section line, one old line is consumed per non-empty new value
                ' and the new block is written in its place. Example: "<Language>", "English",
                ' "<LastSaveFolder>" with Inidata1 "Deutsch" gives "<Language>", "Deutsch",
                ' "<LastSaveFolder>".
                If IniRegel = IniMainData Then
                    Found = True
                    DeSkip = True

                    If Not Inidata1 = "" Then IniRegel = objReader.ReadLine
                    If Not Inidata2 = "" Then IniRegel = objReader.ReadLine
                    If Not Inidata3 = "" Then IniRegel = objReader.ReadLine

                    VernieuwenLijst.WriteLine(IniMainData)
                    If Not Inidata1 = "" Then VernieuwenLijst.WriteLine(Inidata1)
                    If Not Inidata2 = "" Then VernieuwenLijst.WriteLine(Inidata2)
                    If Not Inidata3 = "" Then VernieuwenLijst.WriteLine(Inidata3)

                End If
                ' Lines after a replaced section stay skipped until a line starting with "<" opens
                ' the next section, so extra old values of that section are dropped.
                If InStr(IniRegel, "<") = 1 Then DeSkip = False
                If (DeSkip = False) And (IniRegel <> "") Then VernieuwenLijst.WriteLine(IniRegel)
            End While
            ' A section that is not in the file is appended at the end.
            If Not Found Then
                VernieuwenLijst.WriteLine(IniMainData)
                If Not Inidata1 = "" Then VernieuwenLijst.WriteLine(Inidata1)
                If Not Inidata2 = "" Then VernieuwenLijst.WriteLine(Inidata2)
                If Not Inidata3 = "" Then VernieuwenLijst.WriteLine(Inidata3)
            End If

            objReader.Close()
            VernieuwenLijst.Close()
            File.Delete(UserPath & "\$$$.$$$")

            ' IniMainData is cleared after each write, so each caller sets it again; Inidata1
            ' keeps its value, which the menu handlers read right after the call.
            IniMainData = ""
        End If
    End Sub


    ' ---- Track Select Language Menu ----
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        ' Saves the choice as the "<Language>" section, rebuilds language and menus with window
        ' redraw held, and passes the language name to ZoekenVenster. The other fixed-language
        ' handlers below follow the same steps.
        IniMainData = "<Language>"
        Inidata1 = "English"
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        MenuTaal = Inidata1
        LockWindowUpdate(Me.Handle)
        TaalInstellen()
        MenuInstellen()
        LockWindowUpdate(0&)
        ZoekenVenster.CommandMenuTaal = MenuTaal
    End Sub
    Private Sub NederlandsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NederlandsToolStripMenuItem.Click
        IniMainData = "<Language>"
        Inidata1 = "Nederlands"
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        MenuTaal = Inidata1
        LockWindowUpdate(Me.Handle)
        TaalInstellen()
        MenuInstellen()
        LockWindowUpdate(0&)
        ZoekenVenster.CommandMenuTaal = MenuTaal
    End Sub
    Private Sub FrançaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrançaisToolStripMenuItem.Click
        IniMainData = "<Language>"
        Inidata1 = ChrW(70) & "ran" & ChrW(231) & "ais"
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        MenuTaal = Inidata1
        LockWindowUpdate(Me.Handle)
        TaalInstellen()
        MenuInstellen()
        LockWindowUpdate(0&)
        ZoekenVenster.CommandMenuTaal = MenuTaal
    End Sub
    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click
        IniMainData = "<Language>"
        Inidata1 = "Deutsch"
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
        MenuTaal = Inidata1
        LockWindowUpdate(Me.Handle)
        TaalInstellen()
        MenuInstellen()
        LockWindowUpdate(0&)
        ZoekenVenster.CommandMenuTaal = MenuTaal
    End Sub
    Private Sub AnyOtherLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnyOtherLanguageToolStripMenuItem.Click
        ' Needs a Languages folder under the program's start folder; without it an error is shown
        ' and nothing changes.
        LanguageMap = Application.StartupPath & "\Languages"
        If Directory.Exists(LanguageMap) = False Then MsgBox(Mnu(26) & vbNewLine & Mnu(27), MsgBoxStyle.Critical) : Exit Sub
        OpenFileDialog1.Filter = "Languages (*.Lng)|*.Lng"
        OpenFileDialog1.Title = Mnu(29) ' "Selecteer een bestand"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Languages"
        If Not OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Exit Sub
        LanguageFile = OpenFileDialog1.FileName
        ' The extension is checked again because a name typed into the dialog is not bound by its
        ' filter.
        If Not UCase(VB.Right(LanguageFile, 4)) = ".LNG" Then MsgBox(Mnu(28), MsgBoxStyle.Critical) : Exit Sub ' "Onjuiste taal bestand"
        IniMainData = "<Language>"
        Inidata1 = LanguageFile
        Inidata2 = ""
        Inidata3 = ""
        ' The file path itself is stored as the language, then openlng loads it; if loading fails,
        ' openlng replaces this entry with a built-in language.
        WriteIniFile()
        openlng()
    End Sub

    ''' <summary>
    ''' Loads menu texts from LanguageFile into Mnu. Lines before the first "&lt;LYRICSBROWSER&gt;"
    ''' line (any case) are skipped, and up to 65 following lines fill Mnu(0) to Mnu(64) in order.
    ''' The file is accepted only when the header was found and no line read was empty; otherwise a
    ''' built-in language is chosen from the current culture, an error is shown and that choice is
    ''' saved.
    ''' </summary>
    Public Sub openlng()
        Dim FoundEmptyLine As Boolean
        Dim FoundLyricBrowserLanguage As Boolean
        Dim Scheiding As Int32 = 0
        If File.Exists(LanguageFile) Then
            ZoekenVenster.CommandMenuTaal = LanguageFile
            Dim Regel = ""
            ' -----  read collection data file
            Dim objReader As New StreamReader(LanguageFile, System.Text.Encoding.UTF8)
            ' Scheiding counts the entries stored; the cap of 65 stops reading even if the file is
            ' longer.
            While objReader.Peek() <> -1 And Scheiding < 65
                ' Runs only until the header is found; on later passes the flag is already True
                ' and this loop is skipped.
                While ((FoundLyricBrowserLanguage = False) And (objReader.Peek() <> -1))
                    Regel = objReader.ReadLine
                    If UCase(Regel) = "<LYRICSBROWSER>" Then FoundLyricBrowserLanguage = True
                End While
                Regel = objReader.ReadLine
                Mnu(Scheiding) = Regel
                ' When the header is never found, the inner loop stops at end of file and ReadLine
                ' returns Nothing, which VB's = treats as equal to "", so the file is rejected.
                If Regel = "" Then FoundEmptyLine = True
                Scheiding = Scheiding + 1
            End While
            objReader.Close()
        End If
        If FoundLyricBrowserLanguage = True And Not FoundEmptyLine = True Then
            MenuTaal = LanguageFile
        Else
            Dim Taal As String = ""
            ' Example: a Dutch culture gives "NLD" and so "Nederlands"; any code not listed gives
            ' "English".
            Taal = UCase(System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
            Select Case Taal
                Case "NLD"
                    MenuTaal = "Nederlands"
                Case "DEU"
                    MenuTaal = "Deutsch"
                Case "FRA"
                    MenuTaal = "Français"
                Case Else
                    MenuTaal = "English"
            End Select
            If Taal = "" Then MenuTaal = "English"
            MsgBox("Error in " & LanguageFile, MsgBoxStyle.Critical)
            ' Werkend langauge bestand nog niet gevonden 
            IniMainData = "<Language>"
            Inidata1 = MenuTaal
            Inidata2 = ""
            Inidata3 = ""
            WriteIniFile()
        End If
        ' Whichever branch ran, language and menus are rebuilt with window redraw held.
        LockWindowUpdate(Me.Handle)
        TaalInstellen()
        MenuInstellen()
        LockWindowUpdate(0&)
    End Sub

    ''' <summary>
    ''' Forwards to the other menu item so both entries share one removal path.
    ''' </summary>
    Private Sub MapVerwijderenUitDeLijstToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapVerwijderenUitDeLijstToolStripMenuItem1.Click
        MapVerwijderenUitDeLijstToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' After a Yes/No question, removes the selected folder from ComboBox1 and rewrites Maps.ini
    ''' from the remaining items.
    ''' </summary>
    Private Sub MapVerwijderenUitDeLijstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapVerwijderenUitDeLijstToolStripMenuItem.Click
        If ComboBox1.Items.Count = 0 Then Exit Sub
        LockWindowUpdate(Me.Handle)
        Dim SearchedMap As String = ""
        If MsgBox(ComboBox1.SelectedItem.ToString & vbNewLine & Mnu(32) & "?", MsgBoxStyle.YesNo) = DialogResult.Yes Then
            SearchedMap = ComboBox1.SelectedItem
            Dim SearchedMapFound As Boolean = False
            For X As Int32 = 0 To ComboBox1.Items.Count - 1
                ' Only the first item equal to the chosen folder is removed, and
                ' ComboboxSelectedFolder at that position is set to -2. The loop bound is fixed at
                ' the start, so after a removal the loop runs past the new end; AndAlso keeps
                ' Items(X) from being read once the flag is set.
                If (SearchedMapFound = False) AndAlso (ComboBox1.Items(X) = SearchedMap) Then ComboboxSelectedFolder(X) = -2 : ComboBox1.Items.Remove(ComboBox1.Items(X)) : SearchedMapFound = True
            Next
            If ComboBox1.Items.Count = 0 Then ListBox1.Items.Clear() : ComboBox1.Text = ""
            Dim VernieuwenLijst As New System.IO.StreamWriter(UserPath & "\Maps.ini", False, System.Text.Encoding.UTF8)
            For X As Int32 = 0 To ComboBox1.Items.Count - 1
                ' An entry shown as FavorDir is saved as FavorFolder; other folders are saved as
                ' shown.
                VernieuwenLijst.WriteLine(If(ComboBox1.Items(X).ToString = FavorDir, FavorFolder, ComboBox1.Items(X).ToString))
            Next
            VernieuwenLijst.Close()
            ' With folders left, the first is selected; with none, the removal item is hidden.
            If ComboBox1.Items.Count > 0 Then MapVerwijderenUitDeLijstToolStripMenuItem.Visible = True : ComboBox1.SelectedIndex = 0 Else MapVerwijderenUitDeLijstToolStripMenuItem.Visible = False
        End If
        LockWindowUpdate(0&)
    End Sub

    ''' <summary>
    ''' Copies the selected lyrics files to a folder picked in a save dialog and copies each one's
    ''' audio link. With one file the dialog names the target file; with several only its folder is
    ''' used and each file keeps its name. The target folder then joins the folder list and Maps.ini
    ''' and is saved as "&lt;LastSaveFolder&gt;".
    ''' </summary>
    Public Sub kopierennaaranderemap()
        ' Only the first selected file is checked here; the others are checked in the copy loop,
        ' where a missing one ends the whole copy.
        If ListBox1.Text = "" Then MsgBox(Mnu(17), MsgBoxStyle.Critical) : Exit Sub
        FileToCopy = LastDir & "\" & ListBox1.SelectedItem.ToString & ".lyr"
        FileToCopy = FileToCopy.Replace(ChrW(160), "")
        FileToOpen = FileToCopy
        If File.Exists(FileToCopy) = False Then MsgBox(FileToCopy & vbNewLine & Mnu(23), MsgBoxStyle.Critical) : Exit Sub
        Dim dlg As New SaveFileDialog()
        dlg.FileName = Path.GetFileNameWithoutExtension(FileToCopy)
        If ListBox1.SelectedItems.Count < 2 Then
            dlg.Filter = Mnu(33) & "(*.lyr|*.lyr" 'Kopieren naar & verplaatsen naar
            dlg.DefaultExt = "lyr"
            dlg.AddExtension = True
            dlg.CheckPathExists = True
        Else
            dlg.Title = Mnu(33)
            dlg.DefaultExt = ""
        End If
        dlg.InitialDirectory = LastSavedFolder
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True


        Dim OverwriteThis, OverwriteAll, SkipAll As Boolean

        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            OverwriteThis = False
            OverwriteAll = False
            SkipAll = False
            For i = 0 To ListBox1.SelectedItems.Count - 1
                FileToCopy = ListBox1.SelectedItems(i).ToString
                FileToCopy = FileToCopy.Replace(ChrW(160), "")
                If FileToCopy = "" Then Continue For
                FileToCopy &= ".lyr"
                ' Example: with two files selected and "D:\Out\x.lyr" chosen, "Song" is copied to
                ' "D:\Out\Song.lyr".
                If ListBox1.SelectedItems.Count > 1 Then
                    FiletoCopyTo = Path.GetDirectoryName(dlg.FileName) & "\" & FileToCopy
                Else
                    FiletoCopyTo = dlg.FileName
                End If
                FileToCopy = LastDir & "\" & FileToCopy
                If File.Exists(FileToCopy) = False Then MsgBox(FileToCopy & vbNewLine & Mnu(23), MsgBoxStyle.Critical) : Exit Sub
                ' A new target is copied at once, and AudioKoppelingKopieren then reads FileToCopy
                ' and FiletoCopyTo to link the copy. DoEvents lets the window handle pending
                ' messages between files.
                If File.Exists(FiletoCopyTo) = False Then
                    File.Copy(FileToCopy, FiletoCopyTo)
                    Application.DoEvents()
                    AudioKoppelingKopieren()
                Else
                    If ListBox1.SelectedItems.Count > 1 Then
                        Try
                            ' OverwriteThis overwrites the current file and Abort clears it. Retry sets
                            ' OverwriteAll, which overwrites all remaining files. Ignore sets SkipAll,
                            ' which skips all remaining files. Once OverwriteAll or SkipAll is set, the
                            ' dialog is not shown again. No and Cancel end the whole copy.
                            OverwriteThis = True
                            If File.Exists(FiletoCopyTo) And (OverwriteAll = False) And (SkipAll = False) Then
                                With Dialog11
                                    .Label1.Text = Mnu(31) ' "Toepasbaar op alle !"
                                    .TextBox1.Text = FiletoCopyTo
                                    .OK_Button.Text = Mnu(58) ' "Overschrijven"
                                    .No_Button.Text = Mnu(62) ' "Overslaan"
                                    .All_Button.Text = Mnu(60) '"Select all"
                                    .None_Button.Text = Mnu(59) '"Deselect all"
                                    .Cancel_Button.Text = Mnu(61) ' "Annuleren"
                                End With
                                Dialog11.ShowDialog()
                                Select Case Dialog11.DialogResult
                                    Case Windows.Forms.DialogResult.No
                                        Dialog11.Dispose()
                                        Exit Sub
                                    Case Windows.Forms.DialogResult.Ignore
                                        SkipAll = True
                                    Case Windows.Forms.DialogResult.Retry
                                        OverwriteAll = True
                                    Case Windows.Forms.DialogResult.Abort
                                        OverwriteThis = False
                                    Case Windows.Forms.DialogResult.Cancel
                                        Dialog11.Dispose()
                                        Exit Sub
                                End Select
                                Dialog11.Dispose()
                            End If
                            If Not SkipAll And (OverwriteThis Or OverwriteAll) Then
                                FileCopy(FileToCopy, FiletoCopyTo)
                                Application.DoEvents()
                                AudioKoppelingKopieren()
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Dialog11.Dispose()
                        End Try
                    ElseIf UCase(Path.GetFullPath(FiletoCopyTo)) <> UCase(Path.GetFullPath(FileToCopy)) Then
                        ' This single-file overwrite follows the save dialog's own overwrite
                        ' prompt (OverwritePrompt defaults to True). A file chosen as its own
                        ' target is left as it is.
                        File.Delete(FiletoCopyTo)
                        File.Copy(FileToCopy, FiletoCopyTo)
                        Application.DoEvents()
                        AudioKoppelingKopieren()
                    End If
                End If
                BestandKopierenNaarToolStripMenuItem.DropDownItems.Clear()
                ' For a single file OverwriteThis and OverwriteAll stay False, so this extra link
                ' copy runs only in multi-file runs once one of them has been set.
                If Not SkipAll And (OverwriteThis Or OverwriteAll) Then
                    AudioKoppelingKopieren()
                End If
            Next
        Else
            Exit Sub
        End If
        ' The save folder is added to ComboBox1 unless it is already listed; a folder equal to
        ' FavorFolder is turned into FavorDir for the comparison.
        Dim SavedFile As New IO.FileInfo(dlg.FileName)
        Dim SaveFolder As IO.DirectoryInfo = SavedFile.Directory
        FiletoCopyTo = dlg.FileName
        Dim OldSaveFolderFound As Boolean = False
        Dim OldSaveFolder As String = ""
        For X As Int32 = 0 To ComboBox1.Items.Count - 1
            OldSaveFolder = ComboBox1.Items.Item(X).ToString
            If SaveFolder.ToString = FavorFolder Then SaveFolder = New IO.DirectoryInfo(FavorDir)
            If (SaveFolder.ToString = OldSaveFolder) Or (SaveFolder.ToString = FavorFolder) Then OldSaveFolderFound = True
        Next
        If OldSaveFolderFound = False Then ComboBox1.Items.Add(SaveFolder.ToString)
        Dim VernieuwenLijst As New System.IO.StreamWriter(UserPath & "\Maps.ini", False, System.Text.Encoding.UTF8)
        ' After the add above, the list holds at least one entry, so Count - 1 is not negative
        ' here.
        For X As Byte = 0 To CByte(ComboBox1.Items.Count - 1)
            VernieuwenLijst.WriteLine(If(ComboBox1.Items(X).ToString = FavorDir, FavorFolder, ComboBox1.Items(X).ToString))
        Next
        VernieuwenLijst.Close()
        ' The list is refreshed only when the copy went into the folder of the last source file,
        ' where the new files then appear.
        If Path.GetDirectoryName(FileToCopy) = Path.GetDirectoryName(dlg.FileName) Then Vernieuwen()
        ListBox1.Focus()

        ' The folder becomes the dialog's next starting folder and is saved as "<LastSaveFolder>".
        LastSavedFolder = Path.GetDirectoryName(dlg.FileName)
        IniMainData = "<LastSaveFolder>"
        Inidata1 = LastSavedFolder
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
    End Sub


    ''' <summary>
    ''' Adds an audio link for FiletoCopyTo to the AudioMap file, which holds pairs of lines: a
    ''' lyrics path, then its audio file, which may start with "&lt;DrumBeatFile&gt;". A link is
    ''' copied only when the audio line ends in .mp3, .mid or .wav (any case) and that file exists.
    ''' The new pair is appended at the end, then AudioCleaner runs. Returns at once when AudioMap
    ''' is missing.
    ''' </summary>
    Friend Sub AudioKoppelingKopieren()
        If Not File.Exists(AudioMap) Then Exit Sub
        Dim Regel As String = ""
        Dim AudioRegel As String = ""
        Dim Gekoppelde As Boolean = False
        Dim Extensie As String = ""
        ' When TransponedFile is set, its link is used instead of FileToCopy's, and Scroller is
        ' told to reopen if it is showing. TransponedFile is cleared on every way out.
        If TransponedFile <> "" Then 'Speciaal voor met modified te doen
            Dim ObjReader1 As New StreamReader(AudioMap, System.Text.Encoding.UTF8)
            While ObjReader1.Peek() <> -1
                Regel = ObjReader1.ReadLine
                If UCase(Regel) = UCase(TransponedFile) Then
                    Gekoppelde = True
                    AudioRegel = ObjReader1.ReadLine
                    Dim AudioPad As String
                    If InStr(AudioRegel, "<DrumBeatFile>") = 1 Then
                        ' Mid from position 15 drops the 14-character "<DrumBeatFile>" prefix to
                        ' get the path to test; the full line, prefix included, is what gets
                        ' copied.
                        AudioPad = Mid(AudioRegel, 15, AudioRegel.Length)
                    Else
                        AudioPad = AudioRegel
                    End If
                    Extensie = UCase(VB.Right(AudioRegel, 4))
                    If (Not Extensie = ".MP3" And Not Extensie = ".MID" And Not Extensie = ".WAV") Or Not File.Exists(AudioPad) Then
                        Gekoppelde = False
                    End If
                End If
                If Gekoppelde = True Then
                    ObjReader1.Close()
                    TransponedFile = ""
                    Dim AudioCopyLijst As New StreamWriter(AudioMap, True, System.Text.Encoding.UTF8)
                    AudioCopyLijst.WriteLine(FiletoCopyTo)
                    AudioCopyLijst.WriteLine(AudioRegel)
                    AudioCopyLijst.Close()
                    AudioCleaner()
                    If Scroller.Visible = True Then
                        Scroller.ReopenFile = True
                    End If
                    Exit Sub
                End If
            End While
            ObjReader1.Close()
            TransponedFile = ""
            Exit Sub
        End If

        TransponedFile = ""
        ' First pass: the flag is set when the target path already appears in AudioMap.
        Dim objReader As New StreamReader(AudioMap, System.Text.Encoding.UTF8)
        While objReader.Peek() <> -1
            Regel = objReader.ReadLine
            If UCase(Regel) = UCase(FiletoCopyTo) Then Gekoppelde = True
        End While
        objReader.Close()
        Dim RegelPad As String = ""
        ' Second pass: a line equal to FileToCopy sets the flag, making the next line a candidate
        ' link that is kept only if valid. Example: "C:\L\a.lyr" then "<DrumBeatFile>C:\A\a.wav",
        ' with FileToCopy "C:\L\a.lyr" and the .wav present, appends FiletoCopyTo and that second
        ' line.
        objReader = New StreamReader(AudioMap, System.Text.Encoding.UTF8)
        While objReader.Peek() <> -1
            Regel = objReader.ReadLine
            If InStr(Regel, "<DrumBeatFile>") = 1 Then
                RegelPad = Mid(Regel, 15, Regel.Length)
            Else
                RegelPad = Regel
            End If
            If Gekoppelde = True Then
                ' Codigo toegevoegd voor indien de audiovideofile niet meer bestaat (fout gemaakt in een kopieer scrip)
                Extensie = UCase(VB.Right(Regel, 4))
                ' Each flagged line is tested before use, so a flag from the first pass survives
                ' only if the line it meets is itself a valid audio entry.
                If (Not Extensie = ".MP3" And Not Extensie = ".MID" And Not Extensie = ".WAV") Or Not File.Exists(RegelPad) Then Gekoppelde = False
            End If
            If Gekoppelde = True Then
                objReader.Close()
                Dim AudioCopyLijst As New StreamWriter(AudioMap, True, System.Text.Encoding.UTF8)
                AudioCopyLijst.WriteLine(FiletoCopyTo)
                AudioCopyLijst.WriteLine(Regel)
                AudioCopyLijst.Close()
                AudioCleaner()
                Exit Sub
            End If
            If UCase(Regel) = UCase(FileToCopy) Then Gekoppelde = True
        End While
        objReader.Close()
        ' When no link is found nothing is appended, but AudioCleaner still runs.
        AudioCleaner()
    End Sub
End Class
