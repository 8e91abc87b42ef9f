Imports System.Reflection
Imports LyricsTextScroller

' The Scroller's colours, languages, instruments and chord pictures through its default instance,
' opened on a lyric as the Browser opens it; "the next start" closes it as the user does and opens
' it again. Under Mono a RichTextBox paints no background of its own per character, so of the
' warning and end-marker colours the lyric shows the text colours.
Public Class ScrollerSettingsTests
    Private Shared ReadOnly Song As String() = {"Song", "C     G", "la !! la", "Am     F", "li li li"}

    <Fact>
    Public Sub ChosenColoursAreSavedAndShownAtTheNextStart()
        NewDataFolder()
        Dim lyric = WriteLyric("Song.lyr", Song)
        Dim scroller = Open(lyric)
        Dim chosen = {(scroller.KleurVoorgroundToolStripMenuItem, "<TextColor>", Color.FromArgb(1, 2, 3)),
                      (scroller.ColorToolStripMenuItem, "<BackColor>", Color.FromArgb(4, 5, 6)),
                      (scroller.AchtergrondToolStripMenuItem, "<ColorWarning>", Color.FromArgb(7, 8, 9)),
                      (scroller.VoorgroundWaarschuwingToolStripMenuItem, "<TextColorW>", Color.FromArgb(10, 11, 12)),
                      (scroller.AchtergrondEndToolStripMenuItem, "<EndBackColor>", Color.FromArgb(13, 14, 15)),
                      (scroller.TekstToolStripMenuItem, "<EndTextColor>", Color.FromArgb(16, 17, 18))}
        For Each choice In chosen
            scroller.ColorDialog1.Color = choice.Item3
            Answer("OK")
            choice.Item1.PerformClick()
            Assert.Equal({CStr(choice.Item3.R), CStr(choice.Item3.G), CStr(choice.Item3.B)}, Section(choice.Item2, 3))
        Next
        scroller = Restart(scroller, lyric)
        Assert.Equal(chosen(0).Item3, scroller.RichTextBox1.ForeColor)
        Assert.Equal(chosen(1).Item3, scroller.RichTextBox1.BackColor)
        Assert.Equal(chosen(3).Item3, TextColourAt(scroller, "!!"))
        Assert.Equal(chosen(5).Item3, TextColourAt(scroller, "Lyric"))
        Assert.Equal(Color.FromArgb(0, 250, 250), TextColourAt(scroller, "Am"))
        Assert.Equal(chosen(0).Item3, TextColourAt(scroller, "li li"))
        Assert.NotEqual(Color.Aqua, scroller.StandaardKleurToolStripMenuItem.BackColor)
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub DefaultAndHiddenColoursAreSavedAndShownAtTheNextStart()
        NewDataFolder()
        Dim lyric = WriteLyric("Song.lyr", Song)
        Dim scroller = Open(lyric)
        scroller.ColorDialog1.Color = Color.FromArgb(4, 5, 6)
        Answer("OK")
        scroller.ColorToolStripMenuItem.PerformClick()
        scroller.StandaardKleurToolStripMenuItem1.PerformClick()
        scroller.VerbergenToolStripMenuItem.PerformClick()
        scroller = Restart(scroller, lyric)
        Assert.Equal(Color.Aqua, scroller.StandaardKleurToolStripMenuItem1.BackColor)
        Assert.Equal(Color.Aqua, scroller.VerbergenToolStripMenuItem.BackColor)
        Assert.Equal(Color.FromArgb(255, 255, 0), TextColourAt(scroller, "!!"))
        Assert.Equal(Color.FromArgb(4, 5, 6), TextColourAt(scroller, "Lyric"))
        scroller.DefaultColorToolStripMenuItem.PerformClick()
        Assert.Equal({"0", "0", "50"}, Section("<BackColor>", 3))
        scroller.ColorDialog1.Color = Color.FromArgb(1, 2, 3)
        Answer("OK")
        scroller.KleurVoorgroundToolStripMenuItem.PerformClick()
        scroller.StandaardkleurenToolStripMenuItem.PerformClick()
        scroller = Restart(scroller, lyric)
        Assert.Equal(Color.FromArgb(200, 200, 200), scroller.RichTextBox1.ForeColor)
        Assert.Equal(Color.FromArgb(0, 0, 50), scroller.RichTextBox1.BackColor)
        Assert.Equal(Color.FromArgb(255, 255, 0), TextColourAt(scroller, "Lyric"))
        Assert.Equal(Color.Aqua, scroller.StandaardKleurToolStripMenuItem.BackColor)
        Assert.NotEqual(Color.Aqua, scroller.VerbergenToolStripMenuItem.BackColor)
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub EachLanguageSetsTheCaptionsAndIsSaved()
        NewDataFolder()
        Dim scroller = Open(WriteLyric("Song.lyr", Song))
        Dim browser = Global.LyricsTextScroller.My.MyProject.Forms.Browser
        For Each language In {(scroller.NederlandsToolStripMenuItem, "Nederlands", "Taal", "Kleuren"),
                              (scroller.FrançaisToolStripMenuItem, "Français", "Langue", "Couleurs"),
                              (scroller.DeutschToolStripMenuItem, "Deutsch", "Sprache", "Farben"),
                              (scroller.EnglishToolStripMenuItem, "English", "Language", "Colors")}
            language.Item1.PerformClick()
            Assert.Equal({language.Item2}, Section("<Language>", 1))
            Assert.Equal(language.Item3, scroller.TaalToolStripMenuItem.Text)
            Assert.Equal(language.Item4, browser.KleurToolStripMenuItem.Text)
        Next
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub EachInstrumentHasItsPictureFolderAndTitle()
        NewDataFolder()
        Dim scroller = Open(WriteLyric("Song.lyr", Song))
        Picture(Path.Combine(UserMap(), "Chords", "Keyboard", "F.png"))
        For Each instrument In {(scroller.BouzoukiToolStripMenuItem, "Bouzouki"), (scroller.MandolaToolStripMenuItem, "Mandola"), (scroller.KeyboardToolStripMenuItem, "Keyboard")}
            instrument.Item1.PerformClick()
            Assert.Equal("LyricsTextScroller - " & instrument.Item2, scroller.Text)
            Assert.Equal({instrument.Item2}, Section("<Instrument>", 1))
            Assert.True(Directory.Exists(Path.Combine(UserMap(), "Chords", instrument.Item2)))
        Next
        ' The keyboard's pictures show from its folder, once turned off they stay off, and once
        ' turned on again they stay on.
        Assert.True(scroller.Panel1.Visible)
        Assert.Single(scroller.Controls.OfType(Of PictureBox)().Where(Function(p) p.Image IsNot Nothing))
        scroller.UitToolStripMenuItem3.PerformClick()
        scroller.MandolaToolStripMenuItem.PerformClick()
        scroller.KeyboardToolStripMenuItem.PerformClick()
        Assert.False(scroller.Panel1.Visible)
        scroller.AanToolStripMenuItem3.PerformClick()
        scroller.MandolaToolStripMenuItem.PerformClick()
        scroller.KeyboardToolStripMenuItem.PerformClick()
        Assert.True(scroller.Panel1.Visible)
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub PictureMakerStartsWithTheInstrumentsSwitchAndItsPictureShows()
        Dim data = NewDataFolder()
        Directory.CreateDirectory(UserMap())
        File.WriteAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"), {"<Instrument>", "Ukulele"})
        Picture(Path.Combine(data, "F.png"))
        ' A stand-in picture maker in the programs' folder notes its switch and saves a chord.
        Dim folder = Directory.CreateDirectory(Path.Combine(data, "programs")).FullName
        Dim maker = Path.Combine(folder, "ChordsPictureMaker.exe")
        File.WriteAllText(maker, "#!/bin/sh" & vbLf & "echo ""$*"" > ""$XDG_DATA_HOME/maker.txt""" & vbLf &
                                 "cp ""$XDG_DATA_HOME/F.png"" ""$XDG_DATA_HOME/LyricsTextScroller/Chords/Ukulele/""" & vbLf)
        Process.Start("chmod", "+x " & maker).WaitForExit()
        RunScenario(folder, GetType(ScrollerSettingsTests).GetMethod(NameOf(MakeAPicture)))
        Assert.Equal("/U", File.ReadAllText(Path.Combine(data, "maker.txt")).Trim())
    End Sub

    Public Shared Sub MakeAPicture()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim scroller = Open(WriteLyric("Song.lyr", Song))
        Assert.False(scroller.Panel1.Visible)
        scroller.ChordPictureMakerToolStripMenuItem.PerformClick()
        Assert.True(scroller.Panel1.Visible)
        Assert.Single(scroller.Controls.OfType(Of PictureBox)().Where(Function(p) p.Image IsNot Nothing))
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub PicturesAreExportedAndImportedAskingAtAConflict()
        Dim data = NewDataFolder()
        Dim scroller = Open(WriteLyric("Song.lyr", Song))
        Dim pictures = Path.Combine(UserMap(), "Chords", "Guitar")
        Picture(Path.Combine(pictures, "C.png"))
        Picture(Path.Combine(pictures, "G.png"))
        Dim target = Directory.CreateDirectory(Path.Combine(data, "export", scroller.Text)).FullName
        File.WriteAllText(Path.Combine(target, "C.png"), "older")
        ' Export: yes, the folder, yes, skip C.png (Dialog11's "No"), the closing message.
        Answer("Yes")
        ChooseFolder(Path.GetDirectoryName(target), "Yes", "No", "OK")
        scroller.AfbeeldingenExporterenToolStripMenuItem.PerformClick()
        Assert.Equal("older", File.ReadAllText(Path.Combine(target, "C.png")))
        Assert.Equal(File.ReadAllBytes(Path.Combine(pictures, "G.png")), File.ReadAllBytes(Path.Combine(target, "G.png")))
        ' Import: yes, a picture of the folder, the message, copy C.png over the old one (Dialog11's "Yes").
        Dim source = Directory.CreateDirectory(Path.Combine(data, "import")).FullName
        File.WriteAllText(Path.Combine(source, "C.png"), "newer")
        File.WriteAllText(Path.Combine(source, "D.png"), "added")
        Answer("Yes", "Open|" & Path.Combine(source, "C.png"), "OK", "Yes")
        scroller.AfbeeldingenImporterenToolStripMenuItem.PerformClick()
        Assert.Equal("newer", File.ReadAllText(Path.Combine(pictures, "C.png")))
        Assert.Equal("added", File.ReadAllText(Path.Combine(pictures, "D.png")))
        ' The pictures folder opens in the file manager (bin/explorer.exe).
        scroller.OpgeslagenAfbeeldingenToolStripMenuItem.PerformClick()
        Restart(scroller)
    End Sub

    <Fact>
    Public Sub MovingThePictureFolderCopiesThePicturesItLacksAfterNone()
        Dim data = NewDataFolder()
        Dim scroller = Open(WriteLyric("Song.lyr", Song))
        Dim pictures = Path.Combine(UserMap(), "Chords", "Guitar")
        Array.ForEach({"A.png", "B.png", "C.png"}, Sub(name) Picture(Path.Combine(pictures, name)))
        ' The first picture that the copy meets is in the new folder already.
        Dim target = Directory.CreateDirectory(Path.Combine(data, "moved", "Chords", "Guitar")).FullName
        Dim first = New DirectoryInfo(pictures).GetFiles("*.png")(0).Name
        File.WriteAllText(Path.Combine(target, first), "older")
        ' Yes, the folder, yes, Guitar's notice, None (skip the existing ones), the closing message.
        Answer("Yes")
        ChooseFolder(Path.Combine(data, "moved"), "Yes", "OK", "None", "OK")
        scroller.SelectFolderToolStripMenuItem.PerformClick()
        Assert.Equal("older", File.ReadAllText(Path.Combine(target, first)))
        Assert.Equal(3, Directory.GetFiles(target, "*.png").Length)
        Restart(scroller)
    End Sub

    Private Shared Sub Picture(file As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using image As New Bitmap(40, 60)
            Using stream = IO.File.Create(file)
                image.Save(stream, Imaging.ImageFormat.Png)
            End Using
        End Using
    End Sub

    ''' <summary>The count value lines after the section name in the ini file.</summary>
    Private Shared Function Section(name As String, count As Integer) As String()
        Dim lines = File.ReadAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"))
        Return lines.Skip(Array.IndexOf(lines, name) + 1).Take(count).ToArray()
    End Function

    ''' <summary>The lyric's text colour where text first stands, read from a copy (the Scroller
    ''' puts a selection of its own back to the start).</summary>
    Private Shared Function TextColourAt(scroller As Scroller, text As String) As Color
        Using copy As New RichTextBox With {.Rtf = scroller.RichTextBox1.Rtf}
            copy.Select(copy.Text.IndexOf(text), 1)
            Return copy.SelectionColor
        End Using
    End Function

    ''' <summary>Picks folder in the coming folder dialog, which Answer cannot fill in, and then
    ''' answers it with OK and the dialogs after it.</summary>
    Private Shared Sub ChooseFolder(folder As String, ParamArray after() As String)
        Dim picking As New Timer With {.Interval = 20}
        AddHandler picking.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                Dim owner = dialog?.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog)
                If TypeOf owner IsNot FolderBrowserDialog Then Return
                picking.Dispose()
                DirectCast(owner, FolderBrowserDialog).SelectedPath = folder
                Answer({"OK"}.Concat(after).ToArray())
            End Sub
        picking.Start()
    End Sub

    ''' <summary>Opens a new Scroller on lyric, whatever an earlier test left open.</summary>
    Private Shared Function Open(lyric As String) As Scroller
        Global.LyricsTextScroller.My.MyProject.Forms.Scroller = Nothing
        Return OpenInScroller(lyric)
    End Function

    ''' <summary>Closes the Scroller as the user does, and the Browser it hands back to; given a
    ''' lyric, the next start opens it on that.</summary>
    Private Shared Function Restart(scroller As Scroller, Optional lyric As String = Nothing) As Scroller
        scroller.Close()
        Global.LyricsTextScroller.My.MyProject.Forms.Browser.Dispose()
        Return If(lyric Is Nothing, Nothing, OpenInScroller(lyric))
    End Function
End Class
