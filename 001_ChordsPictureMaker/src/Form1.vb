' Builds chord diagram pictures: the user types a chord name across the top, may type a fret
' number in TextBox2, clicks the fret grid to place finger markers, and clicks the marks above the
' nut to switch a string between open, muted and fretted. Then the whole panel is saved as a PNG.
' Form1_Load reads the picture folder, and Taal reads the interface texts, from a settings file
' before the instrument list is filled; the chosen instrument selects a six-string or four-string
' grid. Layout is shared state: Shift and PosNumber give the left margin for the fret number, and
' BeginInstelling and TBNul put every control at its base position for that margin. ShiftPicPos
' then moves everything by Verschil to keep the diagram centred under a name wider than the base
' width. The per-string Crossloaded and CirkelLoaded flags record each string's state, and
' Button1_Click draws the panel into a bitmap and writes it to a folder named after the
' instrument.
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class Form1
    ''' <summary>
    ''' Settings folder under local application data; the ini file read at load and by Taal lives
    ''' here, and it is also the fallback root for saved pictures.
    ''' </summary>
    Dim localdir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller"
    ''' <summary>
    ''' Root folder for saved pictures: the line after "&lt;PictureFolder&gt;" in the ini file, or
    ''' localdir when that entry is missing, empty or names no existing folder.
    ''' </summary>
    Dim UserMap As String = ""
    Dim SelectionFile As String = ""
    Dim UserPathloc As String = ""
    ''' <summary>
    ''' True only while combo index 0 (six strings) is selected; it gates strings 1 and 6 in
    ''' PictureBox1_Click and decides where Label2 sits and whether it is behind or in front of the
    ''' grid.
    ''' </summary>
    Dim GuitarMode As Boolean = True
    Dim FileToOpen As String = ""
    Dim TextEmpty As Boolean = False
    ''' <summary>
    ''' Each CrossloadedN/CirkelLoadedN pair encodes string N's state: CirkelLoaded True shows O,
    ''' Crossloaded True shows X, and both False means a finger marker is placed and the nut mark is
    ''' blank. String N uses mark PictureBox(8+N) and marker PictureBox(1+N).
    ''' </summary>
    Dim Crossloaded1 As Boolean = False
    Dim Crossloaded2 As Boolean = False
    Dim Crossloaded3 As Boolean = False
    Dim Crossloaded4 As Boolean = False
    Dim Crossloaded5 As Boolean = False
    Dim Crossloaded6 As Boolean = False
    ''' <summary>
    ''' Start as True to match the O images SetupBoxes loads.
    ''' </summary>
    Dim CirkelLoaded1 As Boolean = True
    Dim CirkelLoaded2 As Boolean = True
    Dim CirkelLoaded3 As Boolean = True
    Dim CirkelLoaded4 As Boolean = True
    Dim CirkelLoaded5 As Boolean = True
    Dim CirkelLoaded6 As Boolean = True

    ''' <summary>
    ''' The 16 interface texts filled by Taal. 0 is the name placeholder; 1, 2 and 7 are error
    ''' messages; 3 is the button caption; 4 is the window title; 6 is the saved notice; 8 is the
    ''' fret caption. 9 to 15 are the instruments in combo order, so combo index i shows Mnu(9 + i).
    ''' </summary>
    Dim Mnu(0 To 15) As String

    ''' <summary>
    ''' Left margin in pixels for the fret number: 50 while a non-zero number is shown, 0 otherwise.
    ''' </summary>
    Dim Shift As Byte = 0
    Dim ShiftAtClick As Short = 0
    ''' <summary>
    ''' True while a non-zero fret number is shown; KeyInput keeps Shift and PosNumber only while it
    ''' is set.
    ''' </summary>
    Dim Nrvoor As Boolean = False
    Dim Tick As Byte = 0
    ''' <summary>
    ''' Panel width recorded at load: the base width when there is no fret number and the name fits.
    ''' </summary>
    Dim CorWidth As Integer = 0
    ''' <summary>
    ''' Width that the current centring offset was measured against; the next offset is half the
    ''' change from it.
    ''' </summary>
    Dim PreviousLabelWidth As Integer = 0
    ''' <summary>
    ''' Extra margin for a second fret digit: 33 for two digits, 0 for one.
    ''' </summary>
    Dim PosNumber As Byte = 0
    ''' <summary>
    ''' Offset last computed by TB1Check or KeyInput and applied by ShiftPicPos; it can be negative
    ''' when the name shrinks.
    ''' </summary>
    Dim Verschil As Short
    Dim temptext As String = ""
    Dim temptext2 As String = ""
    ''' <summary>
    ''' Caret position shared by the handlers of both text boxes; being a Byte it holds 0 to 255.
    ''' </summary>
    Dim sel As Byte = 0
    ''' <summary>
    ''' When set, the next character typed at position 0 is uppercased and put in front; it is set
    ''' when the name box is empty or its first character is deleted, and cleared once used.
    ''' </summary>
    Dim BK2 As Boolean = False 'Backspace eerste keer

    ''' <summary>
    ''' Key character handed from textBox1_KeyPress to KeyInput; TChar plays the same role for
    ''' KeyDKeyp.
    ''' </summary>
    Dim InputChar As Char
    Dim TChar As Char = ""
    ''' <summary>
    ''' Set only by the Delete branch of textBox2_Keydown, so that KeyDKeyp restores the saved caret
    ''' and inserts no character.
    ''' </summary>
    Dim NoSel As Boolean
    ''' <summary>
    ''' Font of TextBox1 while it shows the placeholder at load; Button1_Click puts it back together
    ''' with the placeholder.
    ''' </summary>
    Dim TB1Font As Font
    ''' <summary>
    ''' Order matters here: the ini file gives UserMap, and Taal fills Mnu, before the combo items
    ''' and the captions are built from Mnu.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not Directory.Exists(localdir) Then

            Directory.CreateDirectory(localdir)
        End If

        ' The ini file holds a tag line with its value on the next line; a later tag overrides an
        ' earlier one. If "<PictureFolder>" is the last line, ReadLine returns Nothing, which VB
        ' compares equal to "", so the fallback below applies.
        If File.Exists(localdir & "\LyricsTextScroller.ini") Then
            Using sr As StreamReader = New StreamReader(localdir & "\LyricsTextScroller.ini")
                Do While sr.Peek() <> -1

                    If sr.ReadLine() = "<PictureFolder>" Then
                        UserMap = sr.ReadLine()
                    End If
                Loop
            End Using
        End If


        If UserMap = "" Or Not Directory.Exists(UserMap) Then
            UserMap = localdir
        End If
        ' Taal must run before the combo is filled, since the items come from Mnu(9) to Mnu(15).
        Taal()
        ComboBox1.Items.Add(Mnu(9))
        ComboBox1.Items.Add(Mnu(10))
        ComboBox1.Items.Add(Mnu(11))
        ComboBox1.Items.Add(Mnu(12))
        ComboBox1.Items.Add(Mnu(13))
        ComboBox1.Items.Add(Mnu(14))
        ComboBox1.Items.Add(Mnu(15))
        ' Setting SelectedIndex raises SelectedIndexChanged, which runs SetupBoxes and the guitar
        ' layout; TextBox2 is still empty, so BeginInstelling leaves every control unshifted.
        ComboBox1.SelectedIndex = 0
        TextBox1.Location = New Point(0, 0)
        Label3.Visible = False
        Label3.Text = Mnu(6)
        PictureBox1.BackColor = Color.White
        SetupBoxes()
        ' Command() returns the whole argument text; only an exact match of one switch picks
        ' another instrument, which raises the change handler again, and any other text keeps the
        ' guitar.
        Dim s As String = Command()
        Select Case s
            Case "/B5"
                ComboBox1.SelectedIndex = 1
            Case "/B4"
                ComboBox1.SelectedIndex = 2
            Case "/ML"
                ComboBox1.SelectedIndex = 3
            Case "/U"
                ComboBox1.SelectedIndex = 4
            Case "/B"
                ComboBox1.SelectedIndex = 5
            Case "/MA"
                ComboBox1.SelectedIndex = 6
        End Select

        TextBox1.ForeColor = Color.Black
        TextBox1.Text = Mnu(0)
        ' Captured after the placeholder is set, so Button1_Click can restore the placeholder
        ' look.
        TB1Font = TextBox1.Font

        Button1.Text = Mnu(3)
        Label1.Text = Mnu(8)
        Me.Text = Mnu(4)

        ' Label2 shows the fret number at 50 pt; -5 is its guitar position, the same value
        ' BeginInstelling uses.
        Label2.Location = New Point(-5, 112)
        TextBox2.MaxLength = 2
        Dim f As Font = Label2.Font
        Label2.Font = New Font(f.FontFamily, 50, f.Style)
        Dim f2 As Font = TextBox1.Font
        ' Label5 is never shown; it carries the name in the same family and bold 48 pt as the
        ' edited name, and the code reads its Width as the name's pixel width when sizing the
        ' panel.
        Label5.Font = New Font(f2.FontFamily, 48, FontStyle.Bold)
        Label5.Visible = False
        Label4.Visible = False
        ' CorWidth is fixed here, so all later widths are measured from the design width; TextBox1
        ' is kept as wide as Panel1 whenever the panel is resized.
        CorWidth = Panel1.Width
        TextBox1.Width = Panel1.Width
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Resets every string mark to the O image and hides the grid markers, at the unshifted X
    ''' positions 6, 55, ... 251 (49 px apart). It also loads the six-string grid and sets the
    ''' Crossloaded/CirkelLoaded flags to match the O images. Callers with a fret number must call
    ''' BeginInstelling afterwards to re-apply the margin.
    ''' </summary>
    Sub SetupBoxes()
        PictureBox2.BackColor = Color.White
        PictureBox3.BackColor = Color.White
        PictureBox4.BackColor = Color.White
        PictureBox5.BackColor = Color.White
        PictureBox6.BackColor = Color.White
        PictureBox7.BackColor = Color.White
        ' The grid is always reset to Frets_6; the instrument handler swaps in frets_4 afterwards
        ' for four-string instruments.
        PictureBox1.Image = My.Resources.Frets_6
        PictureBox2.Image = My.Resources.Filled
        PictureBox3.Image = My.Resources.Filled
        PictureBox4.Image = My.Resources.Filled
        PictureBox5.Image = My.Resources.Filled
        PictureBox6.Image = My.Resources.Filled
        PictureBox7.Image = My.Resources.Filled

        PictureBox2.Location = New Point(6, 135)
        PictureBox3.Location = New Point(55, 135)
        PictureBox4.Location = New Point(104, 135)
        PictureBox5.Location = New Point(153, 135)
        PictureBox6.Location = New Point(202, 135)
        PictureBox7.Location = New Point(251, 135)

        PictureBox2.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox6.Visible = False
        PictureBox7.Visible = False

        ' The nut marks sit at Y 83 above the grid, in the same X columns as the markers, so
        ' PictureBox1_Click can find a clicked string from its mark's X.
        PictureBox9.BackColor = Color.White
        PictureBox10.BackColor = Color.White
        PictureBox11.BackColor = Color.White
        PictureBox12.BackColor = Color.White
        PictureBox13.BackColor = Color.White
        PictureBox14.BackColor = Color.White
        PictureBox9.Image = My.Resources.O
        PictureBox10.Image = My.Resources.O
        PictureBox11.Image = My.Resources.O
        PictureBox12.Image = My.Resources.O
        PictureBox13.Image = My.Resources.O
        PictureBox14.Image = My.Resources.O
        PictureBox9.Location = New Point(6, 83)
        PictureBox10.Location = New Point(55, 83)
        PictureBox11.Location = New Point(104, 83)
        PictureBox12.Location = New Point(153, 83)
        PictureBox13.Location = New Point(202, 83)
        PictureBox14.Location = New Point(251, 83)
        Crossloaded1 = False
        Crossloaded2 = False
        Crossloaded3 = False
        Crossloaded4 = False
        Crossloaded5 = False
        Crossloaded6 = False
        CirkelLoaded1 = True
        CirkelLoaded2 = True
        CirkelLoaded3 = True
        CirkelLoaded4 = True
        CirkelLoaded5 = True
        CirkelLoaded6 = True

    End Sub

    ''' <summary>
    ''' Validates the chord name, captures Panel1 with its children into a bitmap and writes it as
    ''' &lt;name&gt;.png under UserMap\Chords\&lt;instrument&gt;\, showing Label3 on success.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Accordtype As String = ""

        ' Folder names are fixed strings, not the translated Mnu texts, so the output folders are
        ' the same in every language.
        Select Case (ComboBox1.SelectedIndex)
            Case 0
                Accordtype = "Guitar"
            Case 1
                Accordtype = "Banjo_5-Str"
            Case 2
                Accordtype = "Banjo"
            Case 3
                Accordtype = "Mandolin"
            Case 4
                Accordtype = "Ukulele"
            Case 5
                Accordtype = "Bouzouki"
            Case 6
                Accordtype = "Mandola"
        End Select
        Dim dpath As String = ""
        ' For index 4, pictures go to UserMap\Chords\Ukulele\; CreateDirectory also makes any
        ' missing parent folders.
        dpath = UserMap & "\Chords\" & Accordtype & "\"
        If Not Directory.Exists(dpath) Then

            Directory.CreateDirectory(dpath)
        End If

        Dim oldwidth As Integer = Panel1.Width

        ' The untouched placeholder or an empty box counts as no name: a message is shown and the
        ' box is reset to the load-time font and placeholder.
        If TextBox1.Text = Mnu(0) Or TextBox1.Text = "" Then
            MsgBox(Mnu(1))
            TextBox1.Font = TB1Font
            TextBox1.Text = Mnu(0)
            TextBox1.Select()
            Exit Sub
        Else
            Dim FileName As String = TextBox1.Text
            ' Slash chords are allowed: "/" becomes a no-break space (ChrW(160)), so "C/G" is
            ' saved under a legal file name, and the check below therefore never meets "/".
            FileName = FileName.Replace("/", ChrW(160))


            ' Any of \ : * ? " < > | in the name aborts the save with Mnu(2); for example "A*" is
            ' refused.
            Dim Onjuist As Boolean = False
            If Len(FileName) > 0 Then
                For i As Integer = 1 To Len(FileName)
                    Dim c As String = Mid(FileName, i, 1)
                    Select Case c
                        Case "\"
                            Onjuist = True
                        Case "/"
                            Onjuist = True
                        Case ":"
                            Onjuist = True
                        Case "*"
                            Onjuist = True
                        Case "?"
                            Onjuist = True
                        Case Chr(34)
                            Onjuist = True
                        Case "<"
                            Onjuist = True
                        Case ">"
                            Onjuist = True
                        Case "|"
                            Onjuist = True
                    End Select

                Next
            End If

            If Onjuist Then
                MsgBox(Mnu(2), MsgBoxStyle.Critical)
                Exit Sub
            End If


            ' DrawToBitmap paints child controls in reverse z-order, so the order is flipped here
            ' to get the grid under the markers in the image. It is put back after saving, on both
            ' the success and the failure path. Mono moves a shown control on screen with each such
            ' change and can't put the grid back under the markers, so the grid is hidden meanwhile.
            PictureBox1.Visible = False
            PictureBox1.BringToFront()
            Label2.SendToBack()
            PictureBox2.SendToBack()

            ' The bitmap takes the panel's current size, which KeyInput, TB1Check and
            ' BeginInstelling widen for a long name or a fret number, so these appear in the
            ' picture.
            Dim bmpScreenCapture As New Bitmap(Panel1.Width, Panel1.Height)
            Panel1.DrawToBitmap(bmpScreenCapture, Panel1.ClientRectangle)
            ' Mono paints the panel only, so the grid and then the visible children are added in
            ' that same reverse z-order, front first.
            PictureBox1.DrawToBitmap(bmpScreenCapture, PictureBox1.Bounds)
            For Each c As Control In Panel1.Controls
                If c.Visible Then c.DrawToBitmap(bmpScreenCapture, c.Bounds)
            Next
            Try
                ' FileMode.Create overwrites an existing picture with the same name; any exception
                ' while opening or writing is reported as the file being in use.
                Using fs As New FileStream(dpath & FileName & ".png", FileMode.Create)
                    bmpScreenCapture.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
                End Using
            Catch ex As Exception
                ' The exception text is never empty, so this branch runs for every exception: it
                ' restores the same stacking as the success path and returns, and Finally still
                ' disposes the bitmap.
                If ex.ToString > "" Then
                    PictureBox1.SendToBack()
                    PictureBox2.BringToFront()
                    TextBox1.SendToBack()
                    If GuitarMode = True Then
                        Label2.SendToBack()
                    Else
                        Label2.BringToFront()
                    End If
                    PictureBox1.Visible = True
                    MsgBox(Mnu(7), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Finally
                bmpScreenCapture.Dispose()
            End Try
            ' Restores the stacking: grid at the back, marker on top, name box behind. Label2 goes
            ' behind the grid for the guitar and in front otherwise, matching KeyDKeyp and the
            ' instrument handler.
            PictureBox1.SendToBack()
            PictureBox2.BringToFront()
            TextBox1.SendToBack()
            If GuitarMode = True Then
                Label2.SendToBack()
            Else
                Label2.BringToFront()
            End If
            PictureBox1.Visible = True
            ' The saved notice stays until a click on the grid or a mark, a key in the name box, a
            ' valid fret number or an instrument change hides it.
            Label3.Visible = True

        End If
        Panel1.Width = oldwidth
    End Sub
    Sub CloseLabel3()
        Label3.Visible = False
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles PictureBox1.Click

        ' p is in form client coordinates and is compared directly with the markers' Location and
        ' with fixed Y bands. A column is hit from its mark's X - 5 to X + 45, so the bands follow
        ' any margin or centring shift.
        Dim p As Point = Me.PointToClient(MousePosition)
        Label3.Visible = False


        ' Strings 1 and 6 respond only for the guitar, since their marks are hidden for
        ' four-string instruments.
        If GuitarMode = True Then
            ' Five 50 px bands from Y 127 to 377 put the marker at Y 134, 183, 232, 281 or 330.
            ' For example, with no shift a click at (60, 200) falls in string 2's column (50 to
            ' 100) and band 177 to 227, so PictureBox3 moves to (55, 183). Bounds are exclusive,
            ' so Y = 177 matches no band.
            If p.X > PictureBox9.Location.X - 5 And p.X < PictureBox9.Location.X + 45 Then
                If p.Y > 127 And p.Y < 177 Then
                    PictureBox2.Visible = True
                    Crossloaded1 = True
                    CirkelLoaded1 = False
                    PictureBox2.Location = New Point(PictureBox9.Location.X, 134)
                End If
                If p.Y > 177 And p.Y < 227 Then
                    Crossloaded1 = True
                    CirkelLoaded1 = False
                    PictureBox2.Visible = True
                    PictureBox2.Location = New Point(PictureBox9.Location.X, 183)
                End If
                If p.Y > 227 And p.Y < 277 Then
                    Crossloaded1 = True
                    CirkelLoaded1 = False
                    PictureBox2.Visible = True
                    PictureBox2.Location = New Point(PictureBox9.Location.X, 232)
                End If
                If p.Y > 277 And p.Y < 327 Then
                    Crossloaded1 = True
                    CirkelLoaded1 = False
                    PictureBox2.Visible = True
                    PictureBox2.Location = New Point(PictureBox9.Location.X, 281)
                End If
                If p.Y > 327 And p.Y < 377 Then
                    Crossloaded1 = True
                    CirkelLoaded1 = False
                    PictureBox2.Visible = True
                    PictureBox2.Location = New Point(PictureBox9.Location.X, 330)
                End If
                ' Whatever band was hit, a click in the column ends in the fretted state: nut mark
                ' blank, both flags False and marker shown. This overrides the Crossloaded True
                ' set just above; with no band hit, the marker shows at its last position.
                PictureBox9.Image = Nothing
                CirkelLoaded1 = False
                Crossloaded1 = False
                PictureBox2.Visible = True

            End If
        End If

        ' Strings 2 to 5 use mark PictureBox10 to 13 and marker PictureBox3 to 6, and respond for
        ' every instrument.
        If p.X > PictureBox10.Location.X - 5 And p.X < PictureBox10.Location.X + 45 Then
            If p.Y > 127 And p.Y < 177 Then
                PictureBox3.Visible = True
                Crossloaded2 = True
                CirkelLoaded2 = False
                PictureBox3.Location = New Point(PictureBox10.Location.X, 134)
            End If
            If p.Y > 177 And p.Y < 227 Then
                Crossloaded2 = True
                CirkelLoaded2 = False
                PictureBox3.Visible = True
                PictureBox3.Location = New Point(PictureBox10.Location.X, 183)
            End If
            If p.Y > 227 And p.Y < 277 Then
                Crossloaded2 = True
                CirkelLoaded2 = False
                PictureBox3.Visible = True
                PictureBox3.Location = New Point(PictureBox10.Location.X, 232)
            End If
            If p.Y > 277 And p.Y < 327 Then
                Crossloaded2 = True
                CirkelLoaded2 = False
                PictureBox3.Visible = True
                PictureBox3.Location = New Point(PictureBox10.Location.X, 281)
            End If
            If p.Y > 327 And p.Y < 377 Then
                Crossloaded2 = True
                CirkelLoaded2 = False
                PictureBox3.Visible = True
                PictureBox3.Location = New Point(PictureBox10.Location.X, 330)
            End If
            PictureBox10.Image = Nothing
            PictureBox3.Visible = True
            CirkelLoaded2 = False
            Crossloaded2 = False
        End If
        If p.X > PictureBox11.Location.X - 5 And p.X < PictureBox11.Location.X + 45 Then
            If p.Y > 127 And p.Y < 177 Then
                PictureBox4.Visible = True
                Crossloaded3 = True
                CirkelLoaded3 = False
                PictureBox4.Location = New Point(PictureBox11.Location.X, 134)
            End If
            If p.Y > 177 And p.Y < 227 Then
                Crossloaded3 = True
                CirkelLoaded3 = False
                PictureBox4.Visible = True
                PictureBox4.Location = New Point(PictureBox11.Location.X, 183)
            End If
            If p.Y > 227 And p.Y < 277 Then
                Crossloaded3 = True
                CirkelLoaded3 = False
                PictureBox4.Visible = True
                PictureBox4.Location = New Point(PictureBox11.Location.X, 232)
            End If
            If p.Y > 277 And p.Y < 327 Then
                Crossloaded3 = True
                CirkelLoaded3 = False
                PictureBox4.Visible = True
                PictureBox4.Location = New Point(PictureBox11.Location.X, 281)
            End If
            If p.Y > 327 And p.Y < 377 Then
                Crossloaded3 = True
                CirkelLoaded3 = False
                PictureBox4.Visible = True
                PictureBox4.Location = New Point(PictureBox11.Location.X, 330)
            End If
            PictureBox11.Image = Nothing
            PictureBox4.Visible = True
            CirkelLoaded3 = False
            Crossloaded3 = False
        End If
        If p.X > PictureBox12.Location.X - 5 And p.X < PictureBox12.Location.X + 45 Then
            If p.Y > 127 And p.Y < 177 Then
                PictureBox5.Visible = True
                Crossloaded4 = True
                CirkelLoaded4 = False
                PictureBox5.Location = New Point(PictureBox12.Location.X, 134)
            End If
            If p.Y > 177 And p.Y < 227 Then
                Crossloaded4 = True
                CirkelLoaded4 = False
                PictureBox5.Visible = True
                PictureBox5.Location = New Point(PictureBox12.Location.X, 183)
            End If
            If p.Y > 227 And p.Y < 277 Then
                Crossloaded4 = True
                CirkelLoaded4 = False
                PictureBox5.Visible = True
                PictureBox5.Location = New Point(PictureBox12.Location.X, 232)
            End If
            If p.Y > 277 And p.Y < 327 Then
                Crossloaded4 = True
                CirkelLoaded4 = False
                PictureBox5.Visible = True
                PictureBox5.Location = New Point(PictureBox12.Location.X, 281)
            End If
            If p.Y > 327 And p.Y < 377 Then
                Crossloaded4 = True
                CirkelLoaded4 = False
                PictureBox5.Visible = True
                PictureBox5.Location = New Point(PictureBox12.Location.X, 330)
            End If
            PictureBox12.Image = Nothing
            PictureBox5.Visible = True
            CirkelLoaded4 = False
            Crossloaded4 = False
        End If
        If p.X > PictureBox13.Location.X - 5 And p.X < PictureBox13.Location.X + 45 Then
            If p.Y > 127 And p.Y < 177 Then
                PictureBox6.Visible = True
                Crossloaded5 = True
                CirkelLoaded5 = False
                PictureBox6.Location = New Point(PictureBox13.Location.X, 134)
            End If
            If p.Y > 177 And p.Y < 227 Then
                Crossloaded5 = True
                CirkelLoaded5 = False
                PictureBox6.Visible = True
                PictureBox6.Location = New Point(PictureBox13.Location.X, 183)
            End If
            If p.Y > 227 And p.Y < 277 Then
                Crossloaded5 = True
                CirkelLoaded5 = False
                PictureBox6.Visible = True
                PictureBox6.Location = New Point(PictureBox13.Location.X, 232)
            End If
            If p.Y > 277 And p.Y < 327 Then
                Crossloaded5 = True
                CirkelLoaded5 = False
                PictureBox6.Visible = True
                PictureBox6.Location = New Point(PictureBox13.Location.X, 281)
            End If
            If p.Y > 327 And p.Y < 377 Then
                Crossloaded5 = True
                CirkelLoaded5 = False
                PictureBox6.Visible = True
                PictureBox6.Location = New Point(PictureBox13.Location.X, 330)
            End If
            PictureBox13.Image = Nothing
            PictureBox6.Visible = True
            CirkelLoaded5 = False
            Crossloaded5 = False
        End If
        If GuitarMode = True Then
            If p.X > PictureBox14.Location.X - 5 And p.X < PictureBox14.Location.X + 45 Then
                If p.Y > 127 And p.Y < 177 Then
                    PictureBox7.Visible = True
                    Crossloaded6 = True
                    CirkelLoaded6 = False
                    PictureBox7.Location = New Point(PictureBox14.Location.X, 134)
                End If
                If p.Y > 177 And p.Y < 227 Then
                    Crossloaded6 = True
                    CirkelLoaded6 = False
                    PictureBox7.Visible = True
                    PictureBox7.Location = New Point(PictureBox14.Location.X, 183)
                End If
                If p.Y > 227 And p.Y < 277 Then
                    Crossloaded6 = True
                    CirkelLoaded6 = False
                    PictureBox7.Visible = True
                    PictureBox7.Location = New Point(PictureBox14.Location.X, 232)
                End If
                If p.Y > 277 And p.Y < 327 Then
                    Crossloaded6 = True
                    CirkelLoaded6 = False
                    PictureBox7.Visible = True
                    PictureBox7.Location = New Point(PictureBox14.Location.X, 281)
                End If
                If p.Y > 327 And p.Y < 377 Then
                    Crossloaded6 = True
                    CirkelLoaded6 = False
                    PictureBox7.Visible = True
                    PictureBox7.Location = New Point(PictureBox14.Location.X, 330)
                End If
                PictureBox14.Image = Nothing
                PictureBox7.Visible = True
                CirkelLoaded6 = False
                Crossloaded6 = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cycles string 2's nut mark: X goes to O, O goes to X, and the fretted state (both flags
    ''' False) goes back to O. Every branch hides the marker, so clicking the mark always removes
    ''' the finger dot.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        Label3.Visible = False
        If Crossloaded2 = True Then
            PictureBox10.Image = My.Resources.O
            CirkelLoaded2 = True
            Crossloaded2 = False
            PictureBox3.Visible = False
        ElseIf CirkelLoaded2 = True Then
            PictureBox10.Image = My.Resources.Cross
            CirkelLoaded2 = False
            Crossloaded2 = True
            PictureBox3.Visible = False
        Else
            PictureBox10.Image = My.Resources.O
            PictureBox3.Visible = False
            CirkelLoaded2 = True
        End If
    End Sub

    ''' <summary>
    ''' The same three-state cycle for string 3, with marker PictureBox4.
    ''' </summary>
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Label3.Visible = False
        If Crossloaded3 = True Then
            PictureBox11.Image = My.Resources.O
            CirkelLoaded3 = True
            Crossloaded3 = False
            PictureBox4.Visible = False
        ElseIf CirkelLoaded3 = True Then
            PictureBox11.Image = My.Resources.Cross
            CirkelLoaded3 = False
            Crossloaded3 = True
            PictureBox4.Visible = False
        Else
            PictureBox11.Image = My.Resources.O
            PictureBox4.Visible = False
            CirkelLoaded3 = True
        End If
    End Sub

    ''' <summary>
    ''' The same cycle for string 4, with marker PictureBox5.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        Label3.Visible = False
        If Crossloaded4 = True Then
            PictureBox12.Image = My.Resources.O
            CirkelLoaded4 = True
            Crossloaded4 = False
            PictureBox5.Visible = False
        ElseIf CirkelLoaded4 = True Then
            PictureBox12.Image = My.Resources.Cross
            CirkelLoaded4 = False
            Crossloaded4 = True
            PictureBox5.Visible = False
        Else
            PictureBox12.Image = My.Resources.O
            PictureBox5.Visible = False
            CirkelLoaded4 = True
        End If
    End Sub

    ''' <summary>
    ''' The same cycle for string 5, with marker PictureBox6.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Label3.Visible = False
        If Crossloaded5 = True Then
            PictureBox13.Image = My.Resources.O
            CirkelLoaded5 = True
            Crossloaded5 = False
            PictureBox6.Visible = False
        ElseIf CirkelLoaded5 = True Then
            PictureBox13.Image = My.Resources.Cross
            CirkelLoaded5 = False
            Crossloaded5 = True
            PictureBox6.Visible = False
        Else
            PictureBox13.Image = My.Resources.O
            PictureBox6.Visible = False
            CirkelLoaded5 = True
        End If
    End Sub

    ''' <summary>
    ''' The same cycle for string 6, with marker PictureBox7; its mark is hidden outside guitar
    ''' mode.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        Label3.Visible = False
        If Crossloaded6 = True Then
            PictureBox14.Image = My.Resources.O
            CirkelLoaded6 = True
            Crossloaded6 = False
            PictureBox7.Visible = False
        ElseIf CirkelLoaded6 = True Then
            PictureBox14.Image = My.Resources.Cross
            CirkelLoaded6 = False
            Crossloaded6 = True
            PictureBox7.Visible = False
        Else
            PictureBox14.Image = My.Resources.O
            PictureBox7.Visible = False
            CirkelLoaded6 = True
        End If
    End Sub

    ''' <summary>
    ''' The same cycle for string 1, with marker PictureBox2; its mark is hidden outside guitar
    ''' mode.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Label3.Visible = False
        If Crossloaded1 = True Then
            PictureBox9.Image = My.Resources.O
            CirkelLoaded1 = True
            Crossloaded1 = False
            PictureBox2.Visible = False
        ElseIf CirkelLoaded1 = True Then
            PictureBox9.Image = My.Resources.Cross
            CirkelLoaded1 = False
            Crossloaded1 = True
            PictureBox2.Visible = False
        Else
            PictureBox9.Image = My.Resources.O
            PictureBox2.Visible = False
            CirkelLoaded1 = True
        End If
    End Sub

    ''' <summary>
    ''' Fills Mnu(0) to Mnu(15) from a language file named in the ini file, or from one of four
    ''' built-in sets chosen by the ini value or by the system culture.
    ''' </summary>
    Sub Taal()
        Dim Selectedtongue As String = ""
        ' The value is the line after "<Language>"; a later tag overrides an earlier one.
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\LyricsTextScroller.ini") Then
            Using sr As StreamReader = New StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\LyricsTextScroller.ini")
                Do While sr.Peek() <> -1
                    If sr.ReadLine() = "<Language>" Then
                        Selectedtongue = sr.ReadLine()
                    End If
                Loop
            End Using
        End If
        ' Any value other than the four built-in names is taken as a path to a language file; an
        ' empty or missing value fails File.Exists and falls through to the culture choice.
        If Selectedtongue <> "English" And Selectedtongue <> "Nederlands" And Selectedtongue <> "Deutsch" And Selectedtongue <> "Français" Then
            Dim prob As Boolean = False
            Dim BlockFound As Boolean = False
            Dim FileFound As Boolean = False
            If File.Exists(Selectedtongue) Then
                FileFound = True
                Try
                    Using sr As StreamReader = New StreamReader(Selectedtongue)
                        Do While sr.Peek() <> -1
                            ' The block is the 16 lines after "<ChordsPictureMaker>". If the file
                            ' ends early, ReadLine returns Nothing, which VB compares equal to "",
                            ' so a short block is flagged like an empty line.
                            If sr.ReadLine() = "<ChordsPictureMaker>" Then
                                BlockFound = True
                                For i As Integer = 0 To 15

                                    Mnu(i) = sr.ReadLine

                                    If Mnu(i) = "" Then
                                        prob = True
                                    End If

                                Next
                            End If
                        Loop
                    End Using
                Catch ex As Exception
                    ' A read error is treated like a bad block.
                    prob = True
                End Try

            End If
            ' Three outcomes: a good block jumps to filled and skips the built-ins; a bad block
            ' shows a message and falls back to the culture; a missing file falls back silently.
            ' Any fallback overwrites all 16 entries, so partly read texts never remain.
            If FileFound Then
                If BlockFound = False Or prob = True Then
                    MsgBox("Error in " & Selectedtongue)
                Else
                    GoTo filled
                End If
            End If

            ' ThreeLetterISOLanguageName gives for example "nld", uppercased to "NLD"; every
            ' culture other than the three listed gets English.
            Dim CultureName As String = UCase(System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)

            Select Case CultureName
                Case "NLD"
                    Selectedtongue = "Nederlands"
                Case "DEU"
                    Selectedtongue = "Deutsch"
                Case "FRA"
                    Selectedtongue = "Français"
                Case Else
                    Selectedtongue = "English"

            End Select
        End If
        If Selectedtongue = "English" Then
            Mnu(0) = "Name the Chord"
            Mnu(1) = "No name specified"
            Mnu(2) = "The name of the chord contains illigal characters"
            Mnu(3) = "Save File"
            Mnu(4) = "Chords Picture Maker"
            Mnu(5) = "Not found"
            Mnu(6) = "File saved"
            Mnu(7) = "The file Is in use"
            Mnu(8) = "Fret Nr"
            Mnu(9) = "Guitar"
            Mnu(10) = "Banjo 5 String"
            Mnu(11) = "Banjo 4 string"
            Mnu(12) = "Mandolin"
            Mnu(13) = "Ukulele"
            Mnu(14) = "Bouzouki"
            Mnu(15) = "Mandola"
        End If

        If Selectedtongue = "Nederlands" Then
            Mnu(0) = "Akkoordnaam"
            Mnu(1) = "Geen naam voor het akkoord gegeven"
            Mnu(2) = "De naam van het akkoord bevat ongeldige tekens"
            Mnu(3) = "Opslaan"
            Mnu(4) = "Akkoord-afbeeldingen maken"
            Mnu(5) = "niet gevonden"
            Mnu(6) = "Bestand opgeslagen"
            Mnu(7) = "Het bestand Is in gebruik"
            Mnu(8) = "Fret Nr"
            Mnu(9) = "Gitaar"
            Mnu(10) = "Banjo 5 snaring"
            Mnu(11) = "Banjo 4 snarig"
            Mnu(12) = "Mandoline"
            Mnu(13) = "Ukelele"
            Mnu(14) = "Bouzouki"
            Mnu(15) = "Mandola"
        End If
        If Selectedtongue = "Français" Then
            Mnu(0) = "Nom de l'accord"
            Mnu(1) = "Aucun nom spécifié"
            Mnu(2) = "Le nom de l'accord contient des caractères illégaux"
            Mnu(3) = "Enregistrer le fichier"
            Mnu(4) = "Créateur d'images d'accords"
            Mnu(5) = "non trouvé"
            Mnu(6) = "Fichier enregistré"
            Mnu(7) = "Le fichier est en cours d'utilisation"
            Mnu(8) = "N° de frette"
            Mnu(9) = "Guitare"
            Mnu(10) = "Banjo 5 cordes"
            Mnu(11) = "Banjo 4 cordes"
            Mnu(12) = "Mandoline"
            Mnu(13) = "Ukulélé"
            Mnu(14) = "Bouzouki"
            Mnu(15) = "Mandole"
        End If
        If Selectedtongue = "Deutsch" Then

            Mnu(0) = "Name des chord"
            Mnu(1) = "Kein Name angegeben"
            Mnu(2) = "Der Name der Akkord enthält illigal Zeichen"
            Mnu(3) = "Datei speichern"
            Mnu(4) = "Bilder der Akkorde"
            Mnu(5) = "nicht gefunden"
            Mnu(6) = "Datei gespeichert"
            Mnu(7) = "Die Datei soll im Einsatz"
            Mnu(8) = "Bund Nr"
            Mnu(9) = "Gitarre"
            Mnu(10) = "Banjo 5 String"
            Mnu(11) = "Banjo 4 string"
            Mnu(12) = "Mandoline"
            Mnu(13) = "Ukulele"
            Mnu(14) = "Bouzouki"
            Mnu(15) = "Mandola"

        End If

filled:
    End Sub

    ''' <summary>
    ''' Re-fits the panel to the name after the fret number changes; it does nothing while the
    ''' placeholder shows, recognised by a font below 45 pt.
    ''' </summary>
    Private Sub TB1Check()
        If TextBox1.Font.Size < 45 Then
            Exit Sub
        End If
        temptext = TextBox1.Text
        sel = TextBox1.SelectionStart
        Dim BaseWidth As Integer
        ' The base width includes the number's margin: CorWidth + 50 for one digit and CorWidth +
        ' 83 for two. Only the no-number branch refreshes Label5, so the other branch measures the
        ' name text it was last given.
        If Val(TextBox2.Text) > 0 Then
            BaseWidth = CorWidth + Shift + PosNumber
            PreviousLabelWidth = BaseWidth
        Else
            BaseWidth = CorWidth
            Label5.Text = TextBox1.Text
            PreviousLabelWidth = Panel1.Width
        End If

        sel = TextBox1.SelectionStart

        ' If the name fits, BeginInstelling puts the controls back at their base positions;
        ' without a fret number it changes nothing.
        If Label5.Width <= BaseWidth Then
            BeginInstelling()
            Exit Sub
        End If

        ' The panel grows to the name's width and the offset is half the excess. For example, with
        ' Label5 at 421 and PreviousLabelWidth at 350, the result is 71 / 2 = 35.5, which the
        ' Short assignment rounds half to even, giving 36. The offset is measured from the base
        ' width, so the controls must be at their base positions, as TBNul or BeginInstelling
        ' leave them just before.
        Verschil = Math.Floor(Label5.Width - PreviousLabelWidth) / 2
        Panel1.Width = Label5.Width
        TextBox1.Width = Panel1.Width
        ShiftPicPos()
    End Sub


    Private Sub textBox2_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox2.KeyDown


        ' MaxLength does not limit text set in code. Instead, any key other than Backspace, Left
        ' or Right on a two-character box clears it first, with the number and its margin, and the
        ' number starts over.
        If TextBox2.TextLength > 1 And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right Then
            TextBox2.Text = ""
            TBNul()
            Nrvoor = False
            Shift = 0
            TB1Check()
        End If

        ' Delete is handled here so that its result goes through the same checks and layout as
        ' typed digits.
        If e.KeyCode = Keys.Delete Then
            sel = TextBox2.SelectionStart
            e.Handled = True
            ' Nothing is deleted when the caret is at the end (0 of 0, 1 of 1, 2 of 2).
            If Not (TextBox2.SelectionStart = 0 And TextBox2.TextLength = 0) Then
                If Not (TextBox2.SelectionStart = 1 And TextBox2.TextLength = 1) Then
                    If Not (TextBox2.SelectionStart = 2 And TextBox2.TextLength = 2) Then
                        ' The remaining cases are caret 0 of 1 (clear), 0 of 2 (drop the first
                        ' digit, so "12" becomes "2") and 1 of 2 (drop the second).
                        If TextBox2.SelectionStart = 0 And TextBox2.TextLength = 1 Then
                            TextBox2.Text = ""
                        End If
                        If TextBox2.SelectionStart = 0 And TextBox2.TextLength = 2 Then
                            TextBox2.Text = TextBox2.Text.Remove(0, 1)
                        End If

                        If TextBox2.SelectionStart = 1 And TextBox2.TextLength = 2 Then
                            TextBox2.Text = TextBox2.Text.Remove(1, 1)
                        End If
                        ' NoSel makes KeyDKeyp restore the caret and skip insertion, then re-check
                        ' the number and lay it out again.
                        NoSel = True

                        KeyDKeyp()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Every character is marked handled, so the box never edits itself; KeyDKeyp applies the
    ''' character.
    ''' </summary>
    Private Sub textBox2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox2.KeyPress

        TChar = e.KeyChar
        e.Handled = True
        KeyDKeyp()

    End Sub
    ''' <summary>
    ''' Applies TChar to the fret number, checks the result and sets the margin, Label2 and the
    ''' panel for a one- or two-digit number, or clears all of it.
    ''' </summary>
    Sub KeyDKeyp()
        temptext = TextBox2.Text

        ' After Delete the caret saved in sel is put back; otherwise the current caret is taken.
        If NoSel Then
            TextBox2.SelectionStart = sel
        Else
            sel = TextBox2.SelectionStart
            If sel = 1 Then TextBox2.SelectionLength = 2
        End If
        Dim AddBack As Boolean = False

        ' Enter moves focus to the name box: with the placeholder showing, all of it is selected
        ' so that typing replaces it; otherwise the caret goes to the end.
        If TChar = Chr(13) Then

            If TextBox1.Font.Size < 45 Then
                TextBox1.SelectAll()
                TextBox1.Select()
                NoSel = False
                Exit Sub
            End If
            TextBox1.SelectionStart = TextBox1.Text.Length
            TextBox1.Select()
            NoSel = False
            Exit Sub

        End If
        Label3.Visible = False
        ' Backspace removes the character before the caret: a single digit clears the box, with
        ' two digits caret 1 drops the first and caret 2 the second, and with the caret at 0
        ' nothing is removed.
        If TChar = Chr(8) Then
            TChar = ""
            AddBack = True
            If TextBox2.Text.Length = 1 Then
                sel = 0
                TextBox2.Text = ""
            End If
            If TextBox2.Text.Length = 2 Then
                If sel = 1 Then
                    sel = 0
                    TextBox2.Text = TextBox2.Text.Remove(0, 1)
                End If
                If sel = 2 Then
                    sel = 1
                    TextBox2.Text = TextBox2.Text.Remove(1, 1)
                End If
            End If
        End If

        ' Any other character is inserted at the caret; a third digit cannot arise, because the
        ' KeyDown handler has already cleared a two-character box.
        If AddBack = False Then

            If NoSel = False Then
                TextBox2.Text = TextBox2.Text.Insert(sel, TChar)
                sel += 1
            End If
        End If
        TChar = ""

        ' Anything non-numeric, including an empty box after Backspace, clears the number and its
        ' margin and re-fits the name to the unshifted layout.
        If Not IsNumeric(TextBox2.Text) Then

            TextBox2.Text = ""
            Label2.Visible = False
            TBNul()
            Nrvoor = False
            Shift = 0
            TB1Check()
            NoSel = False


            Exit Sub

        End If


        ' With an empty name the placeholder returns at 26 pt bold, below the 45 pt threshold that
        ' marks placeholder mode, and is selected.
        If TextBox1.Text.Length = 0 Then
            Dim f2 As Font = TextBox1.Font
            TextBox1.Font = New Font(f2.FontFamily, 26, FontStyle.Bold)
            TextBox1.Text = Mnu(0)
            TextBox1.SelectAll()
        End If
        ' A value of 0, such as "0" or "00", is treated like no number.
        If Val(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
            Label2.Text = ""
            Label2.Visible = False
            TBNul()
            Nrvoor = False
            Shift = 0
            TB1Check()
            NoSel = False

            Exit Sub
        End If

        ' One digit: a 50 px margin; BeginInstelling places the controls for it, and TB1Check then
        ' re-centres them if the name is wider.
        If TextBox2.Text.Length = 1 And Val(TextBox2.Text) > 0 Then
            Shift = 50
            PosNumber = 0
            Label2.Text = TextBox2.Text
            Nrvoor = True
            BeginInstelling()
            If GuitarMode = True Then
                Label2.SendToBack()
            Else
                Label2.BringToFront()
            End If

            Label2.Visible = True
            TextBox2.Text = TextBox2.Text

            If Not (NoSel) Then TextBox2.SelectionStart = sel
            TB1Check()

            NoSel = False
            Exit Sub
        End If

        ' Two digits: 50 + 33 px of margin, so that the wider number fits left of the grid.
        If TextBox2.Text.Length = 2 Then
            Shift = 50
            PosNumber = 33
            Label2.Text = TextBox2.Text
            Nrvoor = True
            BeginInstelling()
            If GuitarMode = True Then
                Label2.SendToBack()
            Else
                Label2.BringToFront()
            End If
            Label2.Visible = True
            If Not (NoSel) Then TextBox2.SelectionStart = sel
            TB1Check()

            NoSel = False
            Exit Sub
        End If


        ' Reached only for a numeric, non-zero text that is neither one nor two characters long.
        NoSel = False

    End Sub


    ''' <summary>
    ''' Places every control at its base position for the current margin; positions are absolute, so
    ''' any earlier ShiftPicPos offset is undone, and nothing changes without a fret number.
    ''' </summary>
    Private Sub BeginInstelling()
        If Val(TextBox2.Text) > 0 Then
            ' One digit: the grid at X 50, the columns at 56, 105, ... 301, and the panel CorWidth
            ' + 50 wide.
            If TextBox2.Text.Length = 1 Then
                Panel1.Width = CorWidth + Shift
                PictureBox1.Location = New Point(Shift, PictureBox1.Location.Y)
                PictureBox2.Location = New Point(6 + Shift, PictureBox2.Location.Y)
                PictureBox3.Location = New Point(55 + Shift, PictureBox3.Location.Y)
                PictureBox4.Location = New Point(104 + Shift, PictureBox4.Location.Y)
                PictureBox5.Location = New Point(153 + Shift, PictureBox5.Location.Y)
                PictureBox6.Location = New Point(202 + Shift, PictureBox6.Location.Y)
                PictureBox7.Location = New Point(251 + Shift, PictureBox7.Location.Y)
                PictureBox9.Location = New Point(6 + Shift, PictureBox9.Location.Y)
                PictureBox10.Location = New Point(55 + Shift, PictureBox10.Location.Y)
                PictureBox11.Location = New Point(104 + Shift, PictureBox11.Location.Y)
                PictureBox12.Location = New Point(153 + Shift, PictureBox12.Location.Y)
                PictureBox13.Location = New Point(202 + Shift, PictureBox13.Location.Y)
                PictureBox14.Location = New Point(251 + Shift, PictureBox14.Location.Y)
                TextBox1.Width = Panel1.Width

                If GuitarMode = True Then
                    Label2.Location = New Point(-5, 112)
                Else
                    Label2.Location = New Point(20, 112)
                End If
                TextBox1.SendToBack()
            End If
            ' Two digits: a margin of 83, the grid at X 83, the columns at 89 ... 334, and the
            ' panel CorWidth + 83 wide.
            If TextBox2.Text.Length = 2 Then

                Panel1.Width = CorWidth + Shift + PosNumber
                PictureBox1.Location = New Point((Shift + PosNumber), PictureBox1.Location.Y)
                PictureBox2.Location = New Point(6 + Shift + PosNumber, PictureBox2.Location.Y)
                PictureBox3.Location = New Point(55 + Shift + PosNumber, PictureBox3.Location.Y)
                PictureBox4.Location = New Point(104 + Shift + PosNumber, PictureBox4.Location.Y)
                PictureBox5.Location = New Point(153 + Shift + PosNumber, PictureBox5.Location.Y)
                PictureBox6.Location = New Point(202 + Shift + PosNumber, PictureBox6.Location.Y)
                PictureBox7.Location = New Point(251 + Shift + PosNumber, PictureBox7.Location.Y)
                PictureBox9.Location = New Point(6 + Shift + PosNumber, PictureBox9.Location.Y)
                PictureBox10.Location = New Point(55 + Shift + PosNumber, PictureBox10.Location.Y)
                PictureBox11.Location = New Point(104 + Shift + PosNumber, PictureBox11.Location.Y)
                PictureBox12.Location = New Point(153 + Shift + PosNumber, PictureBox12.Location.Y)
                PictureBox13.Location = New Point(202 + Shift + PosNumber, PictureBox13.Location.Y)
                PictureBox14.Location = New Point(251 + Shift + PosNumber, PictureBox14.Location.Y)
                TextBox1.Width = Panel1.Width

                TextBox1.SendToBack()
                If GuitarMode = True Then
                    Label2.Location = New Point(-5, 112)
                Else
                    Label2.Location = New Point(20, 112)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the fret number and puts the panel and every control back at margin 0; setting
    ''' TextBox2.Text here raises no KeyPress, so KeyDKeyp does not run again.
    ''' </summary>
    Sub TBNul()
        Label2.Text = ""
        TextBox2.Text = ""
        Panel1.Width = CorWidth
        PictureBox1.Location = New Point(0, PictureBox1.Location.Y)
        PictureBox2.Location = New Point(6, PictureBox2.Location.Y)
        PictureBox3.Location = New Point(55, PictureBox3.Location.Y)
        PictureBox4.Location = New Point(104, PictureBox4.Location.Y)
        PictureBox5.Location = New Point(153, PictureBox5.Location.Y)
        PictureBox6.Location = New Point(202, PictureBox6.Location.Y)
        PictureBox7.Location = New Point(251, PictureBox7.Location.Y)
        PictureBox9.Location = New Point(6, PictureBox9.Location.Y)
        PictureBox10.Location = New Point(55, PictureBox10.Location.Y)
        PictureBox11.Location = New Point(104, PictureBox11.Location.Y)
        PictureBox12.Location = New Point(153, PictureBox12.Location.Y)
        PictureBox13.Location = New Point(202, PictureBox13.Location.Y)
        PictureBox14.Location = New Point(251, PictureBox14.Location.Y)
        TextBox1.Width = Panel1.Width
        Label2.Visible = False
    End Sub

    ''' <summary>
    ''' Moves the grid, markers, marks and Label2 by Verschil, relative to where they are. Repeated
    ''' calls add up, so callers pass only the change since PreviousLabelWidth or start from base
    ''' positions.
    ''' </summary>
    Sub ShiftPicPos()
        PictureBox1.Location = New Point(PictureBox1.Location.X + Verschil, PictureBox1.Location.Y)
        PictureBox2.Location = New Point(PictureBox2.Location.X + Verschil, PictureBox2.Location.Y)
        PictureBox3.Location = New Point(PictureBox3.Location.X + Verschil, PictureBox3.Location.Y)
        PictureBox4.Location = New Point(PictureBox4.Location.X + Verschil, PictureBox4.Location.Y)
        PictureBox5.Location = New Point(PictureBox5.Location.X + Verschil, PictureBox5.Location.Y)
        PictureBox6.Location = New Point(PictureBox6.Location.X + Verschil, PictureBox6.Location.Y)
        PictureBox7.Location = New Point(PictureBox7.Location.X + Verschil, PictureBox7.Location.Y)
        PictureBox9.Location = New Point(PictureBox9.Location.X + Verschil, PictureBox9.Location.Y)
        PictureBox10.Location = New Point(PictureBox10.Location.X + Verschil, PictureBox10.Location.Y)
        PictureBox11.Location = New Point(PictureBox11.Location.X + Verschil, PictureBox11.Location.Y)
        PictureBox12.Location = New Point(PictureBox12.Location.X + Verschil, PictureBox12.Location.Y)
        PictureBox13.Location = New Point(PictureBox13.Location.X + Verschil, PictureBox13.Location.Y)
        PictureBox14.Location = New Point(PictureBox14.Location.X + Verschil, PictureBox14.Location.Y)
        Label2.Location = New Point(Label2.Location.X + Verschil, Label2.Location.Y)
    End Sub

    Private Sub textBox1_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown


        ' While text is selected, any key first cuts the selection to the clipboard and keeps the
        ' caret at its start. Delete, Backspace and Enter are then suppressed so they don't also
        ' remove a character.
        If TextBox1.SelectionLength > 0 Then
            Dim sel As Integer = TextBox1.SelectionStart
            Me.TextBox1.Cut()
            TextBox1.SelectionStart = sel
            If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.Return) Then
                e.SuppressKeyPress = True
            End If
        End If

    End Sub

    Private Sub textBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Characters never reach the box directly; KeyInput applies each one. An empty box sets
        ' BK2 so the first character is capitalised.
        InputChar = e.KeyChar
        If TextBox1.Text.Length = 0 Then BK2 = True
        KeyInput()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies one typed character to the chord name: it capitalises the first letter and a letter
    ''' after "/", caps the name's width, and widens and re-centres the panel for a long name.
    ''' </summary>
    Private Sub KeyInput()
        sel = TextBox1.SelectionStart
        ' A null character with the caret at the end is ignored.
        If TextBox1.Text.Length = sel And Asc(InputChar) = 0 Then Exit Sub
        ' Esc, Enter and the other control characters (Ctrl+A, Ctrl+V, ...) never enter the name,
        ' even though the box is multiline. Backspace is applied below.
        If Char.IsControl(InputChar) And InputChar <> Chr(8) Then Exit Sub
        Dim AddBack As Boolean = False
        temptext = TextBox1.Text

        ' In placeholder mode the first key other than Backspace or Space replaces the placeholder
        ' with itself uppercased at bold 48 pt; for example, "a" gives "A" with the caret after
        ' it.
        If TextBox1.Font.Size < 45 Then
            If InputChar = Chr(8) Or InputChar = Chr(32) Then
                InputChar = ""
                Exit Sub
            End If
            temptext = InputChar
            InputChar = ""

            TextBox1.Text = UCase(temptext)
            TextBox1.SelectionStart = 1
            TextBox1.ForeColor = Color.Black
            Dim f2 As Font = TextBox1.Font
            TextBox1.Font = New Font(f2.FontFamily, 48, FontStyle.Bold)

            Label3.Visible = False
            Exit Sub
        End If

        ' An empty name ignores Space and Backspace, so a name cannot start with a space typed
        ' into an empty box.
        If TextBox1.Text.Length = 0 And (InputChar = Chr(0) Or InputChar = Chr(8) Or InputChar = Chr(32)) Then
            Exit Sub
        End If
        Label3.Visible = False
        If InputChar = Chr(8) And sel > 0 Then
            TextBox1.Text = TextBox1.Text.Remove(sel - 1, 1)
            TextBox1.SelectionStart = sel - 1
            AddBack = True
        End If


        ' Label4 measures the text after any Backspace but before the new character is inserted.
        Label4.Text = TextBox1.Text

        ' Deleting the first character sets BK2, so the next character typed at the start is
        ' capitalised.
        If InputChar = Chr(8) And sel = 1 Then BK2 = True

        If Asc(InputChar) = 8 Then InputChar = ""

        ' Insertion happens only with the caret past position 0; at position 0 of a non-empty name
        ' a character goes in only through the BK2 block below.
        If Not (AddBack) And TextBox1.SelectionStart > 0 Then
            TextBox1.Text = TextBox1.Text.Insert(sel, InputChar)
            TextBox1.SelectionStart = sel + 1
        End If

        If TextBox1.SelectionStart = 0 And BK2 = True And Asc(InputChar) > 0 Then
            InputChar = UCase(InputChar)
            If TextBox1.Text.Length > 0 Then TextBox1.Text = InputChar & TextBox1.Text
            TextBox1.SelectionStart = 1
            BK2 = False
        End If

        ' Typing into an empty name makes the uppercased character the whole name.
        If AddBack = False And TextBox1.Text.Length = 0 Then
            temptext = InputChar
            InputChar = ""

            TextBox1.Text = UCase(temptext)
            TextBox1.SelectionStart = sel + 1
            BK2 = False
            Exit Sub
        End If


        Dim BaseWidth As Integer
        BaseWidth = CorWidth + Shift + PosNumber
        ' Without a fret number, a name that fits the base width returns the layout to margin 0
        ' first.
        If (Label4.Width <= BaseWidth) And Not (Nrvoor) Then
            TBNul()
        End If
        temptext = TextBox1.Text

        Label5.Text = TextBox1.Text

        ' Slash capitalisation: a character typed right after "/" is uppercased ("C/g" gives
        ' "C/G"), and typing "/" before a letter uppercases that letter.
        If AddBack = False And Label5.Width < Label1.Location.X - 10 And sel + 1 <= Label5.Width Then
            If sel > 0 Then
                If Mid(Label5.Text, sel, 1) = "/" Then
                    Mid(Label5.Text, sel + 1, 1) = UCase(Mid(Label5.Text, sel + 1, 1))
                    TextBox1.Text = Label5.Text
                    TextBox1.SelectionStart = sel + 1
                Else
                    If sel + 2 <= Label5.Text.Length Then
                        If Mid(Label5.Text, sel + 1, 1) = "/" Then
                            Mid(Label5.Text, sel + 2, 1) = UCase(Mid(Label5.Text, sel + 2, 1))
                            TextBox1.Text = Label5.Text
                            TextBox1.SelectionStart = sel + 1
                        End If
                    End If
                End If
                Label5.Text = TextBox1.Text
                ' If capitalising made the name too wide, the inserted character is removed again.
                If Label5.Width > Label1.Location.X - 10 Then
                    temptext = temptext.Remove(sel, 1)
                    TextBox1.Text = temptext

                    TextBox1.SelectionStart = sel
                End If
            End If
        End If

        Label5.Text = TextBox1.Text

        sel = TextBox1.SelectionStart

        ' The name may be at most Label1.Location.X - 10 pixels wide; a character that passes this
        ' limit is removed again, so the name stays as it was.
        If Label5.Width > Label1.Location.X - 10 Then
            TextBox1.Text = TextBox1.Text.Remove(sel - 1, 1)
            Label5.Text = TextBox1.Text
            TextBox1.SelectionStart = sel - 1
            Exit Sub
        End If

        If Not (Nrvoor) Then
            ShiftAtClick = 0
            Shift = 0
            PosNumber = 0

        End If
        ' PreviousLabelWidth never counts below the base width, so the first growth past the base
        ' is measured from the base.
        If PreviousLabelWidth <= BaseWidth Then
            PreviousLabelWidth = BaseWidth
        End If
        ' A name that fits needs no centring: with a fret number, BeginInstelling undoes earlier
        ' shifts.
        If Label5.Width <= BaseWidth Then

            If Nrvoor Then
                BeginInstelling()
            End If
            PreviousLabelWidth = Label5.Width
            Exit Sub
        End If
        ' Offsets are incremental. With a base of 350, growing from 350 to 380 gives 15, then from
        ' 380 to 396 gives 8; the total of 23 is (396 - 350) / 2. Shrinking gives a negative
        ' offset that moves the controls back.
        Verschil = Math.Floor(Label5.Width - PreviousLabelWidth) / 2

        Panel1.Width = Label5.Width
        If Panel1.Width <= BaseWidth Then
            If Nrvoor Then
                BeginInstelling()
                Exit Sub
            End If
            TBNul()
            Exit Sub
        End If

        TextBox1.Width = Panel1.Width


        ' While the name is at most 6 px over the base, the panel widens but nothing is shifted.
        If Label5.Width - 6 > BaseWidth Then
            ShiftPicPos()
        End If

        ' Records the width this shift was measured against, never below the base width.
        If Label5.Width >= BaseWidth Then
            PreviousLabelWidth = Label5.Width
        Else
            PreviousLabelWidth = BaseWidth
        End If

    End Sub

    ''' <summary>
    ''' Clicking the placeholder clears it and switches to bold 48 pt, so KeyInput then treats
    ''' typing as normal editing; an empty box sets BK2 for a capital first letter.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If TextBox1.Font.Size < 45 Then
            TextBox1.Text = ""
            Dim f2 As Font = TextBox1.Font
            TextBox1.Font = New Font(f2.FontFamily, 48, FontStyle.Bold)
        End If
        If TextBox1.Text.Length = 0 Then
            BK2 = True

        End If
    End Sub

    ''' <summary>
    ''' Switches between the six-string grid (index 0) and the four-string grid for every other
    ''' instrument. Each switch resets every string through SetupBoxes and re-applies the fret
    ''' margin through BeginInstelling.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Label3.Visible = False
        Me.Text = Mnu(4)

        ' For four strings, strings 1 and 6 are hidden; SetupBoxes leaves the marks' visibility
        ' alone, so they stay hidden until the guitar is chosen again.
        If ComboBox1.SelectedIndex <> 0 Then
            GuitarMode = False
            PictureBox2.Visible = False
            PictureBox7.Visible = False
            PictureBox9.Visible = False
            PictureBox14.Visible = False

            SetupBoxes()

            PictureBox1.Image = My.Resources.frets_4

            Label2.Location = New Point(20, 112)

            ' SetupBoxes put every control at unshifted X, so the fret number's margin is applied
            ' again here.
            BeginInstelling()

            Label2.BringToFront()

        Else
            GuitarMode = True
            ' The markers shown here are hidden again by SetupBoxes, so only the marks of strings
            ' 1 and 6 reappear.
            PictureBox2.Visible = True
            PictureBox7.Visible = True
            PictureBox9.Visible = True
            PictureBox14.Visible = True

            SetupBoxes()

            PictureBox1.Image = My.Resources.Frets_6
            Label2.Location = New Point(-5, 112)

            BeginInstelling()
            Label2.SendToBack()
        End If
        TextBox1.Focus()
    End Sub


End Class
