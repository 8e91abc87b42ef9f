Imports System.Reflection
Imports LyricsTextScroller

' The Browser's own forms through the real Browser as LyricsTextScroller starts it: Dialog10 (new
' folder), Dialog11 (file exists) and ZoekenVenster (search). Each scenario runs in a process of
' its own from the programs' folder; a second scenario of a test is a restart.
Public Class BrowserFormsTests
    Private Shared ReadOnly Nbsp As String = ChrW(160)

    <Fact>
    Public Sub NewFolderThroughDialog10RefusesEmptyNameAndRootlessPathAndStaysAfterRestart()
        NewDataFolder()
        RunScenarios(GetType(BrowserFormsTests), NameOf(MakeNewFolder), NameOf(NewFolderListed))
    End Sub

    Public Shared Sub MakeNewFolder()
        Dim browser = StartBrowser()
        Dim parent = Directory.CreateDirectory(Songs()).FullName
        Reply(Sub(f) Fill(f, parent, ""), Nothing, Sub(f) Fill(f, "relative", "New"), Nothing, Sub(f) Fill(f, parent, "New"))
        browser.MaakNieweMapToolStripMenuItem.PerformClick()
        Assert.Equal({"The folder text field is empty!", "No drive letter is given!"}, Seen)
        Assert.True(Directory.Exists(Path.Combine(parent, "New")))
        Assert.Equal(Path.Combine(parent, "New"), browser.ComboBox1.SelectedItem)
        ' The Browser keeps the dialog after OK, owning the refusals' message boxes; under Mono
        ' their finalizers at exit would lay out its already finalized text boxes.
        LyricsTextScroller.My.MyProject.Forms.Dialog10.Dispose()
        browser.AfsluitenToolStripMenuItem.PerformClick()
    End Sub

    Public Shared Sub NewFolderListed()
        Dim browser = StartBrowser()
        Assert.Contains(Path.Combine(Songs(), "New"), browser.ComboBox1.Items.Cast(Of String)())
    End Sub

    ''' <summary>Four lyrics a to d copied to a listed folder that holds a and c: each answer of
    ''' Dialog11 in turn, on fresh copies.</summary>
    <Fact>
    Public Sub CopyConflictsFollowDialog11()
        NewDataFolder()
        RunScenarios(GetType(BrowserFormsTests), NameOf(CopyWithEachAnswer))
    End Sub

    Public Shared Sub CopyWithEachAnswer()
        Dim source = Folder("a", "b", "c", "d")
        Dim target = Folder()
        File.WriteAllLines(Path.Combine(UserMap(), "Maps.ini"), {source, target})
        Dim browser = StartBrowser()
        browser.ComboBox1.SelectedItem = source
        ' The answers and what the target then holds of a, b, c, d ("" when not copied).
        For Each choice In {({"Yes", "Yes"}, "a b c d"), ({"No", "No"}, "old b old d"), ({"All"}, "a b c d"),
                            ({"None"}, "old b old d"), ({"Cancel"}, "old  old ")}
            For Each name In {"a", "b", "c", "d"}
                File.Delete(Path.Combine(target, name & ".lyr"))
            Next
            File.WriteAllText(Path.Combine(target, "a.lyr"), "old")
            File.WriteAllText(Path.Combine(target, "c.lyr"), "old")
            For i = 0 To 3
                browser.ListBox1.SetSelected(i, True)
            Next
            Dim menu = browser.BestandKopierenNaarMenuItem
            GetType(ToolStripItem).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})
            Answer(choice.Item1)
            menu.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = target).PerformClick()
            Assert.Equal(choice.Item2, Join({"a", "b", "c", "d"}.Select(Function(n) Contents(Path.Combine(target, n & ".lyr"))).ToArray()))
        Next
    End Sub

    ''' <summary>Pasting a to d into a folder that holds a and c: "None" skips every file that
    ''' exists, the others are pasted.</summary>
    <Fact>
    Public Sub PasteSkipAllKeepsTheExistingFiles()
        NewDataFolder()
        RunScenarios(GetType(BrowserFormsTests), NameOf(PasteSkippingAll))
    End Sub

    Public Shared Sub PasteSkippingAll()
        Dim source = Folder("a", "b", "c", "d")
        Dim target = Folder("a", "c")
        File.WriteAllText(Path.Combine(target, "a.lyr"), "old")
        File.WriteAllText(Path.Combine(target, "c.lyr"), "old")
        File.WriteAllLines(Path.Combine(UserMap(), "Maps.ini"), {source, target})
        Dim browser = StartBrowser()
        browser.ComboBox1.SelectedItem = source
        For i = 0 To 3
            browser.ListBox1.SetSelected(i, True)
        Next
        browser.BestandKopierenToolStripMenuItem.PerformClick()
        browser.ComboBox1.SelectedItem = target
        Answer("None")
        browser.BestandPlakkenToolStripMenuItem.PerformClick()
        Assert.Equal("old b old d", Join({"a", "b", "c", "d"}.Select(Function(n) Contents(Path.Combine(target, n & ".lyr"))).ToArray()))
    End Sub

    ''' <summary>The search window finds lyrics of the Browser's folder by name and by a word of
    ''' their text; the one chosen opens in the Scroller through the Browser, and from the
    ''' Scroller's own search in the Scroller.</summary>
    <Fact>
    Public Sub SearchFindsByNameAndByTextAndOpensTheLyric()
        NewDataFolder()
        RunScenarios(GetType(BrowserFormsTests), NameOf(SearchAndOpen))
    End Sub

    Public Shared Sub SearchAndOpen()
        Dim songs = Folder()
        File.WriteAllLines(Path.Combine(songs, "Apple.lyr"), File.ReadAllLines(WriteLyric("x.lyr")).Concat({"Down by the river"}))
        File.WriteAllLines(Path.Combine(songs, "Banana moon.lyr"), File.ReadAllLines(WriteLyric("x.lyr")))
        File.WriteAllLines(Path.Combine(UserMap(), "Maps.ini"), {songs})
        Dim browser = StartBrowser()
        browser.ZoekenToolStripMenuItem.PerformClick()
        Dim search = LyricsTextScroller.My.MyProject.Forms.ZoekenVenster
        Assert.True(search.Visible)
        Assert.Equal("Search in folder : " & songs, search.Text)
        Found(search, "MOON", {"Banana moon"})
        Answer("OK")
        Found(search, "river", {})
        Assert.Equal({"Nothing found"}, Seen)
        search.RadioButton2.Checked = True
        Found(search, "river", {"Apple"})
        search.Open_Button.PerformClick()
        Dim scroller = LyricsTextScroller.My.MyProject.Forms.Scroller
        Assert.True(search.IsDisposed)
        Assert.True(scroller.Visible)
        Assert.Equal(Path.Combine(songs, "Apple.lyr"), scroller.FileToOpen.Replace("\", "/"))
        Assert.Contains("Down by the river", scroller.RichTextBox1.Text)

        scroller.ZoekenToolStripMenuItem.PerformClick()
        search = LyricsTextScroller.My.MyProject.Forms.ZoekenVenster
        Found(search, "banana", {"Banana moon"})
        search.Open_Button.PerformClick()
        Assert.Equal(Path.Combine(songs, "Banana moon.lyr"), scroller.FileToOpen.Replace("\", "/"))
        Assert.DoesNotContain("river", scroller.RichTextBox1.Text)
        Assert.True(search.IsDisposed)
    End Sub

    ''' <summary>With a language file as the Browser's language, the search window takes its
    ''' texts from the file's own section.</summary>
    <Fact>
    Public Sub SearchWindowTextsComeFromTheLanguageFile()
        NewDataFolder()
        RunScenarios(GetType(BrowserFormsTests), NameOf(SearchInFileLanguage))
    End Sub

    Public Shared Sub SearchInFileLanguage()
        Dim songs = Folder("a")
        Dim language = Path.Combine(songs, "Mine.lng")
        File.WriteAllLines(language, {"<LYRICSBROWSER>"}.Concat(Enumerable.Range(0, 65).Select(Function(i) "B" & i)).Concat({"<ZOEKENVENSTER>"}).Concat(Enumerable.Range(0, 8).Select(Function(i) "Z" & i)))
        File.WriteAllLines(Path.Combine(UserMap(), "Maps.ini"), {songs})
        File.WriteAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"), {"<Language>", language})
        StartBrowser()
        Dim search = LyricsTextScroller.My.MyProject.Forms.ZoekenVenster
        Assert.Equal("Z0 : " & songs, search.Text)
        Assert.Equal({"Z1", "Z2", "Z3", "Z4", "Z5", "Z6"}, {search.Label1.Text, search.RadioButton1.Text, search.RadioButton2.Text, search.Zoek_Button.Text, search.Open_Button.Text, search.Cancel_Button.Text})
    End Sub

    Private Shared Sub Found(search As ZoekenVenster, word As String, names() As String)
        search.TextBox1.Text = word
        search.Zoek_Button.PerformClick()
        Assert.Equal(names, search.ListBox1.Items.Cast(Of String)())
    End Sub

    ''' <summary>The parent folder of the new folder, the same in each scenario of a test.</summary>
    Private Shared Function Songs() As String
        Return Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "songs")
    End Function

    ''' <summary>A new temporary folder holding the named lyrics, each with its name as text.</summary>
    Private Shared Function Folder(ParamArray names() As String) As String
        Dim made = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "forms-" & Guid.NewGuid().ToString("N"))).FullName
        For Each name In names
            File.WriteAllText(Path.Combine(made, name & ".lyr"), name)
        Next
        Directory.CreateDirectory(UserMap())
        Return made
    End Function

    Private Shared Function Contents(file As String) As String
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    ''' <summary>Handles the coming modal dialogs in turn: Dialog10 with the next step, a message
    ''' box (a step Nothing) with OK, its text going to Seen.</summary>
    Private Shared Sub Reply(ParamArray steps() As Action(Of Dialog10))
        Answer()
        Dim queue As New Queue(Of Action(Of Dialog10))(steps)
        Dim replying As New Timer With {.Interval = 50}
        AddHandler replying.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing OrElse queue.Count = 0 OrElse (TypeOf dialog Is Dialog10) = (queue.Peek() Is Nothing) Then Return
                Dim [step] = queue.Dequeue()
                ' Posted, so a message box it opens does not block this timer.
                If [step] IsNot Nothing Then dialog.BeginInvoke([step], dialog) : Return
                Seen.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub
        replying.Start()
    End Sub

    Private Shared Sub Fill(dialog As Dialog10, parent As String, name As String)
        dialog.TextBox1.Text = parent
        dialog.TextBox2.Text = name
        dialog.OK_Button.PerformClick()
    End Sub
End Class
