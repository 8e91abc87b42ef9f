' Draws a clickable keyboard of 14 light keys (N1 to N14) and 10 black keys (HN1 to HN10), takes a
' chord name typed into TextBox1, and saves Panel1 as a PNG. Form1_Load first reads the picture
' folder from the ini file, then calls Taal to fill the seven mnu strings, then lays out the keys
' and shrinks the name font to fit the panel. Key clicks toggle each key's BackColor, and
' Button1_Click reads those colors back to decide whether anything is marked. Every typed
' character goes from the KeyPress handler into KeyInput, which edits the text itself using the
' shared fields TBbegin, BK2, sel and InputChar. Saving renders the panel to a bitmap, so the
' black keys are reordered before the render and restored after it.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.AccessControl

Partial Public Class Form1
    ''' <summary>
    ''' User32 call that Form1_Load uses to stop the form redrawing: it passes the form handle at
    ''' the start of layout and a zero handle at the end to release the lock.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Unmarked color of the light keys. Button1_Click treats any other color as a marked key, so
    ''' the click handlers must restore exactly this value.
    ''' </summary>
    Dim NoteColor As Color = Color.FromArgb(205, 205, 205)
    ''' <summary>
    ''' Marked color shared by light and black keys; every click handler toggles a key between this
    ''' and its unmarked color.
    ''' </summary>
    Dim SelectedNoteColor As Color = Color.Lime
    ''' <summary>
    ''' Language value read from the ini's &lt;Language&gt; entry. Taal uses one of the four
    ''' built-in names directly and treats any other value as a path to a file of custom strings.
    ''' </summary>
    Dim Menutaal As String = ""
    ''' <summary>
    ''' Folder taken from the ini's &lt;PictureFolder&gt; entry; Form1_Load replaces it with
    ''' localdir when it is empty or does not exist. Pictures are saved under its Chords\Keyboard
    ''' subfolder.
    ''' </summary>
    Dim UserMap As String = ""
    ''' <summary>
    ''' Settings folder under local application data that holds the ini file; Form1_Load creates it
    ''' if it is missing.
    ''' </summary>
    Dim localdir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller"
    ''' <summary>
    ''' Font of TextBox1 at load time, the starting size for the fitting loop in Form1_Load.
    ''' </summary>
    Dim LB As Font
    ''' <summary>
    ''' False while TextBox1 shows the placeholder mnu(0). The first accepted key replaces the
    ''' placeholder and sets this True, and Button1_Click sets it False again when the name is
    ''' missing.
    ''' </summary>
    Dim TBbegin As Boolean = False
    ''' <summary>
    ''' Seven UI strings at indexes 0 to 6: placeholder, no-name message, bad-character message,
    ''' button text, saved text, file-in-use message and no-chord text.
    ''' </summary>
    Dim mnu(6) As String
    ''' <summary>
    ''' Set at the end of KeyInput to the measured name width, capped at the panel width.
    ''' </summary>
    Dim PreviousLabelWidth As Integer = 0
    ''' <summary>
    ''' Scratch copy of the text that KeyInput restores from when an edit must be undone.
    ''' </summary>
    Dim temptext As String = ""
    ''' <summary>
    ''' Caret index captured at the start of KeyInput; being a Byte, it holds 0 to 255.
    ''' </summary>
    Dim sel As Byte = 0
    ''' <summary>
    ''' Set when the text is empty or a backspace leaves the caret at the start. It tells KeyInput
    ''' to upper-case the next character and put it in front of the text.
    ''' </summary>
    Dim BK2 As Boolean = False
    ''' <summary>
    ''' Character passed from KeyPress to KeyInput. KeyInput sets it to vbNullChar to mean there is
    ''' nothing left to insert.
    ''' </summary>
    Dim InputChar As Char

    Private Sub N1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N1.Paint
        ' The 2-pixel pen is drawn at an offset of 1, so the outline stays inside the control;
        ' adjacent keys overlap, so their borders merge into one line.
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N1.Width - 2, N1.Height - 2)
    End Sub


    Private Sub N2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N2.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N2.Height - 2)
    End Sub
    Private Sub N3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N3.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N3.Width - 2, N3.Height - 2)
    End Sub
    Private Sub N4_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N4.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N4.Height - 2)
    End Sub
    Private Sub N5_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N5.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N5.Height - 2)
    End Sub
    Private Sub N6_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N6.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N6.Height - 2)
    End Sub
    Private Sub N7_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N7.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N7.Height - 2)
    End Sub
    Private Sub N8_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N8.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N8.Height - 2)
    End Sub
    Private Sub N9_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N9.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N9.Height - 2)
    End Sub
    Private Sub N10_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N10.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N10.Height - 2)
    End Sub
    Private Sub N11_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N11.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N11.Height - 2)
    End Sub
    Private Sub N12_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N12.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N12.Height - 2)
    End Sub
    Private Sub N13_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N13.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N13.Height - 2)
    End Sub
    Private Sub N14_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles N14.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, N2.Width - 2, N14.Height - 2)
    End Sub

    Private Sub hN1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN1.Paint
        ' Black keys get the same inset 2-pixel border, which separates them from the light keys
        ' they overlap.
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN1.Width - 2, HN1.Height - 2)
    End Sub
    Private Sub hN2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN2.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN2.Width - 2, HN2.Height - 2)
    End Sub
    Private Sub hN3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN3.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN3.Width - 2, HN3.Height - 2)
    End Sub
    Private Sub hN4_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN4.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN4.Width - 2, HN4.Height - 2)
    End Sub
    Private Sub hN5_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN5.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN5.Width - 2, HN5.Height - 2)
    End Sub
    Private Sub hN6_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN6.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN6.Width - 2, HN6.Height - 2)
    End Sub
    Private Sub hN7_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN7.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN7.Width - 2, HN7.Height - 2)
    End Sub
    Private Sub hN8_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN8.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN8.Width - 2, HN8.Height - 2)
    End Sub
    Private Sub hN9_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN9.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN9.Width - 2, HN9.Height - 2)
    End Sub
    Private Sub hN10_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles HN10.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black, 2), 1, 1, HN10.Width - 2, HN10.Height - 2)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Redraw stays frozen while dozens of controls are resized and moved; the lock is released
        ' at the end of this handler.
        LockWindowUpdate(Me.Handle)
        OpslaanLabel.Visible = False
        If Not IO.Directory.Exists(localdir) Then
            IO.Directory.CreateDirectory(localdir)
        End If
        ' Each line equal to the tag makes the following line its value, so the last
        ' <PictureFolder> in the file wins. If the file is missing, UserMap stays empty and falls
        ' back below.
        If IO.File.Exists(localdir & "\LyricsTextScroller.ini") Then
            Using sw As New StreamReader(localdir & "\LyricsTextScroller.ini")
                While sw.Peek <> -1
                    If sw.ReadLine = "<PictureFolder>" Then UserMap = sw.ReadLine
                End While
            End Using
        End If
        If UserMap = "" Or Not IO.Directory.Exists(UserMap) Then
            UserMap = localdir
        End If

        ' Taal must run before any mnu entry is read for the button text, placeholder or status
        ' label.
        Taal()

        ' All light keys start unmarked, which is the state Button1_Click reads as no chord
        ' chosen.
        N1.BackColor = NoteColor
        N2.BackColor = NoteColor
        N3.BackColor = NoteColor
        N4.BackColor = NoteColor
        N5.BackColor = NoteColor
        N6.BackColor = NoteColor
        N7.BackColor = NoteColor
        N8.BackColor = NoteColor
        N9.BackColor = NoteColor
        N10.BackColor = NoteColor
        N11.BackColor = NoteColor
        N12.BackColor = NoteColor
        N13.BackColor = NoteColor
        N14.BackColor = NoteColor

        TextBox1.Location = New Point(0, 0)
        Button1.Text = mnu(3)

        ' Each light key is 18 pixels wide and 110 tall.
        Dim w As Byte = 18
        N1.Width = w
        N1.Height = 110
        N2.Width = w
        N2.Height = 110
        N3.Width = w
        N3.Height = 110
        N4.Width = w
        N4.Height = 110
        N5.Width = w
        N5.Height = 110
        N6.Width = w
        N6.Height = 110
        N7.Width = w
        N7.Height = 110
        N8.Width = w
        N8.Height = 110
        N9.Width = w
        N9.Height = 110
        N10.Width = w
        N10.Height = 110
        N11.Width = w
        N11.Height = 110
        N12.Width = w
        N12.Height = 110
        N13.Width = w
        N13.Height = 110
        N14.Width = w
        N14.Height = 110
        ' The step between keys is the width minus 2 (16 pixels), so neighbours overlap by 2
        ' pixels and their borders coincide. Example: if N1 is at x, N2 is at x+16 and N14 is at
        ' x+208.
        w = w - 2

        ' N1 keeps its designer X position; all keys share the top edge at 53.
        N1.Location = New Point(N1.Location.X, 53)
        N2.Location = New Point(N1.Location.X + w, 53)
        N3.Location = New Point(N2.Location.X + w, 53)
        N4.Location = New Point(N3.Location.X + w, 53)
        N5.Location = New Point(N4.Location.X + w, 53)
        N6.Location = New Point(N5.Location.X + w, 53)
        N7.Location = New Point(N6.Location.X + w, 53)
        N8.Location = New Point(N7.Location.X + w, 53)
        N9.Location = New Point(N8.Location.X + w, 53)
        N10.Location = New Point(N9.Location.X + w, 53)
        N11.Location = New Point(N10.Location.X + w, 53)
        N12.Location = New Point(N11.Location.X + w, 53)
        N13.Location = New Point(N12.Location.X + w, 53)
        N14.Location = New Point(N13.Location.X + w, 53)

        ' Black keys are 12 wide and 70 tall and share the same top, so they cover only the upper
        ' part of the light keys.
        w = 12

        HN1.Width = w
        HN1.Height = 70
        HN2.Width = w
        HN2.Height = 70
        HN3.Width = w
        HN3.Height = 70
        HN4.Width = w
        HN4.Height = 70
        HN5.Width = w
        HN5.Height = 70
        HN6.Width = w
        HN6.Height = 70
        HN7.Width = w
        HN7.Height = 70
        HN8.Width = w
        HN8.Height = 70
        HN9.Width = w
        HN9.Height = 70
        HN10.Width = w
        HN10.Height = 70

        ' Each black key starts 11 pixels into the light key it follows, so it straddles the
        ' boundary: over N1 it spans x+11 to x+23, while N2 starts at x+16. Skipping N3, N7, N10
        ' and N14 gives groups of two and three black keys.
        HN1.Location = New Point(N1.Location.X + 11, 53)
        HN2.Location = New Point(N2.Location.X + 11, 53)
        HN3.Location = New Point(N4.Location.X + 11, 53)
        HN4.Location = New Point(N5.Location.X + 11, 53)
        HN5.Location = New Point(N6.Location.X + 11, 53)
        HN6.Location = New Point(N8.Location.X + 11, 53)
        HN7.Location = New Point(N9.Location.X + 11, 53)
        HN8.Location = New Point(N11.Location.X + 11, 53)
        HN9.Location = New Point(N12.Location.X + 11, 53)
        HN10.Location = New Point(N13.Location.X + 11, 53)

        ' The panel ends 4 pixels past the last key's right edge, which is N14.X+18.
        Panel1.Width = (N14.Right + 4)

        TextBox1.ForeColor = Color.Black
        TextBox1.Text = mnu(0)

        OpslaanLabel.Text = mnu(4)

        ' Hidden autosized Label2 measures the text in a given font. The font shrinks by 0.5 pt
        ' until the text fits within the panel width minus 5, and TextBox1 then gets that font, so
        ' KeyInput's later Label2 measurements match what the box shows.
        LB = TextBox1.Font
        Label2.Visible = False
        Label2.AutoSize = True
        Label2.Font = LB
        Label2.Text = TextBox1.Text
        While Label2.Width > Panel1.Width - 5
            Label2.Font = New Font(Label2.Font.FontFamily, Label2.Font.Size() - 0.5)
        End While
        TextBox1.Font = Label2.Font

        ' The status label is widened to at least the button's width and its text centred, so both
        ' line up in one column.
        If OpslaanLabel.Width < Button1.Width Then
            OpslaanLabel.AutoSize = False
            OpslaanLabel.Width = Button1.Width
            OpslaanLabel.TextAlign = ContentAlignment.TopCenter
        End If
        OpslaanLabel.Left = Panel1.Width + 10

        TextBox1.Width = Panel1.Width
        ' Centres the button under the label: label left + half label width - half button width.
        ' Example: a label 100 wide at 230 and a button 80 wide give 230+50-40 = 240.
        Button1.Left = OpslaanLabel.Left + (OpslaanLabel.Width / 2) - (Button1.Width / 2)
        ' Pending messages are processed before the form width is taken from the label's right
        ' edge.
        Application.DoEvents()
        Me.Width = OpslaanLabel.Right + 30
        Me.TopMost = True
        LockWindowUpdate(New IntPtr(0))
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim dataopgeslagen As Boolean = False
        Dim dirkeyb As String = ""

        ' A light key that is not NoteColor, or a black key that is not Black, counts as marked.
        ' With none marked, the Else branch shows mnu(6) in orange and nothing is saved.
        If N1.BackColor <> NoteColor Then dataopgeslagen = True
        If N2.BackColor <> NoteColor Then dataopgeslagen = True
        If N3.BackColor <> NoteColor Then dataopgeslagen = True
        If N4.BackColor <> NoteColor Then dataopgeslagen = True
        If N5.BackColor <> NoteColor Then dataopgeslagen = True
        If N6.BackColor <> NoteColor Then dataopgeslagen = True
        If N7.BackColor <> NoteColor Then dataopgeslagen = True
        If N8.BackColor <> NoteColor Then dataopgeslagen = True
        If N9.BackColor <> NoteColor Then dataopgeslagen = True
        If N10.BackColor <> NoteColor Then dataopgeslagen = True
        If N11.BackColor <> NoteColor Then dataopgeslagen = True
        If N12.BackColor <> NoteColor Then dataopgeslagen = True
        If N13.BackColor <> NoteColor Then dataopgeslagen = True
        If N14.BackColor <> NoteColor Then dataopgeslagen = True
        If HN1.BackColor <> Color.Black Then dataopgeslagen = True
        If HN2.BackColor <> Color.Black Then dataopgeslagen = True
        If HN3.BackColor <> Color.Black Then dataopgeslagen = True
        If HN4.BackColor <> Color.Black Then dataopgeslagen = True
        If HN5.BackColor <> Color.Black Then dataopgeslagen = True
        If HN6.BackColor <> Color.Black Then dataopgeslagen = True
        If HN7.BackColor <> Color.Black Then dataopgeslagen = True
        If HN8.BackColor <> Color.Black Then dataopgeslagen = True
        If HN9.BackColor <> Color.Black Then dataopgeslagen = True
        If HN10.BackColor <> Color.Black Then dataopgeslagen = True


        If dataopgeslagen = True Then

            ' Target path is UserMap\Chords\Keyboard\; both folders are created when missing.
            dirkeyb = UserMap & "\Chords\Keyboard\"
            If Not IO.Directory.Exists(UserMap) Then
                IO.Directory.CreateDirectory(UserMap)
            End If
            If Not IO.Directory.Exists(dirkeyb) Then
                IO.Directory.CreateDirectory(dirkeyb)
            End If
            ' An empty name or an untouched placeholder is refused. The placeholder is put back
            ' and TBbegin cleared, so the next key press replaces it.
            If TextBox1.Text = mnu(0) Or TextBox1.Text = "" Then 'nog geen naam gekozen
                MsgBox(mnu(1))
                TextBox1.Text = mnu(0)
                TBbegin = False
                TextBox1.Select()
                Exit Sub
            End If
            Dim filnm As String = TextBox1.Text
            ' Each slash becomes a no-break space (ChrW(160)) before the character check, so a
            ' name such as "C/E" is accepted and saved as "C", U+00A0, "E" plus ".png".
            filnm = filnm.Replace("/", ChrW(160))

            ' Any character not allowed in Windows file names rejects the save; the length is
            ' always above zero here because an empty name exited above.
            Dim iskarakterincorrect As Boolean = False
            If Len(filnm) > 0 Then
                For n As Integer = 1 To Len(filnm)
                    Dim Karakter = Mid(filnm, n, 1)
                    Select Case Karakter
                        Case "\", "/", ":", "*", "?", Chr(34), "<", ">", "|"
                            iskarakterincorrect = True
                    End Select
                Next
            End If
            If iskarakterincorrect Then
                MsgBox(mnu(2), MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' SendToBack moves each black key to the end of Panel1.Controls, so the loop below
            ' draws it after the light keys and it ends up on top in the picture.
            HN1.SendToBack()
            HN2.SendToBack()
            HN3.SendToBack()
            HN4.SendToBack()
            HN5.SendToBack()
            HN6.SendToBack()
            HN7.SendToBack()
            HN8.SendToBack()
            HN9.SendToBack()
            HN10.SendToBack()

            ' The bitmap is the panel's size; the panel is drawn first, then each visible child
            ' into it at its own bounds.
            Dim myBitmap As New Bitmap(Panel1.Width, Panel1.Height)
            Panel1.DrawToBitmap(myBitmap, Panel1.ClientRectangle)
            ' Mono paints the panel only, so its visible children are added in that same reverse
            ' z-order, front first.
            For Each c As Control In Panel1.Controls
                If c.Visible Then c.DrawToBitmap(myBitmap, c.Bounds)
            Next
            Try
                ' FileMode.Create overwrites an existing picture of the same name; a file held
                ' open elsewhere throws and lands in the Catch.
                Using fs As New FileStream(dirkeyb & filnm & ".png", FileMode.Create)
                    myBitmap.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                ' On success the status label shows mnu(4) and is placed to the right of the
                ' panel, or widened and aligned with the button when its text is narrower than the
                ' button.
                Application.DoEvents()
                OpslaanLabel.AutoSize = True
                OpslaanLabel.Text = mnu(4)
                OpslaanLabel.Left = Panel1.Width + 10
                If OpslaanLabel.Width < Button1.Width Then
                    OpslaanLabel.AutoSize = False
                    OpslaanLabel.Width = Button1.Width
                    OpslaanLabel.TextAlign = ContentAlignment.TopCenter
                    OpslaanLabel.Left = Button1.Left
                End If
                OpslaanLabel.Visible = True
            Catch ex As Exception
                ' On failure the label turns red with white text, the black keys return to the
                ' front of the on-screen order, and mnu(5) is shown. Finally still disposes the
                ' bitmap before Exit Sub returns.
                OpslaanLabel.BackColor = Color.Red
                OpslaanLabel.ForeColor = Color.White
                If ex.ToString > "" Then
                    HN1.BringToFront()
                    HN2.BringToFront()
                    HN3.BringToFront()
                    HN4.BringToFront()
                    HN5.BringToFront()
                    HN6.BringToFront()
                    HN7.BringToFront()
                    HN8.BringToFront()
                    HN9.BringToFront()
                    HN10.BringToFront()
                    TextBox1.SendToBack()
                    MsgBox(mnu(5), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Finally
                myBitmap.Dispose()
            End Try
            ' After a successful save the on-screen order is restored: TextBox1 at the back and
            ' the black keys in front of the light keys they overlap.
            TextBox1.SendToBack()
            HN1.BringToFront()
            HN2.BringToFront()
            HN3.BringToFront()
            HN4.BringToFront()
            HN5.BringToFront()
            HN6.BringToFront()
            HN7.BringToFront()
            HN8.BringToFront()
            HN9.BringToFront()
            HN10.BringToFront()
        Else
            ' Nothing marked: the label shows mnu(6) on orange, sized and aligned the same way as
            ' the saved message.
            OpslaanLabel.AutoSize = True
            OpslaanLabel.Text = mnu(6)

            If OpslaanLabel.Width < Button1.Width Then
                OpslaanLabel.AutoSize = False
                OpslaanLabel.Width = Button1.Width
                OpslaanLabel.TextAlign = ContentAlignment.TopCenter
                OpslaanLabel.Left = Button1.Left
            End If
            OpslaanLabel.Visible = True
            OpslaanLabel.BackColor = Color.Orange
        End If
    End Sub

    Sub Taal()
        ' Same scan as the picture folder: the line after the last <Language> tag becomes
        ' Menutaal.
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\LyricsTextScroller.ini") Then
            Using sw As New StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\LyricsTextScroller.ini")
                While sw.Peek <> -1
                    If sw.ReadLine = "<Language>" Then Menutaal = sw.ReadLine
                End While
            End Using
        End If
        ' A value other than the four built-in names is tried as a file path. After its
        ' <KeyboardTabsPictureMaker> line, the next seven lines fill mnu(0) to mnu(6); an empty
        ' line or a read exception sets Fout.
        If Menutaal <> "English" And Menutaal <> "Nederlands" And Menutaal <> "Deutsch" And Menutaal <> "Français" Then
            Dim Fout As Boolean = False
            Dim gevonden As Boolean = False
            Dim goed As Boolean = False
            If File.Exists(Menutaal) Then
                gevonden = True
                Try
                    Using sw As New StreamReader(Menutaal)
                        While sw.Peek <> -1
                            If sw.ReadLine = "<KeyboardTabsPictureMaker>" Then
                                goed = True
                                For i As Integer = 0 To 6
                                    mnu(i) = sw.ReadLine
                                    If mnu(i) = "" Then Fout = True
                                Next
                            End If
                        End While
                    End Using
                Catch ex As Exception
                    Fout = True
                End Try
            End If
            ' A found and valid file keeps its strings and returns. A found but bad file shows an
            ' error and falls back to the culture choice, and a missing file falls back silently.
            If gevonden Then
                If goed = False Or Fout Then
                    MsgBox("Error in " & Menutaal)
                Else
                    Exit Sub
                End If
            End If

            ' The current culture's three-letter ISO language name picks a built-in table, and
            ' anything unlisted gets English. Example: a German culture yields "deu", upper-cased
            ' to "DEU", giving Deutsch.
            Dim CultureName As String = UCase(CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
            Select Case CultureName
                Case "NLD"
                    Menutaal = "Nederlands"
                Case "DEU"
                    Menutaal = "Deutsch"
                Case "FRA"
                    Menutaal = "Français"
                Case Else
                    Menutaal = "English"
            End Select
        End If
        ' Each built-in table sets all seven entries, so no mnu slot is left unset once a known
        ' name is chosen.
        If Menutaal = "English" Then
            mnu(0) = "Name the Chord"
            mnu(1) = "No chord name"
            mnu(2) = "The name of the chord contains illigal characters"
            mnu(3) = "Save File"
            mnu(4) = "File saved"
            mnu(5) = "The file is in use"
            mnu(6) = "No chord"
        End If
        If Menutaal = "Nederlands" Then
            mnu(0) = "Akkoordnaam"
            mnu(1) = "Geen naam aan het akkoord gegeven"
            mnu(2) = "De naam van het akkoord bevat ongeldige tekens"
            mnu(3) = "Opslaan"
            mnu(4) = "Akkoord opgeslagen"
            mnu(5) = "Het bestand is in gebruik"
            mnu(6) = "Geen akkoord"
        End If
        If Menutaal = "Français" Then
            mnu(0) = "nom d'accord"
            mnu(1) = "Pas de nom a été donné"
            mnu(2) = "Le nom de l'accord contient des caractères illigal"
            mnu(3) = "Enregistrer"
            mnu(4) = "Fichier sauvegardé"
            mnu(5) = "Le fichier est en cours d'utilisation"
            mnu(6) = "Pas d'accord"
            ' When Taal is called from Form1_Load, this width is replaced later by Form1_Load's
            ' own width setting.
            Me.Width = OpslaanLabel.Right + 10
        End If
        If Menutaal = "Deutsch" Then
            mnu(0) = "Name des Chord"
            mnu(1) = "Kein Name wurde gegeben"
            mnu(2) = "Der Name der Akkord enthält illigal Zeichen"
            mnu(3) = "Datei speichern"
            mnu(4) = "Datei gespeichert"
            mnu(5) = "Die Datei soll im Einsatz"
            mnu(6) = "Kein Akkord"
            Me.Width = OpslaanLabel.Right + 10
        End If
    End Sub

    ''' <summary>
    ''' A selection is cut (to the clipboard) and the caret restored before KeyPress runs, so
    ''' KeyInput only ever inserts at a caret. Delete, Backspace and Enter are suppressed so they do
    ''' not also remove a character next to the cut selection.
    ''' </summary>
    Private Sub textBox1_Keydown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If TextBox1.SelectedText <> "" Then
            Dim st As Integer = TextBox1.SelectionStart
            TextBox1.Cut()
            TextBox1.SelectionStart = st
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handled is set True after KeyInput runs, so the TextBox never inserts the character itself
    ''' and every edit goes through KeyInput; empty text first sets BK2 so the character is
    ''' capitalised.
    ''' </summary>
    Private Sub textBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        InputChar = e.KeyChar
        If TextBox1.Text.Length = 0 Then BK2 = True
        KeyInput()
        e.Handled = True
    End Sub

    Private Sub KeyInput()
        ' Caret position before the edit; every later insert, remove and caret move is based on
        ' it.
        sel = TextBox1.SelectionStart
        If TextBox1.Text.Length = sel And Asc(InputChar) = 0 Then Exit Sub
        ' Escape, Enter and the other control characters (Ctrl+A, Ctrl+V, ...) are ignored, so the
        ' multiline TextBox never gets a line break. Backspace is applied below.
        If Char.IsControl(InputChar) And InputChar <> vbBack Then Exit Sub
        OpslaanLabel.Visible = False
        Dim BackspaceDone As Boolean = False
        temptext = TextBox1.Text
        ' While the placeholder is shown, Backspace and space are dropped, and any other character
        ' replaces the whole text upper-cased with the caret after it. Example: typing "c" over
        ' the placeholder gives "C".
        If Not TBbegin Then
            If InputChar = vbBack Or InputChar = " " Then
                InputChar = vbNullChar
                Exit Sub
            End If
            temptext = InputChar
            InputChar = vbNullChar
            TextBox1.Text = UCase(temptext)
            TextBox1.SelectionStart = 1
            TextBox1.ForeColor = Color.Black
            TBbegin = True
            Exit Sub
        End If

        ' With an empty box, nothing, Backspace or space has no effect.
        If TextBox1.Text.Length = 0 And (InputChar = vbNullChar Or InputChar = vbBack Or InputChar = " ") Then Exit Sub
        ' Backspace removes the character before the caret. BackspaceDone marks the edit as done, so
        ' no insertion follows.
        If InputChar = vbBack And sel > 0 Then
            TextBox1.Text = TextBox1.Text.Remove(sel - 1, 1)
            TextBox1.SelectionStart = (sel - 1)
            BackspaceDone = True
        End If
        ' A backspace from caret 1 removes the first character, so BK2 makes the next character
        ' typed at the start a capital.
        If InputChar = vbBack And sel = 1 Then
            BK2 = True
        End If
        ' Backspace (code 8) becomes vbNullChar here, so it can never be inserted below.
        If Asc(InputChar) = 8 Then InputChar = vbNullChar
        ' Insertion happens only after position 0; a character at the start is added only by the
        ' BK2 branch below.
        If BackspaceDone = False And TextBox1.SelectionStart > 0 Then
            TextBox1.Text = TextBox1.Text.Insert(sel, InputChar)
            TextBox1.SelectionStart = (sel + 1)
        End If
        ' Example: in "Cm" with the caret at 1, Backspace leaves "m" and sets BK2. Typing "d" then
        ' skips the insert above, and this branch turns it into "D" in front, giving "Dm" with the
        ' caret at 1.
        If TextBox1.SelectionStart = 0 And BK2 = True And Asc(InputChar) > 0 Then
            InputChar = UCase(InputChar)
            If TextBox1.Text.Length > 0 Then
                TextBox1.Text = InputChar & TextBox1.Text
            End If
            TextBox1.SelectionStart = 1
            BK2 = False
        End If
        ' Empty text, for example after TextBox1_Click cleared it, gets the character (already
        ' upper-cased above when BK2 was set) as its whole content.
        If BackspaceDone = False And TextBox1.Text.Length = 0 Then
            temptext = InputChar
            InputChar = vbNullChar
            TextBox1.Text = UCase(temptext)
            TextBox1.SelectionStart = sel + 1
            BK2 = False
            Exit Sub
        End If
        temptext = TextBox1.Text
        Label2.Text = TextBox1.Text

        ' After an insert, a letter next to a slash is upper-cased. If the character before the
        ' new one is "/", the new one is capitalised ("C/" plus "e" gives "C/E"). If the new
        ' character is "/" and another follows it, that follower is capitalised ("Ce" with "/"
        ' typed at 1 gives "C/E").
        If BackspaceDone = False And Label2.Width < Panel1.Width And (sel + 1) <= Label2.Width And sel > 0 Then
            If Mid(Label2.Text, sel, 1) = "/" Then
                Mid(Label2.Text, (sel + 1), 1) = UCase(Mid(Label2.Text, (sel + 1), 1))
                TextBox1.Text = Label2.Text
                TextBox1.SelectionStart = sel + 1
            ElseIf sel + 2 <= Label2.Text.Length And Mid(Label2.Text, (sel + 1), 1) = "/" Then
                Mid(Label2.Text, (sel + 2), 1) = UCase(Mid(Label2.Text, (sel + 2), 1))
                TextBox1.Text = Label2.Text
                TextBox1.SelectionStart = sel + 1
            End If
            Label2.Text = TextBox1.Text
            ' If the capitalised text is wider than the panel, the inserted character is removed
            ' from the saved copy and the caret goes back.
            If Label2.Width > Panel1.Width Then
                temptext = temptext.Remove(sel, 1)
                TextBox1.Text = temptext
                TextBox1.SelectionStart = sel
            End If
        End If

        Label2.Text = TextBox1.Text

        sel = TextBox1.SelectionStart

        ' Final width guard: when the name is wider than the panel, the character before the caret
        ' is removed, undoing the key press so the name does not exceed the picture width.
        If Label2.Width > Panel1.Width Then
            TextBox1.Text = TextBox1.Text.Remove(sel - 1, 1)
            Label2.Text = TextBox1.Text
            TextBox1.SelectionStart = sel - 1
            Exit Sub
        Else
            ' Records the measured name width, capped at the panel width.
            PreviousLabelWidth = Panel1.Width
            If Label2.Width <= Panel1.Width Then PreviousLabelWidth = Label2.Width
        End If

    End Sub

    ''' <summary>
    ''' The first click clears the placeholder and sets BK2. TBbegin stays False, so the first typed
    ''' character still goes through KeyInput's placeholder branch and is upper-cased there.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If TBbegin = False Then TextBox1.Text = ""
        If TextBox1.Text.Length = 0 Then BK2 = True
    End Sub

    ''' <summary>
    ''' Toggles the key between marked and NoteColor. The status label is hidden and reset to lime,
    ''' so a saved or no-chord message does not linger after the chord changes.
    ''' </summary>
    Private Sub N1_Click(sender As Object, e As System.EventArgs) Handles N1.Click
        If N1.BackColor = SelectedNoteColor Then
            N1.BackColor = NoteColor
        Else
            N1.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N2_Click(sender As Object, e As System.EventArgs) Handles N2.Click
        If N2.BackColor = SelectedNoteColor Then
            N2.BackColor = NoteColor
        Else
            N2.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N3_Click(sender As Object, e As System.EventArgs) Handles N3.Click
        If N3.BackColor = SelectedNoteColor Then
            N3.BackColor = NoteColor
        Else
            N3.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N4_Click(sender As Object, e As System.EventArgs) Handles N4.Click
        If N4.BackColor = SelectedNoteColor Then
            N4.BackColor = NoteColor
        Else
            N4.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N5_Click(sender As Object, e As System.EventArgs) Handles N5.Click
        If N5.BackColor = SelectedNoteColor Then
            N5.BackColor = NoteColor
        Else
            N5.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N6_Click(sender As Object, e As System.EventArgs) Handles N6.Click
        If N6.BackColor = SelectedNoteColor Then
            N6.BackColor = NoteColor
        Else
            N6.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N7_Click(sender As Object, e As System.EventArgs) Handles N7.Click
        If N7.BackColor = SelectedNoteColor Then
            N7.BackColor = NoteColor
        Else
            N7.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N8_Click(sender As Object, e As System.EventArgs) Handles N8.Click
        If N8.BackColor = SelectedNoteColor Then
            N8.BackColor = NoteColor
        Else
            N8.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N9_Click(sender As Object, e As System.EventArgs) Handles N9.Click
        If N9.BackColor = SelectedNoteColor Then
            N9.BackColor = NoteColor
        Else
            N9.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N10_Click(sender As Object, e As System.EventArgs) Handles N10.Click
        If N10.BackColor = SelectedNoteColor Then
            N10.BackColor = NoteColor
        Else
            N10.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N11_Click(sender As Object, e As System.EventArgs) Handles N11.Click
        If N11.BackColor = SelectedNoteColor Then
            N11.BackColor = NoteColor
        Else
            N11.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N12_Click(sender As Object, e As System.EventArgs) Handles N12.Click
        If N12.BackColor = SelectedNoteColor Then
            N12.BackColor = NoteColor
        Else
            N12.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N13_Click(sender As Object, e As System.EventArgs) Handles N13.Click
        If N13.BackColor = SelectedNoteColor Then
            N13.BackColor = NoteColor
        Else
            N13.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub N14_Click(sender As Object, e As System.EventArgs) Handles N14.Click
        If N14.BackColor = SelectedNoteColor Then
            N14.BackColor = NoteColor
        Else
            N14.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Black keys toggle between marked and Black; Button1_Click treats any color other than Black
    ''' as marked.
    ''' </summary>
    Private Sub HN1_Click(sender As Object, e As System.EventArgs) Handles HN1.Click
        If HN1.BackColor = SelectedNoteColor Then
            HN1.BackColor = Color.Black
        Else
            HN1.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN2_Click(sender As Object, e As System.EventArgs) Handles HN2.Click
        If HN2.BackColor = SelectedNoteColor Then
            HN2.BackColor = Color.Black
        Else
            HN2.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN3_Click(sender As Object, e As System.EventArgs) Handles HN3.Click
        If HN3.BackColor = SelectedNoteColor Then
            HN3.BackColor = Color.Black
        Else
            HN3.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN4_Click(sender As Object, e As System.EventArgs) Handles HN4.Click
        If HN4.BackColor = SelectedNoteColor Then
            HN4.BackColor = Color.Black
        Else
            HN4.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN5_Click(sender As Object, e As System.EventArgs) Handles HN5.Click
        If HN5.BackColor = SelectedNoteColor Then
            HN5.BackColor = Color.Black
        Else
            HN5.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN6_Click(sender As Object, e As System.EventArgs) Handles HN6.Click
        If HN6.BackColor = SelectedNoteColor Then
            HN6.BackColor = Color.Black
        Else
            HN6.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN7_Click(sender As Object, e As System.EventArgs) Handles HN7.Click
        If HN7.BackColor = SelectedNoteColor Then
            HN7.BackColor = Color.Black
        Else
            HN7.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN8_Click(sender As Object, e As System.EventArgs) Handles HN8.Click
        If HN8.BackColor = SelectedNoteColor Then
            HN8.BackColor = Color.Black
        Else
            HN8.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN9_Click(sender As Object, e As System.EventArgs) Handles HN9.Click
        If HN9.BackColor = SelectedNoteColor Then
            HN9.BackColor = Color.Black
        Else
            HN9.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub
    Private Sub hN10_Click(sender As Object, e As System.EventArgs) Handles HN10.Click
        If HN10.BackColor = SelectedNoteColor Then
            HN10.BackColor = Color.Black
        Else
            HN10.BackColor = SelectedNoteColor
        End If
        OpslaanLabel.Visible = False
        OpslaanLabel.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Sets every light key that is not marked back to NoteColor; marked keys keep
    ''' SelectedNoteColor and black keys are not touched.
    ''' </summary>
    Sub ColorKeybKeys()
        If N1.BackColor <> SelectedNoteColor Then N1.BackColor = NoteColor
        If N2.BackColor <> SelectedNoteColor Then N2.BackColor = NoteColor
        If N3.BackColor <> SelectedNoteColor Then N3.BackColor = NoteColor
        If N4.BackColor <> SelectedNoteColor Then N4.BackColor = NoteColor
        If N5.BackColor <> SelectedNoteColor Then N5.BackColor = NoteColor
        If N6.BackColor <> SelectedNoteColor Then N6.BackColor = NoteColor
        If N7.BackColor <> SelectedNoteColor Then N7.BackColor = NoteColor
        If N8.BackColor <> SelectedNoteColor Then N8.BackColor = NoteColor
        If N9.BackColor <> SelectedNoteColor Then N9.BackColor = NoteColor
        If N10.BackColor <> SelectedNoteColor Then N10.BackColor = NoteColor
        If N11.BackColor <> SelectedNoteColor Then N11.BackColor = NoteColor
        If N12.BackColor <> SelectedNoteColor Then N12.BackColor = NoteColor
        If N13.BackColor <> SelectedNoteColor Then N13.BackColor = NoteColor
        If N14.BackColor <> SelectedNoteColor Then N14.BackColor = NoteColor
    End Sub
End Class
