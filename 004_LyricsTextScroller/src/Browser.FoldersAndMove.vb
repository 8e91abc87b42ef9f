' Manages the Browser form's list of lyric folders and moves lyric files between them. The folders
' live in ComboBox1, which is mirrored to Maps.ini under UserPath, with FavorDir written out as
' FavorFolder. ListBox1 shows entries from LastDir, and each entry stands for a file named
' entry.lyr. AddFolder and Verplaatsnaaranderemap both rewrite Maps.ini, then pass a setting to
' WriteIniFile through the shared IniMainData and Inidata1 to Inidata3 fields, so those fields
' must be filled before each call. The hover handlers rebuild the Move to and Copy to submenus
' from ComboBox1 every time they open, and Timer1 reloads the list once the number of .lyr files
' in LastDir changes.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Text

Partial Public Class Browser
    Inherits System.Windows.Forms.Form


    ' こ Add New Folder
    Public Sub AddFolder()

        ' Suspends redrawing of the form while the combo box changes. Both branches below call
        ' LockWindowUpdate(0), so no path leaves the window frozen.
        LockWindowUpdate(Me.Handle)
        Dim I As Byte
        Dim FolderListed As Boolean = False
        Dim FolderIsEmpty As Boolean = False
        Dim X As Integer
        ' Starts out True and is cleared only when LastDir is already listed, so Maps.ini is
        ' written only for a new folder.
        SaveComBoBox = True
        For M = 0 To ComboBox1.Items.Count - 1
            ' The match ignores case. A folder already in the list clears SaveComBoBox so Maps.ini
            ' is not rewritten.
            If UCase(ComboBox1.Items(M)) = UCase(LastDir) Then
                SaveComBoBox = False
            End If
            ' FolderListed = Not True means FolderListed is False, so only the first
            ' case-insensitive match is used. LastDir then takes that item's exact spelling, for
            ' example "c:\lyrics" becomes "C:\Lyrics", so IndexOf below finds it.
            If FolderListed = Not True And UCase(ComboBox1.Items(M)) = UCase(LastDir) Then
                LastDir = ComboBox1.Items(M)
                I = ComboBox1.Items.IndexOf(LastDir)
                MapVerwijderenUitDeLijstToolStripMenuItem.Visible = True
                FolderListed = True
            End If
        Next
        If ListBox1.Items.Count = 0 Then FolderIsEmpty = True
        ' A new folder is appended at the end of the list. Either way it becomes the selected
        ' item, and the remove-folder menu entry is shown.
        If Not FolderListed Then
            ComboBox1.Items.Add(LastDir)
            I = ComboBox1.Items.IndexOf(LastDir)
            ComboBox1.SelectedIndex = I
            MapVerwijderenUitDeLijstToolStripMenuItem.Visible = True
        Else
            I = ComboBox1.Items.IndexOf(LastDir)
            ComboBox1.SelectedIndex = I
            MapVerwijderenUitDeLijstToolStripMenuItem.Visible = True
        End If
        If SaveComBoBox = True Then
            If ListBox1.Items.Count = 0 Then FolderIsEmpty = True
            Using sw As New StreamWriter(UserPath & "\Maps.ini", False, Encoding.UTF8)
                For X = 0 To ComboBox1.Items.Count - 1
                    ' The favourites folder is stored by its FavorFolder name rather than its real
                    ' path; Verplaatsnaaranderemap writes Maps.ini the same way.
                    sw.WriteLine(If(ComboBox1.Items(X).ToString = FavorDir, FavorFolder, ComboBox1.Items(X).ToString))
                Next
            End Using
            ' These four shared fields are the input of WriteIniFile. The saved entry holds the
            ' selected index, plus LastDir when the list is empty or "*" when it is not.
            IniMainData = "<SelectedFolder>"
            Inidata1 = ComboBox1.SelectedIndex.ToString
            If FolderIsEmpty = True Then
                Inidata2 = LastDir
            Else
                Inidata2 = "*"
            End If
            Inidata3 = ""
            ' The lock is released before WriteIniFile and Focus run, so the form repaints before
            ' the settings are written.
            LockWindowUpdate(0) 'Release redraw lock.
            WriteIniFile()
            ListBox1.Focus()
        Else
            LockWindowUpdate(0)
        End If
    End Sub
    ''' <summary>
    ''' Creates the folder entered in Dialog10 and registers it with AddFolder. The path comes from
    ''' LastDir as it stands after the dialog closes.
    ''' </summary>
    Private Sub MaakNieweMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaakNieweMapToolStripMenuItem.Click
        Dialog10.BackColor = Color.WhiteSmoke
        Dialog10.ShowDialog()
        ' On Cancel the dialog is disposed and nothing is created.
        If Dialog10.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Dialog10.Dispose()
            Exit Sub
        End If
        Try
            Directory.CreateDirectory(LastDir)
        Catch ex As Exception
            Dialog10.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
            ' On a failed CreateDirectory the error is shown and the menu is clicked again, which
            ' reopens the dialog. The loop ends only when a folder is created or the user cancels.
            MaakNieweMapToolStripMenuItem.PerformClick()
            Exit Sub
        End Try
        AddFolder()
    End Sub

    ' ■Chech number of lyrics in the folder and verify if it is changed
    Friend Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The check runs only while the Scroller form does not exist. While Scroller is open the
        ' timer is not stopped, so it keeps ticking until Scroller is closed.
        If Scroller.Created = False Then
            Try
                Dim di As New IO.DirectoryInfo(LastDir)
                Dim aryFi As IO.FileInfo() = di.GetFiles("*.lyr")
                ' Compares the number of .lyr files on disk with the count recorded after the last
                ' reload. NumberOfItems is then taken from ListBox1 after Vernieuwen, not from
                ' aryFi.
                If aryFi.Count <> NumberOfItems Then
                    Vernieuwen()
                    NumberOfItems = ListBox1.Items.Count
                End If
            Catch
            End Try
            Application.DoEvents()
            ' Stopping here makes each Start a single check.
            Timer1.Stop()
        End If
    End Sub

    Private Sub listBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Selecting more than one item hides Save As and Copy to another folder, and changes the
        ' copy captions from Mnu(41) to Mnu(55).
        If ListBox1.SelectedItems.Count > 1 Then MultiSelect = True Else MultiSelect = False
        If MultiSelect = True Then
            OpslaanAlsToolStripMenuItem.Visible = False
            KopierenNaarAndereMapToolStripMenuItem.Visible = False
            BestandKopierenNaarMenuItem.Text = Mnu(55)
            BestandKopierenNaarToolStripMenuItem.Text = Mnu(55)
        Else
            OpslaanAlsToolStripMenuItem.Visible = True
            KopierenNaarAndereMapToolStripMenuItem.Visible = True
            BestandKopierenNaarMenuItem.Text = Mnu(41)
            BestandKopierenNaarToolStripMenuItem.Text = Mnu(41)
        End If
    End Sub

    ' こ Cut
    Private Sub KnippenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnippenToolStripMenuItem1.Click
        Knippen()
    End Sub
    Public Sub Knippen()
        ' The CutFiles flag is set before CopyFileToClipBrd runs, so the shared flag is already in
        ' place when it is read.
        CutFiles = True
        CopyFileToClipBrd()
    End Sub
    Private Sub KnippenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnippenToolStripMenuItem.Click
        Knippen()
    End Sub

    ' こ Others

    ' ■■Set menu language
    Friend Sub SetLanguage()
        MenuTaal = Scroller.MenuTaal
        ' The four built-in language names go straight to TaalInstellen. Any other value is
        ' treated as the path of a language file.
        If MenuTaal = "Français" Or MenuTaal = "Nederlands" Or MenuTaal = "Deutsch" Or MenuTaal = "English" Then
            TaalInstellen()
        Else
            ' If that file is missing, the menus fall back to English instead of failing.
            If Not IO.File.Exists(MenuTaal) Then
                MenuTaal = "English"
                TaalInstellen()
                Exit Sub
            End If
            ' LanguageFile and OtherLanguage must be set before openlng is called.
            LanguageFile = MenuTaal
            OtherLanguage = True
            openlng()
        End If
    End Sub

    ' こ Finde What
    Private Sub ZoekenToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoekenToolStripMenuItem2.Click
        ZoekenToolStripMenuItem1.PerformClick()
    End Sub

    ' こ Export Lyrics Data
    Private Sub ExporterenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' MsgBoxResult.Yes has the value 6, so only a Yes answer continues.
        If CStr(MsgBox(Mnu(68), MsgBoxStyle.YesNo)) = 6 Then    ' Are you sure you want to make a copy of this complete directory tree?
            Dim fbdialog As New FolderBrowserDialog
            Dim OutPutFolder As String = ""
            fbdialog.ShowNewFolderButton = True
            If fbdialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Exits when the target would be UserPath itself, so the data folder is never
                ' copied into its own location.
                If UserPath = fbdialog.SelectedPath & "\LyricsTextScrollerData" Then Exit Sub
                ListBox1.Cursor = Cursors.WaitCursor
                OutPutFolder = fbdialog.SelectedPath & "\LyricsTextScrollerData"
                Try
                    If Directory.Exists(fbdialog.SelectedPath) Then
                        ' Copies the whole UserPath tree into a LyricsTextScrollerData subfolder
                        ' of the chosen folder. The True argument overwrites files that already
                        ' exist there.
                        My.Computer.FileSystem.CopyDirectory(UserPath, fbdialog.SelectedPath & "\LyricsTextScrollerData", True)
                        Application.DoEvents()
                    End If
                Catch
                    ListBox1.Cursor = Cursors.Default
                    fbdialog.Dispose()
                    Application.DoEvents()
                    MsgBox(Mnu(57))
                    Exit Sub
                End Try
                fbdialog.Dispose()
                Application.DoEvents()
                ListBox1.Cursor = Cursors.Default
                MsgBox(Mnu(69) & vbNewLine & OutPutFolder)
            End If
        End If
    End Sub

    ' こ Select Multiple Items
    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        If e.Button = MouseButtons.Right Then
            ' A right-click on an item that is not selected replaces the selection with that item
            ' alone. A right-click on an item that is already selected keeps a multi-selection for
            ' the context menu. A click below the last item gives -1 and changes nothing.
            Dim idx As Integer = DirectCast(sender, Windows.Forms.ListBox).IndexFromPoint(e.X, e.Y) : If idx >= 0 AndAlso Not ListBox1.GetSelected(idx) Then ListBox1.SelectedItems.Clear() : ListBox1.SelectedIndex = idx
        End If
    End Sub

    ' こ Select ALL files
    Private Sub AllesSelecterenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllesSelecterenToolStripMenuItem.Click
        For I As Integer = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(I, True)
        Next
    End Sub
    Private Sub AllesSelecterenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllesSelecterenToolStripMenuItem1.Click
        ' The second menu entry forwards to the first, so selecting all is handled in one place.
        AllesSelecterenToolStripMenuItem.PerformClick()
    End Sub

    ' こ Combobox items
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ComboBox1.DroppedDown = True
        ListboxSelectedFile()
    End Sub
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        ComboBox1.DroppedDown = True
        ListboxSelectedFile()
    End Sub
    ''' <summary>
    ''' Saves the list position of the current folder in three arrays indexed by its ComboBox index,
    ''' just before the drop-down opens for another folder. The arrays hold the folder index, the
    ''' selected entry and the top visible entry.
    ''' </summary>
    Public Sub ListboxSelectedFile()
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            ' If nothing is selected in the combo box, SelectedIndex is -1 and nothing is stored.
            If ComboBox1.SelectedIndex = X Then
                ComboboxSelectedFolder(X) = X
                ComboboxSelectedFile(X) = ListBox1.SelectedIndex
                ComboboxSelectedTopindex(X) = ListBox1.TopIndex
            End If
        Next
    End Sub

    Private Sub ComboBox1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' F1, F3 and F12 open the search window and give it the current folder and menu language.
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F12 Then
            ZoekenVenster.CommandText = LastDir
            ZoekenVenster.CommandMenuTaal = MenuTaal
            ZoekenVenster.Show()
        End If
        ' Only Enter, Up and Down reach the combo box. Every other key, including the three
        ' function keys, is suppressed, so its text cannot be typed over.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then Exit Sub
        e.SuppressKeyPress = True
    End Sub

    ' こ Set focus
    Private Sub Me_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        ListBox1.Focus()
    End Sub

    ' こ Pass new selection to your program menu
    Private Sub BestandVerplaatsenNaarToolStripMenuItem1_mouseenter(ByVal sender As Object, ByVal e As EventArgs) Handles BestandVerplaatsenNaarToolStripMenuItem1.MouseEnter
        ' An empty ListBox1.Text means nothing is selected; Mnu(17) is shown and the submenu is
        ' left as it was.
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        ' The submenu is rebuilt on each hover, so it reflects the current folder list and
        ' selection.
        BestandVerplaatsenNaarToolStripMenuItem1.DropDownItems.Clear()
        Dim MyMenuItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem(Mnu(19))
        MyMenuItem.Text = Mnu(19)
        AddHandler MyMenuItem.Click, AddressOf MoveMyMenuItems_Click
        ' The fixed first entry is named "0". Each folder entry is named by its ComboBox index
        ' plus one, so MoveMyMenuItems_Click can map a name back to a list position.
        MyMenuItem.Name = "0"
        BestandVerplaatsenNaarToolStripMenuItem1.DropDownItems.Add(MyMenuItem)
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            ' The folder that is already selected is left out, because moving a file to its own
            ' folder does nothing.
            If ComboBox1.SelectedItem <> ComboBox1.Items(X) Then
                MyMenuItem = New System.Windows.Forms.ToolStripMenuItem(ComboBox1.Items(X).ToString)
                MyMenuItem.Text = ComboBox1.Items(X).ToString
                AddHandler MyMenuItem.Click, AddressOf MoveMyMenuItems_Click
                MyMenuItem.Name = X + 1
                BestandVerplaatsenNaarToolStripMenuItem1.DropDownItems.Add(MyMenuItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moves the selected lyric files to a location chosen in a SaveFileDialog. Afterwards it adds
    ''' the target folder to ComboBox1 if needed, rewrites Maps.ini and remembers the folder as
    ''' LastSavedFolder.
    ''' </summary>
    Public Sub Verplaatsnaaranderemap()
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        FileToCopy = LastDir & "\" & ListBox1.SelectedItem.ToString & ".lyr"
        ' Non-breaking spaces (U+00A0) are removed from the name before it becomes a path.
        FileToCopy = FileToCopy.Replace(ChrW(&H00A0), "")       'Remove some unwanted characters
        FileToOpen = FileToCopy
        If Not IO.File.Exists(FileToCopy) Then
            MsgBox(FileToCopy & vbNewLine & Mnu(23), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        Dim SaveFilenameDialog As New SaveFileDialog
        SaveFilenameDialog.FileName = Path.GetFileNameWithoutExtension(FileToCopy)
        ' For one file the dialog asks for a .lyr file name. For several files only the folder of
        ' the chosen name is used, and each file keeps its own name.
        If ListBox1.SelectedItems.Count < 2 Then
            SaveFilenameDialog.Filter = Mnu(33) & "(*.lyr|*.lyr"
            SaveFilenameDialog.DefaultExt = "lyr"
            SaveFilenameDialog.AddExtension = True
            SaveFilenameDialog.CheckPathExists = True
        Else
            SaveFilenameDialog.Title = Mnu(33)
            SaveFilenameDialog.DefaultExt = ""
        End If
        SaveFilenameDialog.InitialDirectory = LastSavedFolder
        SaveFilenameDialog.FilterIndex = 1
        SaveFilenameDialog.RestoreDirectory = True

        Dim dirtmp As DirectoryInfo
        Dim DirExists As Boolean
        Dim ListedFolder As String
        Dim sw As StreamWriter
        Dim I As Byte
        If SaveFilenameDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim MultiYes As Boolean = False
            Dim MultiAll As Boolean = False
            Dim MultiNone As Boolean = False
            For J = 0 To ListBox1.SelectedItems.Count - 1
                ' Each selected entry is resolved again, so the path checked above applies only to
                ' the first one.
                FileToCopy = ListBox1.SelectedItems(J).ToString
                FileToCopy = FileToCopy.Replace(ChrW(&H00A0), "")       'Remove some unwanted characters
                If FileToCopy <> "" Then
                    FileToCopy &= ".lyr"
                    If ListBox1.SelectedItems.Count > 1 Then
                        FiletoCopyTo = Path.GetDirectoryName(SaveFilenameDialog.FileName) & "\" & FileToCopy
                    Else
                        FiletoCopyTo = SaveFilenameDialog.FileName
                    End If
                    FileToCopy = LastDir & "\" & FileToCopy
                    ' A missing source ends the whole method. Files already moved stay moved, and
                    ' the list refresh and ini updates below are skipped.
                    If Not IO.File.Exists(FileToCopy) Then
                        MsgBox(FileToCopy & vbNewLine & Mnu(23), MsgBoxStyle.Critical, Nothing)
                        Exit Sub
                    End If
                    If Not System.IO.File.Exists(FiletoCopyTo) Then
                        ' A free target is moved without a prompt, and AudioKoppelingKopieren runs
                        ' for the file.
                        System.IO.File.Move(FileToCopy, FiletoCopyTo)
                        Application.DoEvents()
                        AudioKoppelingKopieren()
                    Else
                        If ListBox1.SelectedItems.Count > 1 Then
                            Try
                                ' MultiYes is set anew at each conflict. It stays True for this
                                ' file unless the dialog returns Abort.
                                MultiYes = True
                                ' After All or None has been picked once, later conflicts skip the
                                ' dialog and reuse that choice.
                                If System.IO.File.Exists(FiletoCopyTo) And Not MultiAll And Not MultiNone Then
                                    With Dialog11
                                        .Label1.Text = Mnu(31)
                                        .TextBox1.Text = FiletoCopyTo
                                        .OK_Button.Text = Mnu(58)
                                        .No_Button.Text = Mnu(62)
                                        .All_Button.Text = Mnu(60)
                                        .None_Button.Text = Mnu(59)
                                        .Cancel_Button.Text = Mnu(61)
                                    End With
                                    Dialog11.ShowDialog()
                                    ' No and Cancel end the whole operation. Ignore means skip
                                    ' this and every later conflict, Retry means overwrite this
                                    ' and every later conflict, and Abort means skip only this
                                    ' file.
                                    Select Case Dialog11.DialogResult
                                        Case Windows.Forms.DialogResult.No
                                            Dialog11.Dispose()
                                            Exit Sub
                                        Case Windows.Forms.DialogResult.Ignore
                                            MultiNone = True
                                        Case Windows.Forms.DialogResult.Retry
                                            MultiAll = True
                                        Case Windows.Forms.DialogResult.Abort
                                            MultiYes = False
                                        Case Windows.Forms.DialogResult.Cancel
                                            Dialog11.Dispose()
                                            Exit Sub
                                    End Select
                                    Dialog11.Dispose()
                                End If
                                If Not MultiNone And (MultiYes Or MultiAll) Then
                                    ' The True argument makes MoveFile overwrite the existing
                                    ' target.
                                    Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(FileToCopy, FiletoCopyTo, True)
                                    Application.DoEvents()
                                    AudioKoppelingKopieren()
                                End If
                            Catch ex As Exception
                                ' A failed move shows the error and the loop goes on with the next
                                ' file.
                                MsgBox(ex.Message)
                                Dialog11.Dispose()
                            End Try
                        ElseIf UCase(Path.GetFullPath(FiletoCopyTo)) <> UCase(Path.GetFullPath(FileToCopy)) Then
                            ' A single target that already exists is overwritten without a second
                            ' prompt, because the SaveFileDialog's default OverwritePrompt has
                            ' already asked. A file chosen as its own target stays where it is.
                            Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(FileToCopy, FiletoCopyTo, True)
                            ' Example: choosing C:\A\x.lyr while x.lyr is selected in C:\A gives
                            ' equal full paths, so no move happens.
                            Application.DoEvents()
                            AudioKoppelingKopieren()
                        End If
                    End If
                    ' The Copy to submenu is cleared, so it is rebuilt from the current list on
                    ' its next hover.
                    BestandKopierenNaarToolStripMenuItem.DropDownItems.Clear()
                    ' The flags carry over from earlier files. Once a conflict was answered with
                    ' overwrite or All, this also runs for later files, including files moved
                    ' without a conflict.
                    If MultiNone = False And (MultiYes = True Or MultiAll = True) Then AudioKoppelingKopieren()
                End If
            Next
        Else
            Exit Sub
        End If
        ' AudioCleaner and Vernieuwen run once after all moves, not once per file.
        AudioCleaner()
        Vernieuwen()
        Dim Dr As New System.IO.FileInfo(SaveFilenameDialog.FileName)
        dirtmp = Dr.Directory
        FiletoCopyTo = SaveFilenameDialog.FileName
        DirExists = False
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            ListedFolder = ComboBox1.Items(X).ToString
            ' A target equal to FavorFolder is mapped to its real path, FavorDir, before the list
            ' is checked.
            If dirtmp.ToString = FavorFolder Then dirtmp = New System.IO.DirectoryInfo(FavorDir)
            ' This comparison is case-sensitive, unlike the match in AddFolder.
            If dirtmp.ToString = ListedFolder Or dirtmp.ToString = FavorFolder Then DirExists = True
        Next

        ' A target folder that is not listed yet is added, so later moves and copies can reach it.
        If DirExists = False Then ComboBox1.Items.Add(dirtmp.ToString)
        ' Save Lyric folders
        sw = New StreamWriter(UserPath & "\Maps.ini", False, Encoding.UTF8)
        For I = 0 To ComboBox1.Items.Count - 1
            sw.WriteLine(If(ComboBox1.Items(I).ToString = FavorDir, FavorFolder, ComboBox1.Items(I).ToString))
        Next
        sw.Close()
        ' FileToCopy still holds the full path of the last source, in LastDir. When the target is
        ' the same folder, the list is refreshed again.
        If Path.GetDirectoryName(FileToCopy) = Path.GetDirectoryName(SaveFilenameDialog.FileName) Then
            Vernieuwen()
        End If
        ListBox1.Focus()
        ' The chosen folder becomes the starting folder of the next dialog and is saved as
        ' <LastSaveFolder>.
        LastSavedFolder = Path.GetDirectoryName(SaveFilenameDialog.FileName)
        IniMainData = "<LastSaveFolder>"
        Inidata1 = LastSavedFolder
        Inidata2 = ""
        Inidata3 = ""
        WriteIniFile()
    End Sub
    Private Sub BestandVerplaatsenNaarToolStripMenuItem_mouseenter(ByVal sender As Object, ByVal e As EventArgs) Handles BestandVerplaatsenNaarToolStripMenuItem.MouseEnter
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        BestandVerplaatsenNaarToolStripMenuItem.DropDownItems.Clear()
        Dim MyMenuItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem(Mnu(19))
        MyMenuItem.Text = Mnu(19)
        AddHandler MyMenuItem.Click, AddressOf MoveMyMenuItems_Click
        MyMenuItem.Name = "0"
        BestandVerplaatsenNaarToolStripMenuItem.DropDownItems.Add(MyMenuItem)
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.SelectedItem <> ComboBox1.Items(X) Then
                MyMenuItem = New System.Windows.Forms.ToolStripMenuItem(ComboBox1.Items(X).ToString)
                MyMenuItem.Text = ComboBox1.Items(X).ToString
                AddHandler MyMenuItem.Click, AddressOf MoveMyMenuItems_Click
                MyMenuItem.Name = X + 1
                BestandVerplaatsenNaarToolStripMenuItem.DropDownItems.Add(MyMenuItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copy to submenu that follows the same naming scheme, but its entries run
    ''' CopyMyMenuItems_Click.
    ''' </summary>
    Private Sub BestandKopierenNaarToolStripMenuItem_mouseenter(ByVal sender As Object, ByVal e As EventArgs) Handles BestandKopierenNaarToolStripMenuItem.MouseEnter
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        BestandKopierenNaarToolStripMenuItem.DropDownItems.Clear()
        Dim MyMenuItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem(Mnu(19))
        MyMenuItem.Text = Mnu(19)
        AddHandler MyMenuItem.Click, AddressOf CopyMyMenuItems_Click
        MyMenuItem.Name = "0"
        BestandKopierenNaarToolStripMenuItem.DropDownItems.Add(MyMenuItem)
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.SelectedItem <> ComboBox1.Items(X) Then
                MyMenuItem = New System.Windows.Forms.ToolStripMenuItem(ComboBox1.Items(X).ToString)
                MyMenuItem.Text = ComboBox1.Items(X).ToString
                AddHandler MyMenuItem.Click, AddressOf CopyMyMenuItems_Click
                ' LastDir is skipped here as well.
                MyMenuItem.Name = X + 1
                ' Skipped folders leave gaps, but the names still hold ComboBox index plus one, so
                ' the mapping stays right.
                If LastDir <> ComboBox1.Items(X).ToString Then BestandKopierenNaarToolStripMenuItem.DropDownItems.Add(MyMenuItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Second Copy to submenu, built the same way but without the LastDir check.
    ''' </summary>
    Private Sub BestandKopierenNaarMenuItem_mouseenter(ByVal sender As Object, ByVal e As EventArgs) Handles BestandKopierenNaarMenuItem.MouseEnter
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        BestandKopierenNaarMenuItem.DropDownItems.Clear()
        Dim MyMenuItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem(Mnu(19))
        MyMenuItem.Text = Mnu(19)
        AddHandler MyMenuItem.Click, AddressOf CopyMyMenuItems_Click
        MyMenuItem.Name = "0"
        BestandKopierenNaarMenuItem.DropDownItems.Add(MyMenuItem)
        For X As Integer = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.SelectedItem <> ComboBox1.Items(X) Then
                MyMenuItem = New System.Windows.Forms.ToolStripMenuItem(ComboBox1.Items(X).ToString)
                MyMenuItem.Text = ComboBox1.Items(X).ToString
                AddHandler MyMenuItem.Click, AddressOf CopyMyMenuItems_Click
                MyMenuItem.Name = X + 1
                BestandKopierenNaarMenuItem.DropDownItems.Add(MyMenuItem)
            End If
        Next
    End Sub
End Class
