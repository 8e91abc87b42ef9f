' Sets up the lyrics browser window and handles its menu actions. On load it reads the per-user
' LyricsTextScroller.ini line by line, where each tag line is followed by a fixed number of value
' lines. It then sizes the multi-column list box to the screen, fills the folder combo box from
' Maps.ini, restores per-folder selections from SelectedFiles.dat, and places the mouse on the
' selected entry. The menu handlers change columns, colours or font and save them back, either by
' staging a tag in IniMainData and Inidata1..3 before WriteIniFile or by rewriting the ini file
' directly. Opening a file builds the shared FileToOpen path from LastDir and the list item, then
' either passes it to the Scroller form through LyricsFilesOpener or starts LyricsEditor.exe after
' killing any running copies.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32


Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole load runs inside one Try. Any exception sends control to the Catch, which deletes
    ''' the ini file and restarts the application, so the next start uses the defaults below. For
    ''' example, a line "300" under &lt;BrowserBackColor&gt; makes CByte overflow and causes this
    ''' reset.
    ''' </summary>
    Private Sub Browser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Redraw of the form stays locked until LockWindowUpdate(0) near the end, so the many
            ' layout changes below are not painted one by one.
            LockWindowUpdate(Me.Handle)

            ' VVer is 1440 divided by the primary screen width. On a 1920-pixel-wide screen that
            ' gives 0.75.
            VVer = CDec(1440 / Screen.PrimaryScreen.Bounds.Width)

            ListBox1.ContextMenuStrip = ContextMenuStrip1

            'Assign folder and file to create or use
            UserPath = LocalDir & "\LyricsTextScroller"
            AudioMap = UserPath & "\AudioFiles.dat"
            AudioTemp = UserPath & "\Audio$$$.$$$"

            'Search for folder User in appdata, create if not exists
            If Not Directory.Exists(UserPath) Then
                Directory.CreateDirectory(UserPath)
            End If

            'Search for inifile, create if not exists
            IniFile = UserPath & "\LyricsTextScroller.ini"
            If Not File.Exists(IniFile) Then
                ' File.Create returns an open stream, and Dispose closes it at once so the reader
                ' below and later writers can open the file. An empty file makes the read loop end
                ' straight away and keeps every default.
                File.Create(IniFile).Dispose()
            End If

            ' Entries in Maps.ini that match this folder, ignoring case, are shown as FavorDir in
            ' the combo box instead of the full path.
            FavorFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\LyricTextScroller\Favorites"


            'Search for users map, and create if not exist
            If Not Directory.Exists(UserPath) Then
                Directory.CreateDirectory(UserPath)
            End If

            Label1.AutoSize = True
            Label1.Location = New Point(Label1.Location.X, 1)

            'Default settings values at application startup.
            FileToOpen = ""
            ' These defaults apply unless the ini file overrides them: three columns, background
            ' 255,255,220, black text, and reopening the last file switched on.
            AantalKolommen = 3
            colorBR = 255
            colorBG = 255
            colorBB = 220
            colorTR = 0
            colorTG = 0
            colorTB = 0
            LastSelected = True

            'Variables to generate the initial menu settings
            Dim IniData As String = ""
            ' A Byte, so CByte throws for a stored index above 255 or below 0, and that leads to
            ' the ini reset.
            Dim FolderIndex As Byte = 0

            'Lees de ini file van C:\user\appdata\Local\LyricsTextScroller
            '====================================================
            Dim LF1 As Font
            Dim SavedFolderFound As Boolean

            If File.Exists(IniFile) Then

                'Read values from the inifile and assign them
                Using objIniReader As New StreamReader(IniFile, Encoding.UTF8)

                    ' The If blocks all test the same IniData variable in order. A block that
                    ' reads value lines leaves IniData holding its last value, so the later checks
                    ' in the same pass compare against that value rather than the tag.
                    While objIniReader.Peek <> -1

                        IniData = objIniReader.ReadLine

                        If IniData = "<SelectedFolder>" Then
                            IniData = objIniReader.ReadLine
                            FolderIndex = CByte(Val(IniData))
                        End If


                        If IniData = "<LastSaveFolder>" Then
                            LastSavedFolder = objIniReader.ReadLine
                        End If
                        ' Three lines follow this tag: On/Off, the file name and the list's top
                        ' index. The file name becomes FileToOpen only while LastSelected is still
                        ' True. EditorToolStripMenuItem_Click writes the tag in this same layout.
                        If IniData = "<SelectLastFile>" Then
                            IniData = objIniReader.ReadLine
                            If IniData = "Off" Then
                                LastSelected = False
                            End If
                            IniData = objIniReader.ReadLine
                            If LastSelected Then FileToOpen = IniData

                            IniData = objIniReader.ReadLine
                            TopListItem = CInt(Val(IniData))
                        End If

                        If IniData = "<Language>" Then
                            IniData = objIniReader.ReadLine
                            MenuTaal = IniData
                        End If

                        ' Each of the three lines must be an integer from 0 to 255. Otherwise
                        ' CByte throws and the ini file is reset.
                        If IniData = "<BrowserBackColor>" Then
                            IniData = objIniReader.ReadLine
                            colorBR = CByte(IniData)

                            IniData = objIniReader.ReadLine
                            colorBG = CByte(IniData)

                            IniData = objIniReader.ReadLine
                            colorBB = CByte(IniData)

                        End If

                        If IniData = "<BrowserForeColor>" Then
                            IniData = objIniReader.ReadLine
                            colorTR = CByte(IniData)

                            IniData = objIniReader.ReadLine
                            colorTG = CByte(IniData)

                            IniData = objIniReader.ReadLine
                            colorTB = CByte(IniData)

                        End If

                        ' Val returns 0 for text that is not a number, and the check after the
                        ' loop turns 0 into 3 columns.
                        If IniData = "<Columns>" Then
                            IniData = objIniReader.ReadLine
                            AantalKolommen = CByte(Val(IniData))
                        End If


                        ' Four lines follow: font name, size (CDec, parsed with the current
                        ' culture), "Bold" or another word, and "Normal" or "Italic".
                        ' LettertypeToolStripMenuItem_Click writes them in this order.
                        If IniData = "<BrowserFont>" Then
                            IniData = objIniReader.ReadLine
                            FontNaam = IniData
                            IniData = objIniReader.ReadLine
                            Fontmaat = CDec(IniData)
                            IniData = objIniReader.ReadLine
                            FontBold = IniData
                            IniData = objIniReader.ReadLine
                            BFontstyle = IniData
                        End If


                    End While
                End Using
            End If
            '////////////////////////////////////////////////////////

            If LastSelected Then
                ' The Aqua background marks which of the On/Off menu items matches the restored
                ' setting.
                AanToolStripMenuItem.BackColor = Color.Aqua
            Else
                UitToolStripMenuItem.BackColor = Color.Aqua
            End If


            If AantalKolommen = 0 Then AantalKolommen = 3
            ' With a single column MultiColumn is off, so the list scrolls vertically instead of
            ' in columns.
            If AantalKolommen = 1 Then

                ListBox1.MultiColumn = False

            Else
                ListBox1.MultiColumn = True

            End If


            ' Each column gets the floor of screen width divided by the column count, and the box
            ' is made exactly that many columns wide. With 7 columns on a 1920-pixel screen, that
            ' is 274 per column and a box width of 1918.
            ListBox1.ColumnWidth = CInt(Math.Floor(Screen.PrimaryScreen.Bounds.Width / AantalKolommen))

            'Voorkomt schuine weges afgeknotte Lb2
            ListBox1.Width = ListBox1.ColumnWidth * AantalKolommen


            ' The colour fields are Bytes read from the ini file or the defaults above.
            ListBox1.BackColor = Color.FromArgb(CInt(colorBR), CInt(colorBG), CInt(colorBB))
            ListBox1.ForeColor = Color.FromArgb(CInt(colorTR), CInt(colorTG), CInt(colorTB))

            '-----selecteer een taal---------------
            If MenuTaal = "" Then

                ' Only Dutch, German and French cultures are mapped. Any other culture leaves
                ' MenuTaal empty, and the check below then falls back to English.
                Dim OsTaal As String = UCase(System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)

                Select Case OsTaal
                    Case "NLD"
                        MenuTaal = "Nederlands"
                    Case "DEU"
                        MenuTaal = "Deutsch"
                    Case "FRA"
                        MenuTaal = "Français"
                End Select
            End If

            ZoekenVenster.CommandMenuTaal = MenuTaal

            ' Any other value is taken as the path of a language file. If that file exists,
            ' openlng loads it and TaalInstellen is skipped. If it does not exist, MenuTaal
            ' becomes "English".
            If MenuTaal <> "Français" And MenuTaal <> "Nederlands" And MenuTaal <> "Deutsch" Then
                If Not File.Exists(MenuTaal) Then
                    MenuTaal = "English"
                Else
                    LanguageFile = MenuTaal
                    OtherLanguage = True
                    openlng()

                End If
            End If
            If OtherLanguage = False Then


                TaalInstellen()
            End If

            ' The combo box and menu fonts are 12.5 points multiplied by VerhH, and the menu
            ' height is scaled by the same factor.
            ComboBox1.Font = New System.Drawing.Font(ComboBox1.Font.Name, 12.5 * VerhH)
            MenuStrip1.Items(0).Font = New System.Drawing.Font(MenuStrip1.Font.Name, 12.5 * VerhH)
            MenuStrip1.Font = New System.Drawing.Font(MenuStrip1.Font.Name, 12.5 * VerhH)

            'regelt de hoogte d.m.v. toename van de fontmaat 
            MenuStrip1.Height = CInt(MenuStrip1.Height * VerhH)

            ListBox1.Location = New Point(0, MenuStrip1.Bounds.Bottom)

            ' This equals the working-area height minus the menu bottom and TitlebarHeight. For
            ' example, 1080 bounds, 1040 working area, menu bottom 30 and title bar 30 give 1080 -
            ' 40 - 30 - 30 = 980.
            ListBox1.Height = Screen.PrimaryScreen.Bounds.Height - (Screen.PrimaryScreen.Bounds.Height - Screen.PrimaryScreen.WorkingArea.Height) - MenuStrip1.Bounds.Bottom - TitlebarHeight


            ' With IntegralHeight off, the box keeps the exact height computed above instead of
            ' shrinking to whole rows.
            ListBox1.IntegralHeight = False




            'Controleer de fontmaat. Groter dan 6 en kleiner dan 100.
            If Fontmaat < 100 And Fontmaat > 6 And FontNaam <> "" Then

                ListBox1.Font = New System.Drawing.Font(FontNaam, Fontmaat)

            Else
                ListBox1.Font = New System.Drawing.Font(ListBox1.Font.Name, 15.75, FontStyle.Regular)

            End If

            LF1 = ListBox1.Font

            ' The style is derived from the two stored words. Bold with Normal gives Bold, Bold
            ' with any other word gives Bold plus Italic (flags 1 + 2), Italic alone gives Italic,
            ' and everything else gives Regular.
            If FontBold = "Bold" Then
                If BFontstyle = "Normal" Then
                    ListBox1.Font = New System.Drawing.Font(LF1.FontFamily, LF1.Size, FontStyle.Bold, LF1.Unit, LF1.GdiCharSet)
                Else
                    ListBox1.Font = New System.Drawing.Font(LF1.FontFamily, LF1.Size, CType(FontStyle.Bold + FontStyle.Italic, FontStyle), LF1.Unit, LF1.GdiCharSet)
                End If
            ElseIf BFontstyle = "Italic" Then
                ListBox1.Font = New System.Drawing.Font(LF1.FontFamily, LF1.Size, FontStyle.Italic, LF1.Unit, LF1.GdiCharSet)
            Else
                ListBox1.Font = New System.Drawing.Font(LF1.FontFamily, LF1.Size, FontStyle.Regular, LF1.Unit, LF1.GdiCharSet)
            End If


            '-----------------------------------------------

            MenuInstellen()


            '------- Haal de beschikbare mappen op


            SavedFolderFound = False

            ' Maps.ini holds one folder per line. Only folders that still exist are added, and
            ' SavedFolderFound records whether at least one was added.
            If File.Exists(UserPath & "\Maps.ini") Then

                Dim objReader As New StreamReader(UserPath & "\Maps.ini", Encoding.UTF8)
                Dim SelectMap As String

                While objReader.EndOfStream = False

                    SelectMap = objReader.ReadLine

                    If Directory.Exists(SelectMap) Then
                        If UCase(SelectMap) = UCase(FavorFolder) Then
                            SelectMap = FavorDir
                        End If
                        ComboBox1.Items.Add(SelectMap)
                        SavedFolderFound = True
                    End If
                End While

                objReader.Close()
            End If

            If CheckComboBox Then
                'At startup, ALT + F8 was pressed
                AddFolder()
            Else


                '--- Herstel de combobox naar de Selectedfolder. ---
                If ComboBox1.Items.Count <= FolderIndex Then
                    ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                Else
                    ComboBox1.SelectedIndex = FolderIndex
                End If
                '---------------------------------------------------

            End If

            ListBox1.Focus()

            'Add the examples folder 
            '--- Create the Examples folder if not exists in C:\Users\{yourname}\AppData\LocalApplicationData
            If SavedFolderFound = False Then
                If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\LyricsTextScroller\Examples") Then
                    ComboBox1.Items.Add(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\LyricsTextScroller\Examples")
                    ComboBox1.SelectedIndex = 0
                End If
            End If

            If ComboBox1.Items.Count > 0 Then
                MapVerwijderenUitDeLijstToolStripMenuItem.Visible = True
            Else
                MapVerwijderenUitDeLijstToolStripMenuItem.Visible = False
            End If

            BackColor = ListBox1.BackColor

            ' A path passed on the command line by the editor replaces the file remembered in the
            ' ini file.
            If OpenedFromEditor Then FileToOpen = CMDLine

            'Bepaal het aantal regels.
            ' The rows are as high as the font, as Windows draws them (Mono keeps the set height).
            ListBox1.ItemHeight = ListBox1.Font.Height
            ' The number of whole rows that fit in one column, for example floor(980 / 26) = 37.
            ' CByte throws above 255 rows.
            ItemsPerColumn = CByte(Math.Floor(ListBox1.ClientSize.Height / ListBox1.ItemHeight))

            ' SelectedFiles.dat holds one "file:topindex" line for each combo box position. A
            ' missing line or a line without a colon throws inside the inner Try, which stops
            ' reading and keeps the entries already filled.
            If File.Exists(UserPath & "\SelectedFiles.dat") Then

                Using selReader As New StreamReader(UserPath & "\SelectedFiles.dat")
                    Try
                        For x As Integer = 0 To ComboBox1.Items.Count - 1


                            ComboboxSelectedFolder(x) = x
                            IniData = selReader.ReadLine
                            Dim temp As String() = IniData.Split(":"c)

                            ComboboxSelectedFile(x) = CInt(Val(temp(0)))
                            ComboboxSelectedTopindex(x) = CInt(Val(temp(1)))
                        Next
                    Catch ex As Exception
                    End Try
                End Using
            End If
            '-------------------------------------------
            If ListBox1.Items.Count > 0 Then

                ' A remembered or passed file is located through CommandText and Setindex.
                ' Otherwise the first entry is selected when nothing is.
                If FileToOpen <> "" Then
                    ListBox1.TopIndex = 0
                    CommandText = FileToOpen
                    Setindex()

                ElseIf ListBox1.SelectedIndex = -1 And ListBox1.Items.Count > 0 Then
                    ListBox1.SelectedIndex = 0
                End If

            Else

                ListBox1.SelectedIndex = -1
            End If


            ListBox1.Focus()
            ' A synthetic left click at the screen centre, at half the title-bar height, falls
            ' between the two Focus calls, so the list box holds focus after the click.
            SetCursorPos(CInt(Screen.PrimaryScreen.Bounds.Width / 2), CInt(TitlebarHeight / 2))
            mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0) ' left down
            mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0) ' left up
            ListBox1.Focus()


            If OpenedFromEditor Then

                ' When opened from the editor, the top index already set in the list replaces the
                ' one read from the ini file.
                TopListItem = ListBox1.TopIndex

            End If

            Try
                If ListBox1.Items.Count > 0 Then

                    ' This works out the screen column and row of the selected item. With
                    ' ColumnInUse 2, TopIndex 0, 37 rows, SelectedIndex 50 and TopListItem 0, the
                    ' column is 2 and the row is 13. That puts X at 640 + 320 on 640-wide columns
                    ' and Y at 14.5 rows below the list top. A negative value makes CByte throw,
                    ' and the cursor then stays put.
                    Dim mouseColumn As Byte = CByte(Math.Floor(ColumnInUse - (ListBox1.TopIndex / ItemsPerColumn)))
                    Dim mouseRow As Byte = CByte(ListBox1.SelectedIndex - TopListItem - ((mouseColumn - 1) * ItemsPerColumn))

                    Dim mouseX As Integer = CInt(ListBox1.ColumnWidth * (mouseColumn - 1) + (ListBox1.ColumnWidth / 2))
                    Dim mouseY As Integer = CInt((mouseRow + 1) * ListBox1.ItemHeight + (ListBox1.ItemHeight / 2) + ListBox1.Top)

                    SetCursorPos(mouseX, mouseY)
                End If

            Catch ex As Exception

            End Try


            ' OpenedFromEditor applies to this load only. Setting TopMost and then clearing it
            ' raises the form above other windows once without keeping it on top.
            OpenedFromEditor = False
            Gordijn.Visible = False
            TopMost = True
            LockWindowUpdate(0)
            TopMost = False


        Catch
            ' The delete has its own Try, so a file that cannot be deleted still leads to the
            ' restart.
            MsgBox("Error in Inifile" & vbCrLf & "Inifile wil be reset to default")
            Try
                If File.Exists(IniFile) Then
                    File.Delete(IniFile)
                End If
            Catch ex As Exception

            End Try


            Application.Restart()
        End Try

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        'Start aan de hand van Listbox1 een muziekbestand.

        If ListBox1.SelectedIndex >= 0 Then

            ' The list shows file names without the .lyr extension. Non-breaking spaces (U+00A0)
            ' in an item are removed before the name is used as a path.
            FileToOpen = LastDir & "\" & ListBox1.Items.Item(ListBox1.SelectedIndex).ToString & ".lyr"
            FileToOpen = FileToOpen.Replace(ChrW(160), "")
            Scroller.StartFromBrowser = True

            LyricsFilesOpener()

        End If

    End Sub


    Private Sub AantalKolommenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AantalKolommenToolStripMenuItem.Click


        TopMost = False
        LockWindowUpdate(Me.Handle)

        ' The input box suggests 3. Cancelling returns an empty string, which fails IsNumeric and
        ' exits with the redraw lock released. The 1 to 250 range keeps the value within a Byte.
        Dim KolomN As String = InputBox(Mnu(20), Mnu(21), 3)

        If Val(KolomN) < 1 Or Val(KolomN) > 250 Or IsNumeric(KolomN) = False Then
            LockWindowUpdate(0)
            Exit Sub
        End If
        AantalKolommen = CByte(Val(KolomN))

        ' The tag and value fields are shared with the other callers of WriteIniFile, so the two
        ' unused fields are blanked first.
        IniMainData = "<Columns>"
        Inidata1 = CStr(AantalKolommen)
        Inidata2 = ""
        Inidata3 = ""

        WriteIniFile()


        If AantalKolommen = 1 Then

            ListBox1.MultiColumn = False

        Else
            ListBox1.MultiColumn = True

        End If


        ' This is the same column layout rule as at load. The height and ItemsPerColumn do not
        ' change here.
        ListBox1.ColumnWidth = CInt(Math.Floor(Screen.PrimaryScreen.Bounds.Width / AantalKolommen))

        'Voorkomt schuine weges afgeknotte Lb2
        ListBox1.Width = ListBox1.ColumnWidth * AantalKolommen
        LockWindowUpdate(0)

    End Sub

    ''' <summary>
    ''' After the font changes, the ini file is rewritten in full. It is moved to a temporary file,
    ''' then every line is copied back except the old &lt;BrowserFont&gt; block, which is replaced.
    ''' If no block is found, a new one is appended.
    ''' </summary>
    Private Sub LettertypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LettertypeToolStripMenuItem.Click


        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            LockWindowUpdate(Me.Handle)
            ListBox1.Font = FontDialog1.Font
            ' The row height follows the new font before ItemsPerColumn is recomputed at the end.
            ListBox1.ItemHeight = ListBox1.Font.Height
            ' A copy, as Mono's FontDialog disposes the font it holds when the next choice replaces it.
            ListBox1.Font = New Font(FontDialog1.Font, FontDialog1.Font.Style)

            ' File.Move throws if the target already exists, so any leftover temporary file is
            ' deleted first.
            If File.Exists(UserPath & "\$$$.$$$") Then
                File.Delete(UserPath & "\$$$.$$$")
            End If
            File.Move(Me.IniFile, UserPath & "\$$$.$$$")

            Dim IniData As String = ""

            Dim objIniReader As New StreamReader(UserPath & "\$$$.$$$", Encoding.UTF8)
            Dim objIniWriter As New StreamWriter(Me.IniFile, False, Encoding.UTF8)

            Dim FontFound As Boolean = False
            Dim FTitle As Boolean = False


            While objIniReader.Peek <> -1

                IniData = objIniReader.ReadLine

                ' The four ReadLine calls skip the old values. FTitle stays True while the last of
                ' them is tested below, so none of the old lines is copied. The next line starting
                ' with "<" clears FTitle and copying resumes.
                If IniData = "<BrowserFont>" Then
                    FontFound = True
                    FTitle = True
                    IniData = objIniReader.ReadLine
                    IniData = objIniReader.ReadLine
                    IniData = objIniReader.ReadLine
                    IniData = objIniReader.ReadLine


                    objIniWriter.WriteLine("<BrowserFont>")
                    objIniWriter.WriteLine(ListBox1.Font.Name)
                    ' The size is written with current-culture formatting, which matches the
                    ' culture-based CDec used when the file is read at load.
                    objIniWriter.WriteLine(ListBox1.Font.Size)
                    If ListBox1.Font.Bold = False Then
                        objIniWriter.WriteLine("Regular")
                    Else
                        objIniWriter.WriteLine("Bold")
                    End If


                    If ListBox1.Font.Italic = False Then
                        objIniWriter.WriteLine("Normal")
                    Else
                        objIniWriter.WriteLine("Italic")
                    End If

                End If

                If InStr(IniData, "<") = 1 Then FTitle = False

                ' Empty lines are dropped from the rewritten file.
                If FTitle = False And IniData <> "" Then
                    objIniWriter.WriteLine(IniData)
                End If
            End While

            If FontFound = False Then
                objIniWriter.WriteLine("<BrowserFont>")
                objIniWriter.WriteLine(ListBox1.Font.Name)
                objIniWriter.WriteLine(ListBox1.Font.Size)
                If ListBox1.Font.Bold = False Then
                    objIniWriter.WriteLine("Regular")
                Else
                    objIniWriter.WriteLine("Bold")
                End If


                If ListBox1.Font.Italic = False Then
                    objIniWriter.WriteLine("Normal")
                Else
                    objIniWriter.WriteLine("Italic")
                End If
            End If

            'finally, close the streamreaders and -writers.

            objIniReader.Close()
            objIniWriter.Close()

            ' The temporary copy is deleted only after both streams are closed.
            File.Delete(UserPath & "\$$$.$$$")

            'Bepaal het aantal regels nu de fontmaat is veranderd.
            ItemsPerColumn = CByte(Math.Floor(ListBox1.ClientSize.Height / ListBox1.ItemHeight))
            LockWindowUpdate(0)

        End If

    End Sub

    Private Sub LyricsFilesOpener()

        ' This is the zero-based column of the selection, for example floor(50 / 37) = 1.
        ColumnAtOpening = CUShort(Math.Floor(ListBox1.SelectedIndex / ItemsPerColumn))

        ZoekenVenster.Close()

        If FileToOpen = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical)
            Exit Sub

        End If

        ' For a file that no longer exists, the list is refreshed through Vernieuwen. If that
        ' throws, the list is emptied instead.
        If Not System.IO.File.Exists(FileToOpen) Then
            MsgBox(FileToOpen & vbCrLf & Mnu(23), MsgBoxStyle.Critical)
            Try
                Vernieuwen()
            Catch ex As Exception
                ListBox1.Items.Clear()
            End Try

            LockWindowUpdate(0)
            Exit Sub
        End If

        'Poll the achtergrondkleur uit de .ini file.
        Dim cR As Byte = 0
        ' The scroller background comes from the <BackColor> tag, which is separate from
        ' <BrowserBackColor>. It defaults to 0,0,50, and each stored line must fit in a Byte.
        Dim cG As Byte = 0
        Dim cB As Byte = 50
        If File.Exists(IniFile) Then

            'Read values from the inifile and assign them
            Dim objIniReader As New StreamReader(IniFile, Encoding.UTF8)

            While objIniReader.Peek <> -1

                Dim Inilezen As String = objIniReader.ReadLine

                If Inilezen = "<BackColor>" Then
                    cR = CByte(objIniReader.ReadLine)
                    cG = CByte(objIniReader.ReadLine)
                    cB = CByte(objIniReader.ReadLine)
                End If
            End While

            objIniReader.Close()
        End If

        'This is - just like me - selected instance of Scroller form.
        Scroller.Surpress = True
        Scroller.BackColor = Color.FromArgb(cR, cG, cB)
        ' The mouse position is handed to the scroller before the cursor moves to 60% of the width
        ' and 20% of the height of this form. The file path goes to the scroller through
        ' CommandText before Show.
        Scroller.MouseBXIn = Cursor.Position.X
        Scroller.MouseBYIn = Cursor.Position.Y
        LockWindowUpdate(Me.Handle)
        Cursor.Position = New Point(CInt(Me.Width * 0.6), CInt(Me.Height * 0.2))
        Scroller.SetMousePointer = False
        Scroller.CommandText = FileToOpen
        LockWindowUpdate(0)

        Scroller.Show()
    End Sub

    Private Sub LettertypeKleur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LettertypeKleur.Click

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            LockWindowUpdate(Me.Handle)

            ListBox1.ForeColor = ColorDialog1.Color
            LockWindowUpdate(0)
            'Schrijf weg in ini file

            IniMainData = "<BrowserForeColor>"
            ' The colour is stored as three decimal byte values, which the load code reads back
            ' with CByte.
            Inidata1 = CStr(ColorDialog1.Color.R)
            Inidata2 = CStr(ColorDialog1.Color.G)
            Inidata3 = CStr(ColorDialog1.Color.B)

            WriteIniFile()

        End If

    End Sub

    Private Sub AchtergrondkleurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AchtergrondkleurToolStripMenuItem.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            LockWindowUpdate(Me.Handle)

            ListBox1.BackColor = ColorDialog1.Color
            Me.BackColor = ListBox1.BackColor
            LockWindowUpdate(0)
            'Schrijf weg in ini file

            IniMainData = "<BrowserBackColor>"
            Inidata1 = CStr(ColorDialog1.Color.R)
            Inidata2 = CStr(ColorDialog1.Color.G)
            Inidata3 = CStr(ColorDialog1.Color.B)

            WriteIniFile()

        End If


    End Sub

    Private Sub StandaardAchergrondKleurToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandaardAchergrondKleurToolStripMenuItem.Click

        LockWindowUpdate(Me.Handle)

        ' These values match the startup default background, so the ini entry and a fresh start
        ' agree.
        ListBox1.BackColor = Color.FromArgb(255, 255, 220)
        Me.BackColor = ListBox1.BackColor
        LockWindowUpdate(0)
        'Schrijf weg in ini file

        IniMainData = "<BrowserBackColor>"
        Inidata1 = "255"
        Inidata2 = "255"
        Inidata3 = "220"

        WriteIniFile()


    End Sub

    Private Sub EditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditorToolStripMenuItem.Click
        ZoekenVenster.Close()

        If ListBox1.SelectedIndex > -1 Then
            FileToOpen = LastDir & "\" & ListBox1.Items(ListBox1.SelectedIndex).ToString & ".lyr"
        Else
            FileToOpen = ""
        End If
        FileToOpen = FileToOpen.Replace(ChrW(160), "")
        Try

            ' All running editor instances are killed first, so only the newly started one shows
            ' the chosen file.
            For Each process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses

                If RunsProgram(process, "LyricsEditor") Then
                    process.Kill()
                End If
            Next process

            If System.IO.File.Exists(Application.StartupPath & "\LyricsEditor.exe") Then

                ' At load, the line after <SelectedFolder> is read as the combo box index.
                IniMainData = "<SelectedFolder>"
                Inidata1 = CStr(ComboBox1.SelectedIndex)
                Inidata2 = CStr(ComboBox1.SelectedItem)
                Inidata3 = ""
                WriteIniFile()

                ' Writing On together with the item and top index makes the next browser load
                ' reopen this file, in the layout that the load code reads.
                IniMainData = "<SelectLastFile>"

                Inidata1 = "On"
                Inidata2 = CStr(ListBox1.SelectedItem)

                Inidata3 = CStr(ListBox1.TopIndex)
                WriteIniFile()


                System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "LyricsEditor.exe"), Path.GetFullPath(FileToOpen))

            Else
                MsgBox("LyricsEditor.exe " & Mnu(23))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Whether p runs the program Name: by its process name on Windows, and under Mono, where every
    ''' program's process is named after mono, by the exe on its command line (/proc/id/cmdline).
    ''' </summary>
    Private Function RunsProgram(ByVal p As Process, ByVal Name As String) As Boolean
        Try
            ' OrElse skips the /proc read when the process name already matches. On systems
            ' without /proc, or for a process that has exited or cannot be read, the read throws
            ' and the result is False.
            Return p.ProcessName.Equals(Name) OrElse File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) Path.GetFileName(a) = Name & ".exe")
        Catch
            Return False
        End Try
    End Function

    Private Sub ReaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReaderToolStripMenuItem.Click
        Try
            ' This uses the same path rule as the double-click, but it leaves
            ' Scroller.StartFromBrowser unchanged. Any exception is reported with the Mnu(17)
            ' message.
            If ListBox1.SelectedIndex > -1 Then
                FileToOpen = LastDir & "\" & ListBox1.Items(ListBox1.SelectedIndex).ToString & ".lyr"
            Else
                FileToOpen = ""
            End If
            FileToOpen = FileToOpen.Replace(ChrW(160), "")
            LyricsFilesOpener()

        Catch
            MsgBox(Mnu(17), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub OpenMetEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMetEditorToolStripMenuItem.Click
        Try
            ' With no selection, Items(-1) throws and the Catch shows the Mnu(17) message. The
            ' file's existence is checked before any editor instance is killed. Unlike
            ' EditorToolStripMenuItem_Click, this path writes nothing to the ini file.
            FileToOpen = LastDir & "\" & ListBox1.Items(ListBox1.SelectedIndex).ToString & ".lyr"
            FileToOpen = FileToOpen.Replace(ChrW(160), "")

            If Not System.IO.File.Exists(FileToOpen) Then

                MsgBox(FileToOpen & vbCrLf & Mnu(23), MsgBoxStyle.Critical)

                Exit Sub
            End If
            For Each process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                If RunsProgram(process, "LyricsEditor") Then
                    process.Kill()
                End If
            Next process
            If System.IO.File.Exists(Application.StartupPath & "\LyricsEditor.exe") Then
                System.Diagnostics.Process.Start(Path.Combine(Application.StartupPath, "LyricsEditor.exe"), Path.GetFullPath(FileToOpen))
            Else
                MsgBox("LyricsEditor.exe " & Mnu(23))
            End If
        Catch
            MsgBox(Mnu(17), MsgBoxStyle.Critical)

        End Try

    End Sub

End Class
