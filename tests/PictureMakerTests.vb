Imports System.Reflection

' ChordsPictureMaker and KeyboardTabsPictureMaker: their Form1 as the program runs it, driven through
' its controls' events; saved pictures are read back pixel by pixel.
Public Class PictureMakerTests
    ''' <summary>
    ''' These colours are built with FromArgb rather than taken from named colours such as
    ''' Color.Black. Color equality also compares the known-colour name, and GetPixel returns
    ''' unnamed colours, so a named colour would never equal a read-back pixel even with the same
    ''' ARGB value.
    ''' </summary>
    Private Shared ReadOnly Black As Color = Color.FromArgb(0, 0, 0)
    Private Shared ReadOnly Red As Color = Color.FromArgb(200, 0, 0)
    Private Shared ReadOnly Lime As Color = Color.FromArgb(0, 255, 0)

    ''' <summary>
    ''' The search covers the whole control tree, so controls nested in panels are found. It takes
    ''' the first match and throws IndexOutOfRangeException when no control has the name, so a
    ''' renamed control fails the test here.
    ''' </summary>
    Private Shared Function Find(form As Form, name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Raises a control's event as the control itself does, e.g. Raise(box, "OnClick", EventArgs.Empty).</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Reflection reaches Control's protected On... method, so every handler attached to the
        ' event runs as if the control raised the event itself. An exception thrown by a handler
        ' comes back wrapped in TargetInvocationException.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Clicks run in the order given, so a repeated name, as N3 in the keyboard test, has its Click
    ''' handlers run once per appearance.
    ''' </summary>
    Private Shared Sub Click(form As Form, ParamArray names As String())
        For Each n As String In names
            Raise(Find(form, n), "OnClick", EventArgs.Empty)
        Next
    End Sub

    ''' <summary>
    ''' Each character is sent as its own KeyPress, as typing does, so the box's handler decides
    ''' what the text becomes. Control characters such as ChrW(1), ChrW(22) or vbBack are sent the
    ''' same way.
    ''' </summary>
    Private Shared Sub Type(form As Form, box As String, text As String)
        For Each ch As Char In text
            Raise(Find(form, box), "OnKeyPress", New KeyPressEventArgs(ch))
        Next
    End Sub

    ''' <summary>A mouse click on the fret grid at a point of the form's client area.</summary>
    Private Shared Sub ClickGrid(form As Form, x As Integer, y As Integer)
        ' The MouseEventArgs below carry the point 0,0, so the clicked place reaches the form only
        ' through the cursor position. That position is set here, converted from client to screen
        ' coordinates, and this moves the real cursor.
        Cursor.Position = form.PointToScreen(New Point(x, y))
        Raise(Find(form, "PictureBox1"), "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>Clicks the save button and closes each message box (Mono's MessageBoxForm); returns their texts.</summary>
    Private Shared Function Save(form As Form) As List(Of String)
        Dim texts As New List(Of String)
        ' A Windows Forms Timer ticks on the UI thread, and the modal message box's loop keeps
        ' pumping messages. That is how a box opened inside PerformClick gets read and closed.
        ' Using disposes the timer once the click has returned.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' OpenForms is copied with ToList first, since closing a form
                                   ' inside the loop would change the collection being enumerated.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Only forms with a msgbox_text field are treated as
                                       ' message boxes. For the test's own form GetField returns
                                       ' Nothing, so that form is left open.
                                       Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       If text IsNot Nothing AndAlso f.Visible Then
                                           texts.Add(CStr(text.GetValue(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            CType(Find(form, "Button1"), Button).PerformClick()
        End Using
        ' The list is empty when the save raised no message box; otherwise it holds one text per
        ' box, in the order the boxes were caught.
        Return texts
    End Function

    Private Shared Function Png(ParamArray parts As String()) As Bitmap
        ' The bytes are read into a MemoryStream, so no handle stays on the PNG file. The Bitmap
        ' keeps using that stream, which is never disposed here, for as long as the Bitmap lives.
        Return New Bitmap(New MemoryStream(File.ReadAllBytes(Path.Combine(parts))))
    End Function

    ''' <summary>True when a pixel of the area is dark: text drawn on the white picture.</summary>
    Private Shared Function HasInk(bmp As Bitmap, area As Rectangle) As Boolean
        ' Scans column by column and returns at the first pixel with brightness under 0.3; an
        ' empty area gives False. Right and Bottom are exclusive, so Rectangle(0, 112, 44, 80)
        ' covers x 0 to 43 and y 112 to 191.
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                If bmp.GetPixel(x, y).GetBrightness() < 0.3 Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Sub WriteIni(ParamArray lines As String())
        ' CreateDirectory does nothing when the folder already exists. WriteAllLines replaces any
        ' earlier ini, so after each call the ini holds only the lines given.
        Directory.CreateDirectory(UserMap())
        File.WriteAllLines(Path.Combine(UserMap(), "LyricsTextScroller.ini"), lines)
    End Sub

    Private Shared Function Shown(form As Form) As Form
        ' Show followed by DoEvents lets Load and the first layout run before the test reads any
        ' control. The form is returned so the caller's Using disposes it.
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A language file with the section and its lines S0, S1, ..., named in the ini.</summary>
    Private Shared Sub WriteLanguageFile(section As String, count As Integer)
        Dim file As String = Path.Combine(UserMap(), "Mine.txt")
        ' For example, a section named X with count 3 gives the lines <X>, S0, S1, S2. Each
        ' control's text then shows, by its number, which line of the file it was taken from.
        IO.File.WriteAllLines(file, {"<" & section & ">"}.Concat(Enumerable.Range(0, count).Select(Function(i) "S" & i)))
        ' The ini names the language file by its full path under <Language>, where other tests
        ' give a language name such as Deutsch.
        WriteIni("<Language>", file)
    End Sub

    <Fact>
    Public Sub GuitarChordIsSavedWithNameMarksDotsAndFret()
        NewDataFolder()
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            Type(form, "TextBox2", "5")
            ' Ctrl+A and Ctrl+V reach the box as control characters, which never enter the name.
            Type(form, "TextBox1", ChrW(1) & "am/g" & ChrW(22))
            Assert.Equal("Am/G", Find(form, "TextBox1").Text)
            Click(form, "PictureBox14")
            ' The clicks at client points (70, 350) and (170, 200) are matched later by the black
            ' pixels expected near them in the saved picture, at (71, 345) and (169, 198).
            ClickGrid(form, 70, 350)
            ClickGrid(form, 170, 200)
            ' DoEvents lets pending layout run before Panel1's height is compared with the grid's
            ' bottom edge.
            Application.DoEvents()
            Assert.True(Find(form, "Panel1").Height >= Find(form, "PictureBox1").Bottom, "the grid is cut off")

            ' An empty list means no message box appeared; success is shown through Label3
            ' instead.
            Assert.Empty(Save(form))
            Assert.True(Find(form, "Label3").Visible)
            Assert.Equal("File saved", Find(form, "Label3").Text)
            ' The name Am/G is saved as Am, ChrW(160), G, so the slash never reaches the file
            ' name. The file lands in Chords\Guitar under UserMap().
            Using bmp As Bitmap = Png(UserMap(), "Chords", "Guitar", "Am" & ChrW(160) & "G.png")
                Assert.Equal(Red, bmp.GetPixel(316, 98))
                Assert.Equal(Black, bmp.GetPixel(71, 345))
                Assert.Equal(Black, bmp.GetPixel(169, 198))
                Assert.True(HasInk(bmp, New Rectangle(0, 0, bmp.Width, 82)), "no name")
                Assert.True(HasInk(bmp, New Rectangle(0, 112, 44, 80)), "no fret number")
            End Using
            ' Typing into a box again hides the status label, so "File saved" does not outlast a
            ' change.
            Type(form, "TextBox2", "7")
            Assert.False(Find(form, "Label3").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OtherInstrumentHasFourStringsAndItsOwnFolder()
        NewDataFolder()
        ' The <PictureFolder> entry makes the save land under this folder rather than under
        ' UserMap().
        Dim pictures As String = Path.Combine(UserMap(), "Pictures")
        Directory.CreateDirectory(pictures)
        WriteIni("<PictureFolder>", pictures)
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            Assert.True(Find(form, "PictureBox9").Visible)
            ClickGrid(form, 125, 150)
            ' Setting SelectedIndex raises SelectedIndexChanged at once, so the hidden marks can
            ' be checked on the next lines. Index 4 saves into the Ukulele folder.
            CType(Find(form, "ComboBox1"), ComboBox).SelectedIndex = 4
            Assert.False(Find(form, "PictureBox9").Visible)
            Assert.False(Find(form, "PictureBox14").Visible)
            Assert.False(Find(form, "PictureBox4").Visible)
            ' The first click on a string's mark after the change mutes it.
            Click(form, "PictureBox11")
            Type(form, "TextBox1", "c")

            Assert.Empty(Save(form))
            Using bmp As Bitmap = Png(pictures, "Chords", "Ukulele", "C.png")
                Assert.Equal(Red, bmp.GetPixel(119, 98))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FretNumberZeroTakesTheNumberAway()
        NewDataFolder()
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            ' The width is taken before the fret number is typed, so it can be compared once the
            ' number is gone.
            Dim width As Integer = Find(form, "Panel1").Width
            Type(form, "TextBox2", "10")
            Assert.True(Find(form, "Label2").Visible)
            ' With the caret at 1 in "10", the backspace removes the "1", leaving "0". A fret
            ' number of 0 empties the box and hides Label2.
            CType(Find(form, "TextBox2"), TextBox).SelectionStart = 1
            Type(form, "TextBox2", vbBack)
            Assert.Equal("", Find(form, "TextBox2").Text)
            Assert.False(Find(form, "Label2").Visible)
            ' The margin of the number goes with it.
            Assert.Equal(width, Find(form, "Panel1").Width)
            Assert.Equal(0, Find(form, "PictureBox1").Left)
        End Using
    End Sub

    <Fact>
    Public Sub ChordsSavesAreRefused()
        NewDataFolder()
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            ' Nothing has been typed, so the save is refused, and the placeholder text is in the
            ' box afterwards.
            Assert.Equal({"No name specified"}, Save(form))
            Assert.Equal("Name the Chord", Find(form, "TextBox1").Text)

            Type(form, "TextBox1", "c?")
            Assert.Equal({"The name of the chord contains illigal characters"}, Save(form))

            ' The backspace removes the "?", leaving "c", which saves as C.png.
            Type(form, "TextBox1", vbBack)
            ClickGrid(form, 20, 150)
            ' A directory named C.png takes the file's place, so writing the picture fails. This
            ' text is capitalised differently from the keyboard form's, and each is matched
            ' exactly.
            Directory.CreateDirectory(Path.Combine(UserMap(), "Chords", "Guitar", "C.png"))
            Assert.Equal({"The file Is in use"}, Save(form))
            Assert.False(Find(form, "Label3").Visible)
            ' The string-1 dot and the grid are back in front of the grid and on show.
            Dim panel As Control = Find(form, "Panel1")
            ' A lower child index is further to the front in the z-order.
            Assert.True(panel.Controls.GetChildIndex(Find(form, "PictureBox2")) < panel.Controls.GetChildIndex(Find(form, "PictureBox1")))
            Assert.True(Find(form, "PictureBox1").Visible)
            ' GetFiles lists files only, so the C.png directory is not counted; an empty result
            ' means the failed save wrote nothing.
            Assert.Empty(Directory.GetFiles(Path.Combine(UserMap(), "Chords", "Guitar")))
        End Using
    End Sub

    <Fact>
    Public Sub ChordsLanguageFromIniOrLanguageFile()
        NewDataFolder()
        WriteIni("<Language>", "Deutsch")
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            Assert.Equal("Datei speichern", Find(form, "Button1").Text)
            Assert.Equal("Gitarre", CType(Find(form, "ComboBox1"), ComboBox).Items(0))
        End Using
        ' The language file has 16 lines, S0 to S15. The asserts show which line each text takes:
        ' S0 the name box, S3 the button, S4 the title and S9 the first instrument.
        WriteLanguageFile("ChordsPictureMaker", 16)
        Using form As Form = Shown(New ChordsPictureMaker.Form1)
            Assert.Equal("S0", Find(form, "TextBox1").Text)
            Assert.Equal("S3", Find(form, "Button1").Text)
            Assert.Equal("S4", form.Text)
            Assert.Equal("S9", CType(Find(form, "ComboBox1"), ComboBox).Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub KeyboardChordIsSavedWithItsKeysAndName()
        NewDataFolder()
        Using form As Form = Shown(New KeyboardTabsPictureMaker.Form1)
            ' N3 is clicked twice. The checks below expect lime at (13, 153), (77, 153) and (37,
            ' 80), and grey at (45, 153).
            Click(form, "N1", "N5", "HN2", "N3", "N3")
            Type(form, "TextBox1", ChrW(1) & "cm" & ChrW(22))
            Assert.Equal("Cm", Find(form, "TextBox1").Text)
            Assert.Empty(Save(form))
            Assert.True(Find(form, "OpslaanLabel").Visible)
            Using bmp As Bitmap = Png(UserMap(), "Chords", "Keyboard", "Cm.png")
                Assert.Equal(Lime, bmp.GetPixel(13, 153))
                Assert.Equal(Lime, bmp.GetPixel(77, 153))
                Assert.Equal(Lime, bmp.GetPixel(37, 80))
                Assert.Equal(Color.FromArgb(205, 205, 205), bmp.GetPixel(45, 153))
                Assert.Equal(Black, bmp.GetPixel(21, 80))
                Assert.True(HasInk(bmp, New Rectangle(0, 0, bmp.Width, 48)), "no name")
            End Using
            Type(form, "TextBox1", "7")
            Assert.False(Find(form, "OpslaanLabel").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub KeyboardSavesAreRefused()
        NewDataFolder()
        Using form As Form = Shown(New KeyboardTabsPictureMaker.Form1)
            Dim status As Control = Find(form, "OpslaanLabel")
            ' With no key chosen, no message box appears; the refusal is shown only in the status
            ' label.
            Assert.Empty(Save(form))
            Assert.True(status.Visible)
            Assert.Equal("No chord", status.Text)

            Click(form, "N1")
            Type(form, "TextBox1", "c" & vbBack)
            Assert.Equal({"No chord name"}, Save(form))
            ' The placeholder is back and the next click clears it again.
            Click(form, "TextBox1")
            Assert.Equal("", Find(form, "TextBox1").Text)

            Type(form, "TextBox1", "c*")
            Assert.Equal({"The name of the chord contains illigal characters"}, Save(form))

            Type(form, "TextBox1", vbBack)
            Directory.CreateDirectory(Path.Combine(UserMap(), "Chords", "Keyboard", "C.png"))
            Assert.Equal({"The file is in use"}, Save(form))
            ' BackColor is compared with the named Color.Red, which matches only when the label
            ' was given that named colour.
            Assert.Equal(Color.Red, status.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub KeyboardLanguageFromIniOrLanguageFile()
        NewDataFolder()
        WriteIni("<Language>", "Nederlands")
        Using form As Form = Shown(New KeyboardTabsPictureMaker.Form1)
            Assert.Equal("Opslaan", Find(form, "Button1").Text)
        End Using
        ' The language file has 7 lines, S0 to S6. The save with no chord is refused through the
        ' status label, which shows S6 in place of "No chord"; the message list is ignored.
        WriteLanguageFile("KeyboardTabsPictureMaker", 7)
        Using form As Form = Shown(New KeyboardTabsPictureMaker.Form1)
            Assert.Equal("S0", Find(form, "TextBox1").Text)
            Assert.Equal("S3", Find(form, "Button1").Text)
            Save(form)
            Assert.Equal("S6", Find(form, "OpslaanLabel").Text)
        End Using
    End Sub
End Class
