Imports System.Reflection
Imports LyricsTextScroller

' The Browser's jobs through the real Browser as LyricsTextScroller starts it: each scenario runs
' in a process of its own from the programs' folder (RunScenario, StartLyricsTextScroller), with
' the menu items the user clicks; its dialogs are answered from the test (Answer, and Pick for the
' folder, colour and font dialogs). A second scenario of a test is a restart.
Public Class BrowserTests
    ''' <summary>
    ''' Every list item the tests expect is this no-break space followed by the file name without
    ''' its extension. The favourites entry of the folder box joins its two words with it.
    ''' </summary>
    Private Shared ReadOnly Nbsp As String = ChrW(160)

    ''' <summary>
    ''' NewDataFolder gives each test fresh data, so Maps.ini starts absent; RunScenarios runs the
    ''' two scenarios one after the other, so the second sees, as a restart, the files the first
    ''' left behind.
    ''' </summary>
    <Fact>
    Public Sub AddedFoldersListTheirLyricsStayAfterRestartAndRemoveRewritesMapsIni()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(AddTwoFolders), NameOf(RemoveOneFolder))
    End Sub

    Public Shared Sub AddTwoFolders()
        Dim browser = StartBrowser()
        ' The list is expected to show only the two .lyr files, in name order although b was
        ' written before a. c.txt and d.lyrx stay out; d.lyrx's extension merely starts with lyr.
        Dim first = Folder("b.lyr", "a.lyr", "c.txt", "d.lyrx")
        Dim second = Folder("x.lyr")
        Add(browser, first)
        Assert.Equal({Nbsp & "a", Nbsp & "b"}, Items(browser))
        ' Adding the same folder a second time must not give Maps.ini a second line, as the
        ' two-line check below shows.
        Add(browser, first)
        Add(browser, second)
        ' After each add the list shows the folder just added, here the single lyric of second.
        Assert.Equal({Nbsp & "x"}, Items(browser))
        ' Maps.ini holds one folder path per line, in the order the folders were added.
        Assert.Equal({first, second}, File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini")))
        ' Exiting through the menu item lets the Browser write its files before the process ends,
        ' and the restart scenario reads those files.
        browser.AfsluitenToolStripMenuItem.PerformClick()
    End Sub

    Public Shared Sub RemoveOneFolder()
        ' Read before the Browser starts, so the expectations come from what the first scenario
        ' left and not from anything this start writes.
        Dim maps = File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini"))
        Dim browser = StartBrowser()
        Assert.Equal(maps, browser.ComboBox1.Items.Cast(Of String)())
        ' On restart the folder added last is the one shown, with its single lyric.
        Assert.Equal(maps(1), browser.ComboBox1.SelectedItem)
        Assert.Equal({Nbsp & "x"}, Items(browser))
        ' The answer is queued before the click, because the confirmation box is modal and the
        ' click returns only once it has been answered.
        Answer("Yes")
        browser.MapVerwijderenUitDeLijstToolStripMenuItem.PerformClick()
        ' The question names the folder on its own line first.
        Assert.Equal({maps(1) & vbNewLine & "Remove folder from the list?"}, Seen)
        ' Removal rewrites Maps.ini with the remaining folder only, and the list falls back to
        ' that folder's lyrics.
        Assert.Equal({maps(0)}, File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini")))
        Assert.Equal({Nbsp & "a", Nbsp & "b"}, Items(browser))
    End Sub

    <Fact>
    Public Sub LyricOpensInTheScrollerByDoubleClickEnterMenuAndContextMenu()
        NewDataFolder()
        ' A single scenario, run in its own process like the others, where the Browser is started
        ' as the program starts it.
        RunScenarios(GetType(BrowserTests), NameOf(OpenInTheScroller))
    End Sub

    Public Shared Sub OpenInTheScroller()
        Dim browser = StartBrowser()
        ' The scroller's text is later checked for a line that WriteLyric put in Song.lyr; adding
        ' its folder makes that lyric the only item, row 0.
        Add(browser, Path.GetDirectoryName(WriteLyric("Song.lyr")))
        SelectRows(browser, 0)
        ' Scroller is the project's default form instance, read again after each close.
        Dim scroller = Global.LyricsTextScroller.My.MyProject.Forms.Scroller
        ' These are the four ways a user opens a lyric. The first two are a double-click and Enter
        ' on the list, raised through its protected handlers; the others are the two menu items.
        Dim ways As Action() = {Sub() Raise(browser.ListBox1, "OnDoubleClick", EventArgs.Empty),
            Sub() Raise(browser.ListBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter)),
            AddressOf browser.ReaderToolStripMenuItem.PerformClick, AddressOf browser.OpenMetReaderToolStripMenuItem.PerformClick}
        ' Each way must show the scroller in place of the Browser, and closing the scroller must
        ' bring the Browser back, so every way starts from the same state.
        For Each way In ways
            way()
            Assert.True(scroller.Visible)
            Assert.False(browser.Visible)
            Assert.Contains("Here comes line 1 of the song", scroller.RichTextBox1.Text)
            scroller.Close()
            Assert.True(browser.Visible)
            ' Closing disposes the default instance, and My.Forms hands out a new one when read
            ' after that, so the next way is checked against the form it actually shows.
            scroller = Global.LyricsTextScroller.My.MyProject.Forms.Scroller
        Next
    End Sub

    ''' <summary>From a programs' folder whose LyricsEditor.exe writes its command line to editor.txt
    ''' and stays, as the editor does.</summary>
    <Fact>
    Public Sub LyricOpensInTheEditorOfTheProgramsFolder()
        ' The programs folder lies inside the fresh data folder, so each run has one of its own.
        Dim data = NewDataFolder()
        Dim programs = Directory.CreateDirectory(Path.Combine(data, "programs")).FullName
        ' The interop assembly is copied from the programs folder, because the Browser is started
        ' from this folder instead.
        File.Copy(Path.Combine(ProgramsFolder(), "Interop.WMPLib.dll"), Path.Combine(programs, "Interop.WMPLib.dll"))
        ' A shell script named LyricsEditor.exe appends all its arguments as one line to
        ' editor.txt in XDG_DATA_HOME and discards its error output. It then sleeps ten seconds,
        ' so it is still running when the second start comes.
        File.WriteAllText(Path.Combine(programs, "LyricsEditor.exe"), "#!/bin/sh" & vbLf & "exec 2>/dev/null; printf '%s\n' ""$*"" >> ""$XDG_DATA_HOME/editor.txt""; sleep 10" & vbLf)
        ' The script must be executable to be started by name, and waiting for chmod keeps the
        ' scenario from starting before the mode is set.
        Process.Start("chmod", "+x " & Path.Combine(programs, "LyricsEditor.exe")).WaitForExit()
        ' RunScenario is given the method itself rather than its name, together with the folder to
        ' start from.
        RunScenario(programs, GetType(BrowserTests).GetMethod(NameOf(OpenInTheEditor)))
    End Sub

    Public Shared Sub OpenInTheEditor()
        Dim browser = StartBrowser()
        Dim lyrics = Folder("a.lyr", "b.lyr")
        Add(browser, lyrics)
        ' Row 1 is b, the lyric both starts must pass on.
        SelectRows(browser, 1)
        Dim editor = Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "editor.txt")
        browser.OpenMetEditorToolStripMenuItem.PerformClick()
        ' The editor is a separate process, so the test waits until the file appears rather than
        ' checking right after the click.
        WaitFor(Function() File.Exists(editor))
        browser.EditorToolStripMenuItem.PerformClick()
        ' Two lines mean that the second start, through the other menu item, has run its script as
        ' well.
        WaitFor(Function() File.ReadAllLines(editor).Length = 2)
        ' The second start has ended the first editor.
        Assert.Equal(1, Running(Path.Combine(Application.StartupPath, "LyricsEditor.exe")))
        ' Each start received the full path of the selected lyric as its only argument.
        Assert.Equal({Path.Combine(lyrics, "b.lyr"), Path.Combine(lyrics, "b.lyr")}, File.ReadAllLines(editor))
        ' The ini now holds exactly these seven lines, which include the selected folder and the
        ' selected item, as the Browser writes them.
        Assert.Equal({"<SelectedFolder>", "0", lyrics, "<SelectLastFile>", "On", Nbsp & "b", "0"}, Ini())
    End Sub

    <Fact>
    Public Sub DeleteAndRenameChangeTheFilesAndRenameTakesTheAudioPair()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(DeleteAndRename))
    End Sub

    Public Shared Sub DeleteAndRename()
        Dim browser = StartBrowser()
        ' a.mp3 lies in the folder but is not listed, as the list holds lyrics only.
        Dim lyrics = Folder("a.lyr", "b.lyr", "c.lyr", "d.lyr", "a.mp3")
        Add(browser, lyrics)
        ' AudioFiles.dat pairs a.lyr with a.mp3. The lyric path is joined with a backslash, the
        ' form in which the rename check below expects the Browser to write it back.
        Audio(lyrics & "\a.lyr", Path.Combine(lyrics, "a.mp3"))
        ' With no rows selected, deleting must only report that nothing is selected, which OK
        ' answers.
        SelectRows(browser)
        Answer("OK")
        browser.BestandWissenToolStripMenuItem.PerformClick()
        Assert.Equal({"No file selected"}, Seen)
        SelectRows(browser, 1)
        ' Answering No must leave the file on disk.
        Answer("No")
        browser.BestandWissenToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(Path.Combine(lyrics, "b.lyr")))
        ' The same delete, now confirmed; the check expects this click's question as the only
        ' message.
        Answer("Yes")
        browser.BestandWissenToolStripMenuItem.PerformClick()
        Assert.Equal({vbNewLine & "Delete file?"}, Seen)
        Assert.Equal({Nbsp & "a", Nbsp & "c", Nbsp & "d"}, Items(browser))
        ' After b went, rows 1 and 2 are c and d; the item for several files asks one question for
        ' all of them.
        SelectRows(browser, 1, 2)
        Answer("Yes")
        browser.BestandWissenToolStripMenuItem1.PerformClick()
        Assert.Equal({"Delete all selected files?"}, Seen)
        ' Only a.lyr and its unlisted audio file remain on disk.
        Assert.Equal({"a.lyr", "a.mp3"}, Directory.GetFiles(lyrics).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        SelectRows(browser, 0)
        ' The three answers come in turn: the rename box gets x:y, OK closes the refusal, and the
        ' second rename box gets Song.LYR.
        Answer("OK|x:y", "OK", "OK|Song.LYR")
        browser.HernoemenToolStripMenuItem.PerformClick()
        ' Seen holds just the refusal of x:y; the input boxes, answered with OK and a text, do not
        ' appear in it.
        Assert.Equal({"\ / : * ? "" < > | These characters are not allowed in filenames"}, Seen)
        Assert.Equal({Nbsp & "Song"}, Items(browser))
        ' Song.LYR was typed, yet the file is Song.lyr, and its content shows it is the renamed
        ' a.lyr.
        Assert.Equal("a.lyr", File.ReadAllText(Path.Combine(lyrics, "Song.lyr")))
        ' The rename rewrote the lyric line of the audio pair to the new name, still in the
        ' backslash form.
        Assert.Equal({lyrics & "\Song.lyr", Path.Combine(lyrics, "a.mp3")}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
    End Sub

    <Fact>
    Public Sub CopyAndMoveToAListedFolderTakeTheAudioPairs()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(CopyAndMove))
    End Sub

    Public Shared Sub CopyAndMove()
        Dim browser = StartBrowser()
        ' a.mp3 is the audio half of a pair and never a list item.
        Dim source = Folder("a.lyr", "b.lyr", "c.lyr", "a.mp3")
        Dim copies = Folder("c.lyr")
        Dim moved = Folder()
        ' The order of adding puts copies at index 0 and moved at index 1, and leaves source shown
        ' with a, b and c.
        Add(browser, copies)
        Add(browser, moved)
        Add(browser, source)
        Audio(source & "\a.lyr", Path.Combine(source, "a.mp3"))
        ' Rows 0 and 1 are a and b.
        SelectRows(browser, 0, 1)
        ' The target folder already holds c.lyr; only a and b are copied, so no overwrite question
        ' comes.
        Choose(browser.BestandKopierenNaarToolStripMenuItem, copies)
        Assert.Equal({"a.lyr", "b.lyr", "c.lyr"}, Directory.GetFiles(copies).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' The move takes the same selection to moved, and the list loses a and b.
        Choose(browser.BestandVerplaatsenNaarToolStripMenuItem1, moved)
        Assert.Equal({"a.lyr", "b.lyr"}, Directory.GetFiles(moved).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal({Nbsp & "c"}, Items(browser))
        ' AudioFiles.dat is expected to hold the copy's pair and the moved lyric's pair, both
        ' still naming the audio file in source. No line is left for the lyric in source.
        Assert.Equal({copies & "\a.lyr", Path.Combine(source, "a.mp3"), moved & "\a.lyr", Path.Combine(source, "a.mp3")}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")))
        SelectRows(browser, 0)
        Answer("No")
        ' The context menu's copy item, whose menu Choose shows at the screen origin, copies c
        ' onto the existing c.lyr in copies.
        Choose(browser.BestandKopierenNaarMenuItem, copies)
        ' The question gives the existing target's path on a second line, and the queued No
        ' answers it.
        Assert.Equal({"File already exists, overwrite?" & vbNewLine & copies & "\c.lyr"}, Seen)
        Assert.Equal("c.lyr", File.ReadAllText(Path.Combine(copies, "c.lyr")))
    End Sub

    <Fact>
    Public Sub ClipboardCopyAndCutOfSeveralFilesPasteIntoTheShownFolder()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(CopyCutAndPaste))
    End Sub

    Public Shared Sub CopyCutAndPaste()
        Dim browser = StartBrowser()
        Dim source = Folder("a.lyr", "b.lyr", "c.lyr", "d.lyr")
        Dim target = Folder()
        ' target is added first and so sits at index 0 of the folder box, with source at index 1.
        Add(browser, target)
        Add(browser, source)
        SelectRows(browser, 0, 1)
        ' Copy puts a and b on the clipboard; switching the folder box to target and pasting
        ' copies them there.
        browser.BestandKopierenToolStripMenuItem.PerformClick()
        browser.ComboBox1.SelectedIndex = 0
        browser.BestandPlakkenToolStripMenuItem.PerformClick()
        Assert.Equal({Nbsp & "a", Nbsp & "b"}, Items(browser))
        browser.ComboBox1.SelectedIndex = 1
        SelectRows(browser, 2, 3)
        ' A cut followed by a paste in target must move c and d: target ends with all four files
        ' and source keeps only a and b.
        browser.KnippenToolStripMenuItem.PerformClick()
        browser.ComboBox1.SelectedIndex = 0
        browser.BestandPlakkenToolStripMenuItem1.PerformClick()
        Assert.Equal({Nbsp & "a", Nbsp & "b", Nbsp & "c", Nbsp & "d"}, Items(browser))
        Assert.Equal({"a.lyr", "b.lyr"}, Directory.GetFiles(source).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' Ctrl+A, and the key press that follows it unless it is suppressed.
        Dim ctrlA As New KeyEventArgs(Keys.Control Or Keys.A)
        ' Ctrl+A is raised as a key down. When the handler does not suppress the key press, the
        ' control character that Ctrl+A types follows, as it would from a keyboard.
        Raise(browser.ListBox1, "OnKeyDown", ctrlA)
        If Not ctrlA.SuppressKeyPress Then Raise(browser.ListBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(1)))
        ' All four items of target are selected.
        Assert.Equal(4, browser.ListBox1.SelectedItems.Count)
        ' Three files put on the clipboard by another program, as a file manager does.
        Dim outside = Folder("e.lyr", "f.lyr", "g.lyr")
        ' The clipboard gets full paths in the FileDrop format rather than data from the Browser's
        ' own copy item.
        Clipboard.SetDataObject(New DataObject(DataFormats.FileDrop, {"e.lyr", "f.lyr", "g.lyr"}.Select(Function(n) Path.Combine(outside, n)).ToArray()))
        browser.BestandPlakkenToolStripMenuItem.PerformClick()
        Assert.Equal({Nbsp & "a", Nbsp & "b", Nbsp & "c", Nbsp & "d", Nbsp & "e", Nbsp & "f", Nbsp & "g"}, Items(browser))
        ' After pasting, only the pasted files are selected.
        Assert.Equal({Nbsp & "e", Nbsp & "f", Nbsp & "g"}, browser.ListBox1.SelectedItems.Cast(Of String)())
        ' A file pasted into its own folder stays as it is, without an overwrite question.
        SelectRows(browser, 0)
        browser.BestandKopierenToolStripMenuItem.PerformClick()
        Answer("Yes")
        ' Yes is queued so that a question, had one come, could not block; the empty Seen shows
        ' that none came, and the file's content is unchanged.
        browser.BestandPlakkenToolStripMenuItem.PerformClick()
        Assert.Empty(Seen)
        Assert.Equal("a.lyr", File.ReadAllText(Path.Combine(target, "a.lyr")))
    End Sub

    ''' <summary>The favourites folder lies in My Documents, which is HOME under Mono.</summary>
    <Fact>
    Public Sub FavouritesTakeTheAudioPairsAndStayAfterRestart()
        ' HOME is set in this process and restored in Finally. The scenario processes started in
        ' between inherit the new value, and later tests get the old one back.
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Environment.SetEnvironmentVariable("HOME", NewDataFolder())
        Try
            RunScenarios(GetType(BrowserTests), NameOf(AddToFavourites), NameOf(FavouritesAfterRestart))
        Finally
            Environment.SetEnvironmentVariable("HOME", home)
        End Try
    End Sub

    Public Shared Sub AddToFavourites()
        Dim browser = StartBrowser()
        Dim source = Folder("a.lyr", "b.lyr", "c.lyr", "a.mp3", "b.wav")
        Add(browser, source)
        ' Two pairs, a.lyr with a.mp3 and b.lyr with b.wav, make the four lines that Skip(4)
        ' passes over below.
        Audio(source & "\a.lyr", Path.Combine(source, "a.mp3"), source & "\b.lyr", Path.Combine(source, "b.wav"))
        SelectRows(browser, 0, 1)
        ' Adding a and b to favourites copies them into the favourites folder under HOME.
        browser.ToevoegenAanFavorietenToolStripMenuItem.PerformClick()
        ' The path is built with backslashes, and this same string must match the lines in
        ' AudioFiles.dat and in Maps.ini.
        Dim favourites = Environment.GetEnvironmentVariable("HOME") & "\LyricTextScroller\Favorites"
        Assert.Equal({"a.lyr", "b.lyr"}, Directory.GetFiles(favourites).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' The favourites copies follow the four original lines as new pairs, still pointing at the
        ' audio files in source.
        Assert.Equal({favourites & "\a.lyr", Path.Combine(source, "a.mp3"), favourites & "\b.lyr", Path.Combine(source, "b.wav")}, File.ReadAllLines(Path.Combine(UserMap(), "AudioFiles.dat")).Skip(4))
        Dim other = Folder("z.lyr")
        Add(browser, other)
        ' The folder box shows the favourites folder by its display name while Maps.ini keeps its
        ' path. It sits between source and the folder added after it.
        Assert.Equal({source, "My" & Nbsp & "Favorites", other}, browser.ComboBox1.Items.Cast(Of String)())
        Assert.Equal({source, favourites, other}, File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini")))
        browser.AfsluitenToolStripMenuItem.PerformClick()
    End Sub

    Public Shared Sub FavouritesAfterRestart()
        Dim browser = StartBrowser()
        ' Index 1 is the favourites entry, in the order Maps.ini gives.
        browser.ComboBox1.SelectedIndex = 1
        Assert.Equal("My" & Nbsp & "Favorites", browser.ComboBox1.SelectedItem)
        Assert.Equal({Nbsp & "a", Nbsp & "b"}, Items(browser))
        ' The add-to-favourites item is hidden while the favourites folder itself is shown.
        Assert.False(browser.ToevoegenAanFavorietenToolStripMenuItem.Visible)
    End Sub

    <Fact>
    Public Sub SaveAsCopiesOrMovesToTheChosenFileAndListsItsFolderButNotWhenCancelled()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(SaveAs))
    End Sub

    Public Shared Sub SaveAs()
        Dim browser = StartBrowser()
        Dim source = Folder("a.lyr", "b.lyr")
        Dim target = Folder()
        Add(browser, source)
        SelectRows(browser, 0)
        ' Cancelling the save dialog must change neither Maps.ini nor the ini.
        Answer("Cancel")
        browser.OpslaanAlsToolStripMenuItem.PerformClick()
        Assert.Equal({source}, File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini")))
        Assert.DoesNotContain("<LastSaveFolder>", Ini())
        Answer("Save|" & Path.Combine(target, "copy.lyr"))
        ' Copy to another folder opens the save dialog. Answering with a file name writes a copy
        ' under that name and lists its folder.
        browser.KopierenNaarAndereMapToolStripMenuItem.PerformClick()
        Assert.Equal("a.lyr", File.ReadAllText(Path.Combine(target, "copy.lyr")))
        Assert.Equal({source, target}, File.ReadAllLines(Path.Combine(UserMap(), "Maps.ini")))
        ' The value of an ini setting is the line after its tag, found here by skipping to the tag
        ' and taking the next line.
        Assert.Equal(target, Ini().SkipWhile(Function(line) line <> "<LastSaveFolder>").ElementAt(1))
        SelectRows(browser, 1)
        Dim other = Folder()
        Answer("Save|" & Path.Combine(other, "moved.lyr"))
        ' "Select a folder" is the move submenu entry that opens the save dialog; the moved lyric
        ' then leaves the list.
        Choose(browser.BestandVerplaatsenNaarToolStripMenuItem1, "Select a folder")
        Assert.Equal("b.lyr", File.ReadAllText(Path.Combine(other, "moved.lyr")))
        Assert.Equal(other, Ini().SkipWhile(Function(line) line <> "<LastSaveFolder>").ElementAt(1))
        Assert.Equal({Nbsp & "a"}, Items(browser))
        ' The file itself chosen as the target, and the overwrite confirmed: it stays as it is.
        SelectRows(browser, 0)
        Answer("Save|" & Path.Combine(source, "a.lyr"))
        ' Confirm must be armed before the click, because the save dialog's overwrite question
        ' opens while Answer's timer is still inside the dialog's button click.
        Confirm()
        browser.KopierenNaarAndereMapToolStripMenuItem.PerformClick()
        ' Copying a file onto itself leaves its content as it was.
        Assert.Equal("a.lyr", File.ReadAllText(Path.Combine(source, "a.lyr")))
        Answer("Save|" & Path.Combine(source, "a.lyr"))
        Confirm()
        ' Moving a file onto itself keeps both the file and its list item.
        Choose(browser.BestandVerplaatsenNaarToolStripMenuItem1, "Select a folder")
        Assert.Equal("a.lyr", File.ReadAllText(Path.Combine(source, "a.lyr")))
        Assert.Equal({Nbsp & "a"}, Items(browser))
    End Sub

    <Fact>
    Public Sub MouseWheelMovesTheSelectionAlsoWhenItIsScrolledOutOfView()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(Wheel))
    End Sub

    Public Shared Sub Wheel()
        Dim browser = StartBrowser()
        ' 300 lyrics named 100 to 399 give the list enough rows to scroll.
        Add(browser, Folder(Enumerable.Range(100, 300).Select(Function(i) i & ".lyr").ToArray()))
        SelectRows(browser, 0)
        ' A wheel step down as Mono sends it, with plain MouseEventArgs, after a pause: one item.
        Threading.Thread.Sleep(200)
        ' DoEvents handles the messages queued during the pause before the wheel event is raised.
        Application.DoEvents()
        ' A delta of -120 is one notch towards the end of the list, which moves the selection from
        ' row 0 to row 1.
        Raise(browser.ListBox1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Assert.Equal(1, browser.ListBox1.SelectedIndex)
        ' The selection scrolled out of view to the left, then a wheel step up as Windows sends it.
        SelectRows(browser, 0)
        ' A top index of 200 puts row 0 far out of view.
        browser.ListBox1.TopIndex = 200
        Dim up As New HandledMouseEventArgs(MouseButtons.None, 0, 0, 0, 120)
        Raise(browser.ListBox1, "OnMouseWheel", up)
        ' With HandledMouseEventArgs the Browser marks the wheel as handled, and the selection
        ' ends at row 0 even though the list showed rows from 200 on.
        Assert.True(up.Handled)
        Assert.Equal(0, browser.ListBox1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBackAfterRestart()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(ChangeSettings), NameOf(SettingsAfterRestart))
    End Sub

    Public Shared Sub ChangeSettings()
        Dim browser = StartBrowser()
        Add(browser, Folder("a.lyr", "b.lyr"))
        ' Answering 0 in the input box turns on multi-column display, and answering 1 turns it off
        ' again.
        Answer("OK|0")
        browser.AantalKolommenToolStripMenuItem.PerformClick()
        Assert.True(browser.ListBox1.MultiColumn)
        Answer("OK|1")
        browser.AantalKolommenToolStripMenuItem.PerformClick()
        Assert.False(browser.ListBox1.MultiColumn)
        ' The chosen font must also set the item height to the font's line height.
        Pick(New Font("LyricsText 2", 20, FontStyle.Bold))
        browser.LettertypeToolStripMenuItem.PerformClick()
        Assert.Equal(browser.ListBox1.Font.Height, browser.ListBox1.ItemHeight)
        ' The first picked colour goes to the text and the second to the background; both are
        ' checked after the restart.
        Pick(Color.FromArgb(1, 2, 3))
        browser.LettertypeKleur.PerformClick()
        Pick(Color.FromArgb(4, 5, 6))
        browser.AchtergrondkleurToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(4, 5, 6), browser.BackColor)
        SelectRows(browser, 1)
        ' Clicking Off with row 1 selected is expected to make the restart select row 0 and write
        ' no SelectedFiles.dat.
        browser.UitToolStripMenuItem.PerformClick()
        browser.DeutschToolStripMenuItem.PerformClick()
        ' German changes the two menu texts. Dutch, chosen last, is the language the restart must
        ' start in.
        Assert.Equal({"Auf", "Aus"}, {browser.AanToolStripMenuItem.Text, browser.UitToolStripMenuItem.Text})
        browser.NederlandsToolStripMenuItem.PerformClick()
        Assert.Equal("Map", browser.MapToolStripMenuItem.Text)
        ' The settings reach the restart only through what this exit writes.
        browser.AfsluitenToolStripMenuItem.PerformClick()
    End Sub

    Public Shared Sub SettingsAfterRestart()
        Dim browser = StartBrowser()
        Assert.False(browser.ListBox1.MultiColumn)
        ' The font's name, size and boldness are compared as strings in one assertion.
        Assert.Equal({"LyricsText 2", "20", "True"}, {browser.ListBox1.Font.Name, CStr(browser.ListBox1.Font.Size), CStr(browser.ListBox1.Font.Bold)})
        Assert.Equal(browser.ListBox1.Font.Height, browser.ListBox1.ItemHeight)
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), browser.ListBox1.ForeColor.ToArgb())
        Assert.Equal(Color.FromArgb(4, 5, 6).ToArgb(), browser.ListBox1.BackColor.ToArgb())
        Assert.Equal("Map", browser.MapToolStripMenuItem.Text)
        Assert.Equal(0, browser.ListBox1.SelectedIndex)
        Assert.False(File.Exists(Path.Combine(UserMap(), "SelectedFiles.dat")))
        ' Standard background restores the fixed pale yellow checked below.
        browser.StandaardAchergrondKleurToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(255, 255, 220).ToArgb(), browser.ListBox1.BackColor.ToArgb())
        Answer("OK")
        browser.HelpToolStripMenuItem.PerformClick()
        ' The help message is in Dutch, the language kept from the first scenario.
        Assert.Equal({"Help-Nld.chm niet gevonden"}, Seen)
    End Sub

    <Fact>
    Public Sub ExitKeepsEachFoldersSelectionAndTheRestartSelectsTheLastFile()
        NewDataFolder()
        RunScenarios(GetType(BrowserTests), NameOf(SelectAndExit), NameOf(SelectedAfterRestart))
    End Sub

    Public Shared Sub SelectAndExit()
        Dim browser = StartBrowser()
        Add(browser, Folder("a.lyr", "b.lyr", "c.lyr"))
        Add(browser, Folder("x.lyr", "y.lyr"))
        ' Row 1 of the second folder is y.
        SelectRows(browser, 1)
        ' The folder box is clicked before the folder is switched, as a user's click does; the
        ' restart expects y still selected in that folder.
        Raise(browser.ComboBox1, "OnClick", EventArgs.Empty)
        browser.ComboBox1.SelectedIndex = 0
        ' Row 2 of the first folder is c, the file the restart must select.
        SelectRows(browser, 2)
        browser.AfsluitenToolStripMenuItem.PerformClick()
        ' SelectedFiles.dat holds one line per listed folder.
        Assert.Equal({"0:0", "1:0"}, File.ReadAllLines(Path.Combine(UserMap(), "SelectedFiles.dat")))
        ' The ini names c as the last selected item, with SelectLastFile on.
        Assert.Equal({"<SelectedFolder>", "0", "*", "<SelectLastFile>", "On", Nbsp & "c", "0"}, Ini())
    End Sub

    Public Shared Sub SelectedAfterRestart()
        Dim browser = StartBrowser()
        ' The first folder, which was shown at exit, comes back with c selected.
        Assert.Equal(Nbsp & "c", browser.ListBox1.SelectedItem)
        Raise(browser.ComboBox1, "OnClick", EventArgs.Empty)
        browser.ComboBox1.SelectedIndex = 1
        ' The other folder brings back its own selection.
        Assert.Equal(Nbsp & "y", browser.ListBox1.SelectedItem)
    End Sub

    ''' <summary>Adds folder to the Browser's list as the user does (Folder, Add folder).</summary>
    Private Shared Sub Add(browser As Browser, folder As String)
        ' Pick must be armed before the click opens the folder dialog, since the dialog is modal
        ' and the click returns only once it is closed.
        Pick(folder)
        browser.OpenMapToolStripMenuItem.PerformClick()
    End Sub

    Private Shared Function Items(browser As Browser) As IEnumerable(Of String)
        ' The items are strings, which is how every assertion compares them.
        Return browser.ListBox1.Items.Cast(Of String)()
    End Function

    ''' <summary>Selects the given rows of the list as the user's clicks with Ctrl do.</summary>
    Private Shared Sub SelectRows(browser As Browser, ParamArray rows() As Integer)
        ' Clearing first makes the selection exactly the given rows, and no rows leave nothing
        ' selected.
        browser.ListBox1.ClearSelected()
        For Each row In rows
            browser.ListBox1.SetSelected(row, True)
        Next
    End Sub

    ''' <summary>A new temporary folder holding the named files (each holding its name).</summary>
    Private Shared Function Folder(ParamArray names() As String) As String
        ' A GUID in the name keeps every folder apart, also between scenarios and tests.
        Dim made = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "browser-" & Guid.NewGuid().ToString("N"))).FullName
        For Each name In names
            ' Each file's content is its own name, which lets the content checks tell which file
            ' ended up where.
            File.WriteAllText(Path.Combine(made, name), name)
        Next
        Return made
    End Function

    ''' <summary>Opens the menu of a copy or move item, hovers over the item, which fills its folder list, and clicks the
    ''' entry named target.</summary>
    Private Shared Sub Choose(item As ToolStripMenuItem, target As String)
        ' An item without an owner item sits directly on a context menu, which is shown at the
        ' screen origin. Otherwise the parent menu item's drop-down is opened, so the item is on
        ' screen.
        If item.OwnerItem Is Nothing Then DirectCast(item.Owner, ContextMenuStrip).Show(Point.Empty) Else DirectCast(item.OwnerItem, ToolStripMenuItem).ShowDropDown()
        ' Hovering fills the item's drop-down with the listed folders; without it there are no
        ' entries to click.
        Raise(item, "OnMouseEnter", EventArgs.Empty)
        ' First throws when no entry has the target's text, so a missing folder entry fails the
        ' test.
        item.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = target).PerformClick()
    End Sub

    ''' <summary>Raises a control's event as the user's mouse or keyboard would.</summary>
    Private Shared Sub Raise(control As Object, handler As String, e As EventArgs)
        ' The protected handler is looked up by name and by the runtime type of e, then invoked as
        ' the control's own input would invoke it.
        control.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    Private Shared Function Ini() As String()
        Return File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"))
    End Function

    ''' <summary>Writes AudioFiles.dat: lyric and audio file in turn.</summary>
    Private Shared Sub Audio(ParamArray lines() As String)
        ' AudioFiles.dat is overwritten, so each call sets the whole file.
        File.WriteAllLines(Path.Combine(UserMap(), "AudioFiles.dat"), lines)
    End Sub

    ''' <summary>Clicks OK in the coming message box that a dialog's own button opens, such as the
    ''' save dialog's overwrite question (Answer's timer waits in that button's click meanwhile).</summary>
    Private Shared Sub Confirm()
        ' The timer ticks on the UI thread while the modal loops run, every 50 milliseconds, until
        ' the box appears.
        Dim confirming As New Timer With {.Interval = 50}
        AddHandler confirming.Tick,
            Sub()
                ' The message box is told apart from other modal forms by a non-public field named
                ' msgbox_text, and the last such open form is the newest one.
                Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing)
                If box Is Nothing Then Return
                ' The timer is disposed on the first find, so it clicks only one box.
                confirming.Dispose()
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub
        confirming.Start()
    End Sub

    ''' <summary>Answers the coming folder, colour or font dialog with value as the user's choice
    ''' (the dialog's SelectedPath, Color or Font) and OK.</summary>
    Private Shared Sub Pick(value As Object)
        Answer()
        Dim hidden = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim picking As New Timer With {.Interval = 50}
        AddHandler picking.Tick,
            Sub()
                ' The newest modal, visible form is taken as the dialog.
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                picking.Dispose()
                ' The dialog form's non-public owner field holds the dialog component whose value
                ' is set.
                Dim owner = dialog.GetType().GetField("owner", hidden).GetValue(dialog)
                ' A folder dialog gets its private selectedPath field set and is closed through
                ' its DialogResult.
                If TypeOf owner Is FolderBrowserDialog Then
                    owner.GetType().GetField("selectedPath", hidden).SetValue(owner, value)
                    dialog.DialogResult = DialogResult.OK
                Else
                    ' For the other dialogs the value's type decides: a Font sets the Font
                    ' property and any other value sets Color. The OK button then closes the
                    ' dialog.
                    owner.GetType().GetProperty(If(TypeOf value Is Font, "Font", "Color")).SetValue(owner, value)
                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                End If
            End Sub
        picking.Start()
    End Sub
End Class
