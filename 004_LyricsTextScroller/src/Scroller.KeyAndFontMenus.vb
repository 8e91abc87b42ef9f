' Menu handlers on the Scroller form cover several jobs: copying the PNG files of PicTureMap to a
' folder the user picks, keeping or clearing the stored key change and the connected-warning
' choice, saving the open lyric under a new name, adding delay time, opening the picture folder,
' resetting the scroll and picking a font variant. WriteChangeKeyIni is the shared writer of the
' <Changekey> block in IniFile, called after ChangeKey, RememberKchange or ConnectedWarning
' change. Most handlers end with OpenLyr when FileToOpen is set, so the shown lyric reloads with
' the new setting. Handlers that show dialogs clear TopMost first.
Imports System.Text, System.Globalization
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the PNG files of PicTureMap into a subfolder named after the form's Text inside a
    ''' folder the user picks. It asks about a file only when the target already holds a file of
    ''' that name, and it can also stop, skip or overwrite for the remaining files.
    ''' </summary>
    Private Sub AfbeeldingenExporterenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfbeeldingenExporterenToolStripMenuItem.Click
        ' TopMost is cleared before the first message box or dialog appears.
        TopMost = False
        SetMouseVisible()
        ' The default button is the second one, so pressing Enter does not start the export.
        If MessageBox.Show(Mnu(92) & "?", " ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            ' This exit and the two below put Mvisible back into VerbergCursor before leaving.
            VerbergCursor = Mvisible : Exit Sub
        End If
        ' A missing folder and a folder with no PNG files both end with the same Mnu(94) message.
        If Directory.Exists(PicTureMap) = False Then
            MsgBox(Mnu(94)) : VerbergCursor = Mvisible : Exit Sub
        End If
        Dim dirInfo As New IO.DirectoryInfo(PicTureMap)
        ' GetFiles with a pattern looks only in PicTureMap itself, not in its subfolders.
        Dim dInfo As FileInfo() = dirInfo.GetFiles("*.png")
        If dInfo.Length = 0 Then
            MsgBox(Mnu(94)) : VerbergCursor = Mvisible : Exit Sub
        End If
        Dim Cnt As Integer
        Dim CopyThisFile, SkipAll, OverWrite As Boolean
        Dim folderDlg As New FolderBrowserDialog
        folderDlg.ShowNewFolderButton = True

        ' The three flags start cleared once for the whole run. Only CopyThisFile is set again in
        ' the loop.
        CopyThisFile = False : SkipAll = False : OverWrite = False
        If folderDlg.ShowDialog() = DialogResult.OK Then
            ' Declining this confirmation leaves before any folder is created or any file is
            ' copied.
            If MessageBox.Show(Me.Text & vbCrLf & Mnu(93) &
                               vbCrLf & folderDlg.SelectedPath &
                               "?", " ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
            ' Me.Text becomes a folder name, so its characters must be valid in a path. This call
            ' is outside the Try, so a failure here is not caught by the handler below.
            If Directory.Exists(folderDlg.SelectedPath & "\" & Me.Text) = False Then Directory.CreateDirectory(folderDlg.SelectedPath & "\" & Me.Text)
            ' CopyThisFile is reset for each file. SkipAll and OverWrite, once set, apply to all
            ' remaining files.
            For Cnt = 0 To dInfo.Length - 1
                ' Any exception inside the loop ends the rest of the export. Files copied before
                ' it stay in the target folder.
                Try
                    CopyThisFile = True
                    ' The prompt appears only when a file of that name exists and no blanket
                    ' choice was made. Example: if Retry was chosen for the first clash, a clash
                    ' on the third file shows no prompt and the copy overwrites it.
                    If (File.Exists(folderDlg.SelectedPath & "\" & Me.Text & "\" & dInfo(Cnt).Name) And (OverWrite = False And SkipAll = False)) Then
                        ' The dialog shows the clashing file name, and its five buttons take their
                        ' captions from Mnu(156) through Mnu(160).
                        Dialog11.TextBox1.Text = dInfo(Cnt).Name
                        Dialog11.OK_Button.Text = Mnu(156)
                        Dialog11.No_Button.Text = Mnu(157)
                        Dialog11.All_Button.Text = Mnu(158)
                        Dialog11.None_Button.Text = Mnu(159)
                        Dialog11.Cancel_Button.Text = Mnu(160)
                        Dialog11.ShowDialog()
                        ' No and Cancel end the whole export. Ignore sets SkipAll and Retry sets
                        ' OverWrite. Abort skips this file only. OK leaves CopyThisFile set, so
                        ' this one file is copied.
                        Select Case Dialog11.DialogResult
                            Case DialogResult.No : Dialog11.Dispose() : Exit Sub
                            Case DialogResult.Ignore : SkipAll = True
                            Case DialogResult.Retry : OverWrite = True
                            Case DialogResult.Abort : CopyThisFile = False
                            Case DialogResult.Cancel : Dialog11.Dispose() : Exit Sub
                        End Select
                        ' Disposing the default instance after each use means the next clash gets
                        ' a freshly created Dialog11, because VB recreates a default form instance
                        ' once it is disposed.
                        Dialog11.Dispose()
                    End If
                    ' Once SkipAll is set, no further file is copied, whether or not it exists in
                    ' the target.
                    If SkipAll = False And (CopyThisFile = True Or OverWrite = True) Then
                        ' PicTureMap is joined with no separator, so it must end with one. The
                        ' Name of each entry is appended to both folders as the file name.
                        FileCopy(PicTureMap & dInfo(Cnt).Name, folderDlg.SelectedPath & "\" & Me.Text & "\" & dInfo(Cnt).Name)
                    End If
                Catch ex As Exception
                    ' The exception text is shown, the dialog is disposed, and the whole export
                    ' ends.
                    MsgBox(ex.Message)
                    Dialog11.Dispose()
                    VerbergCursor = Mvisible
                    Exit Sub
                End Try
            Next
            ' The completion message and the Explorer window are reached only after the loop has
            ' run to its end.
            MsgBox(Mnu(90) & " " & folderDlg.SelectedPath & "\" & Me.Text)
            ' Mono's Process.Start reads a "\" in the arguments as an escape, so the folder goes
            ' with the system's separator.
            Process.Start("explorer.exe", IO.Path.Combine(folderDlg.SelectedPath, Me.Text))
            ' VerbergCursor is restored here only on the path where the folder dialog returned OK.
            VerbergCursor = Mvisible
        End If
    End Sub


    ''' <summary>
    ''' Turns on remembering the key change. It reads the stored ChangeKey back from IniFile and
    ''' then rewrites the block with RememberKchange set to On. Example: a block of
    ''' "&lt;Changekey&gt;", "Off", "3", "On" gives ChangeKey 3, and the K item becomes visible
    ''' showing "3".
    ''' </summary>
    Private Sub InstellingBehoudenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstellingBehoudenToolStripMenuItem.Click
        Dim text_line As String
        RememberKchange = True
        Dim reader As New StreamReader(IniFile, System.Text.Encoding.UTF8)
        ' Peek returns -1 at the end of the stream, so the loop reads the whole file even after
        ' the block is found.
        Do While reader.Peek <> -1
            text_line = reader.ReadLine
            ' The header must match exactly, with the same case and no surrounding spaces.
            If text_line = "<Changekey>" Then
                ' The line right after the header holds the On/Off flag and is skipped. The next
                ' line holds the key.
                text_line = reader.ReadLine
                ' Val gives 0 for text that does not start with a number. CSByte then needs a
                ' value between -128 and 127, or the conversion throws.
                ChangeKey = CSByte(Val(reader.ReadLine))
                ' A stored key of 0 leaves the K item and the highlight as they were.
                If ChangeKey <> 0 Then
                    KToolStripMenuItem.Visible = True
                    KToolStripMenuItem.Text = ChangeKey
                    KeyChanToolStripMenuItem.BackColor = Color.Yellow
                    KeyChanToolStripMenuItem.ForeColor = Color.Red
                End If
            End If
        Loop
        ' The reader is closed before WriteChangeKeyIni, because that method moves IniFile away
        ' and writes a new one in its place.
        reader.Close()
        WriteChangeKeyIni()
        ' Aqua marks the chosen option of this pair and the other goes back to the Control color.
        ' The same scheme is used across this file.
        InstellingBehoudenToolStripMenuItem.BackColor = Color.Aqua
        InstellingeWissenToolStripMenuItem.BackColor = Color.FromKnownColor(KnownColor.Control)
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' Turns off remembering the key change. WriteChangeKeyIni runs before ChangeKey is zeroed, so
    ''' the ini keeps the current key with Off. Example: with ChangeKey 2, the file gets "Off" and
    ''' "2", while the form continues with 0.
    ''' </summary>
    Private Sub InstellingeWissenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstellingeWissenToolStripMenuItem.Click
        RememberKchange = False
        KeyChanToolStripMenuItem.BackColor = Color.WhiteSmoke
        KeyChanToolStripMenuItem.ForeColor = Color.Black
        KToolStripMenuItem.Visible = False
        KToolStripMenuItem.Text = ChangeKey
        WriteChangeKeyIni()
        ChangeKey = 0
        InstellingBehoudenToolStripMenuItem.BackColor = Color.FromKnownColor(KnownColor.Control)
        InstellingeWissenToolStripMenuItem.BackColor = Color.Aqua
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' Saves a copy of the open lyric under a name built from the key change. Example: "Song.lyr"
    ''' with ChangeKey 2 suggests "Song", the Mnu(30) text, then "+2". With -3 it suggests "-3", and
    ''' with 0 it suggests "+0", since a negative value carries its own sign.
    ''' </summary>
    Private Sub BestandOpslaanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandOpslaanToolStripMenuItem.Click
        TopMost = False
        Dim PreviousFileName As String = ""
        Dim ReOpen As Boolean = False
        ' The compare ignores case, so the browser counts as showing this file even if the paths
        ' differ only in letter case.
        If UCase(Browser.FileToOpen) = UCase(FileToOpen) Then ReOpen = True
        Dim Ktoon As String = ""
        If ChangeKey >= 0 Then Ktoon = "+" Else Ktoon = ""
        SaveFilename = System.IO.Path.GetDirectoryName(FileToOpen) & "\" _
                      & System.IO.Path.GetFileNameWithoutExtension(FileToOpen) _
                      & " " & Mnu(30) & " " & Ktoon & ChangeKey & ".lyr"
        Dialog1.BackColor = Color.WhiteSmoke
        Dialog1.Label1.Text = Mnu(98)
        Dialog1.TextBox1.Text = System.IO.Path.GetFileNameWithoutExtension(FileToOpen) _
                      & " " & Mnu(30) & " " & Ktoon & ChangeKey
        Dialog1.ShowDialog()
        ' Any result other than OK disposes the dialog and ends the save.
        If Dialog1.DialogResult <> Windows.Forms.DialogResult.OK Then Dialog1.Dispose() : Exit Sub
        Dim TestEqual As Boolean = False
        ' The loop ends when the user confirms the same name again, comparing without case, or
        ' enters a name with no existing .lyr. Example: if "A" exists and the user types "B",
        ' which also exists, the prompt comes back; pressing OK on "B" unchanged then accepts it.
        If File.Exists(System.IO.Path.GetDirectoryName(FileToOpen) & "\" & Dialog1.TextBox1.Text & ".lyr") Then
            Do While TestEqual = False
                PreviousFileName = Dialog1.TextBox1.Text
                ' After Dispose, touching Dialog1 gives a new default instance, so the text, label
                ' and orange color are set on a fresh form.
                Dialog1.Dispose()
                Dialog1.TextBox1.Text = PreviousFileName
                Dialog1.Label1.Text = Mnu(89)
                Dialog1.BackColor = Color.Orange
                Dialog1.ShowDialog()
                If Dialog1.DialogResult <> Windows.Forms.DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                If (UCase(PreviousFileName) <> UCase(Dialog1.TextBox1.Text)) And
                    File.Exists(System.IO.Path.GetDirectoryName(FileToOpen) & "\" & Dialog1.TextBox1.Text & ".lyr") Then
                    TestEqual = False
                Else
                    TestEqual = True
                End If
            Loop
        End If
        ' The final name takes the .$$$ extension, not .lyr, and sits in the folder of FileToOpen.
        SaveFilename = System.IO.Path.GetDirectoryName(FileToOpen) & "\" & Dialog1.TextBox1.Text
        SaveFilename = SaveFilename & ".$$$"
        Dialog1.Dispose()
        ' Saving is raised before OpenLyr runs. TopMost is restored from AlwaysVisible at the same
        ' point.
        Saving = True
        If AlwaysVisible = True Then TopMost = True Else TopMost = False
        ' TransponedFile is set from FileToOpen before OpenLyr, and FiletoCopyTo is set after it,
        ' each from FileToOpen as it stands at that moment.
        Browser.TransponedFile = FileToOpen
        OpenLyr()
        Browser.FiletoCopyTo = FileToOpen
        Browser.AudioKoppelingKopieren()
        ' The browser is refreshed and pointed at FileToOpen only when it was showing the source
        ' file at the start.
        If ReOpen = True Then Browser.Vernieuwen()
        If ReOpen = True Then Browser.FileToOpen = FileToOpen
        ' ReopenFile is checked once here and then always cleared.
        If ReopenFile = True Then OpenLyr()
        ReopenFile = False
    End Sub

    ''' <summary>
    ''' Turns the connected warning on. WriteChangeKeyIni stores it together with the current key
    ''' values.
    ''' </summary>
    Private Sub AanToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanToolStripMenuItem4.Click
        ConnectedWarning = True
        AanToolStripMenuItem4.BackColor = Color.Aqua
        UitToolStripMenuItem4.BackColor = Color.FromKnownColor(KnownColor.Control)
        WriteChangeKeyIni()
    End Sub

    ''' <summary>
    ''' Turns the connected warning off and stores the choice in the same way.
    ''' </summary>
    Private Sub UitToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitToolStripMenuItem4.Click
        ConnectedWarning = False
        UitToolStripMenuItem4.BackColor = Color.Aqua
        AanToolStripMenuItem4.BackColor = Color.FromKnownColor(KnownColor.Control)
        WriteChangeKeyIni()
    End Sub

    ''' <summary>
    ''' Rewrites IniFile through a temporary copy named "$$$.$$$" in UserMap. Lines are copied back,
    ''' and the &lt;Changekey&gt; block is replaced by four lines: the header, On/Off for
    ''' RememberKchange, ChangeKey, and On/Off for ConnectedWarning. The block is appended if the
    ''' file has none.
    ''' </summary>
    Sub WriteChangeKeyIni()
        Dim text_line As String = ""
        Dim HeaderFound As Boolean = False
        Dim DataFound As Boolean = False
        ' A leftover temporary file is deleted first, since File.Move throws when the destination
        ' already exists.
        If File.Exists(UserMap & "\" & "$$$.$$$") Then My.Computer.FileSystem.DeleteFile(UserMap & "\" & "$$$.$$$")
        ' IniFile must exist at this point, or File.Move throws before anything is written.
        File.Move(IniFile, UserMap & "\" & "$$$.$$$")

        Dim reader As New StreamReader(UserMap & "\" & "$$$.$$$", System.Text.Encoding.UTF8)
        Dim writer As New StreamWriter(IniFile, False, System.Text.Encoding.UTF8)

        Do While reader.Peek <> -1
            text_line = reader.ReadLine()
            If text_line = "<Changekey>" Then
                HeaderFound = True : DataFound = True
                ' The three lines after the header hold the old values and are not copied. If one
                ' of them is already the next section tag, the "<" check below copies that tag.
                text_line = reader.ReadLine
                text_line = reader.ReadLine
                text_line = reader.ReadLine
                ' The new block is written where the old one stood, so the order of the other
                ' sections is kept.
                writer.WriteLine("<Changekey>")
                If RememberKchange = True Then writer.WriteLine("On") Else writer.WriteLine("Off")
                writer.WriteLine(ChangeKey)
                If ConnectedWarning = True Then writer.WriteLine("On") Else writer.WriteLine("Off")
            End If
            ' DataFound stays set until a line starting with "<", so any extra lines in the old
            ' block are dropped too. The next section tag ends the skip and is copied.
            If InStr(text_line, "<", CompareMethod.Binary) = 1 Then DataFound = False
            ' Blank lines are not written, so rewriting the file removes empty lines from it.
            If DataFound = False And text_line <> "" Then
                writer.WriteLine(text_line)
            End If
        Loop
        ' If the file has no header, a new block is added at the end. Example: an ini with only
        ' other sections gains the four lines after them.
        If HeaderFound = False Then
            writer.WriteLine("<Changekey>")
            If RememberKchange = True Then writer.WriteLine("On") Else writer.WriteLine("Off")
            writer.WriteLine(ChangeKey)
            If ConnectedWarning = True Then writer.WriteLine("On") Else writer.WriteLine("Off")
        End If
        ' Both streams are closed before the temporary file is deleted.
        reader.Close()
        writer.Close()
        My.Computer.FileSystem.DeleteFile(UserMap & "\" & "$$$.$$$")
    End Sub

    ''' <summary>
    ''' All four delay menu items call ADDDelTime.
    ''' </summary>
    Private Sub AddTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTimeToolStripMenuItem.Click
        ADDDelTime()
    End Sub
    ''' <summary>
    ''' Asks for added delay seconds through Dialog9 and passes ADDSeconds to DataOpslaanInLyric as
    ''' SaveData, with "Wait»:" in InvoerData. It then reloads the lyric with KupPressed set. If no
    ''' file is open, it stops at a message.
    ''' </summary>
    Private Sub ADDDelTime()
        TopMost = False
        ' Timer2 stays stopped while the dialog is open and restarts only when AlwaysVisible is
        ' set.
        Timer2.Stop()
        If FileToOpen = "" Then
            SetMouseVisible()
            MsgBox(Mnu(38), MsgBoxStyle.Critical)
            VerbergCursor = Mvisible
            ' In a single-line If, both statements after Then belong to the condition, so when
            ' AlwaysVisible is not set, neither Timer2 nor TopMost is turned back on.
            If AlwaysVisible = True Then Timer2.Start() : TopMost = True
            Exit Sub
        End If
        TopMost = False
        Dialog9.ShowDialog()
        ' The default instance is disposed and then closed, so the next call gets a new Dialog9.
        Dialog9.Dispose()
        Dialog9.Close()
        If AlwaysVisible = True Then Timer2.Start() : TopMost = True
        ' The menu item text and SaveData take ADDSeconds as it stands after the dialog closes.
        AddedDelayTimeToolStripMenuItem.Text = ADDSeconds
        SaveData = ADDSeconds
        InvoerData = "Wait»:"
        DataOpslaanInLyric()
        KupPressed = True
        OpenLyr()
    End Sub

    ''' <summary>
    ''' Opens PicTureMap in Explorer, using the same missing-or-empty checks as the export, with
    ''' Timer2 stopped meanwhile.
    ''' </summary>
    Private Sub OpgeslagenAfbeeldingenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpgeslagenAfbeeldingenToolStripMenuItem.Click
        TopMost = False
        Timer2.Stop()
        If Directory.Exists(PicTureMap) = False Then
            SetMouseVisible()
            MsgBox(Mnu(94))
            VerbergCursor = Mvisible
            ' TopMost and Timer2 come back only with AlwaysVisible. The successful path below does
            ' not restart Timer2.
            If AlwaysVisible = True Then
                TopMost = True
                Timer2.Start()
            End If
            Exit Sub
        Else
            Dim dirInfo As New IO.DirectoryInfo(PicTureMap)
            Dim dInfo As FileInfo() = dirInfo.GetFiles("*.png")
            If dInfo.Length = 0 Then
                SetMouseVisible()
                MsgBox(Mnu(94))
                VerbergCursor = Mvisible
                If AlwaysVisible = True Then
                    TopMost = True
                    Timer2.Start()
                End If
                Exit Sub
            End If
        End If
        SetMouseVisible()
        ' Backslashes are swapped for the platform separator. On Windows the path is unchanged.
        Process.Start("explorer.exe", PicTureMap.Replace("\", IO.Path.DirectorySeparatorChar))
        VerbergCursor = Mvisible
    End Sub

    Private Sub StopToolStripMenuItem1_Click(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles StopToolStripMenuItem1.Click
        ResetLyric()
    End Sub

    ''' <summary>
    ''' Clears PPaused, ScrollenGestart and Started and sets ShowConnectedwarning. When a file is
    ''' open, it also disables the scroll timer flag, sets KupPressed and reloads the lyric.
    ''' </summary>
    Private Sub ResetLyric()
        PPaused = False
        ShowConnectedwarning = True
        If FileToOpen <> "" Then KupPressed = True
        ScrollenGestart = False
        Started = False
        If FileToOpen <> "" Then
            ScrollTimerEnabled = False
            If FileToOpen <> "" Then OpenLyr()
        End If
    End Sub

    ''' <summary>
    ''' This item and the next two open the same ADDDelTime dialog as AddTimeToolStripMenuItem.
    ''' </summary>
    Private Sub AddedDelayTimeToolStripMenuItem_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles AddedDelayTimeToolStripMenuItem.Click
        ADDDelTime()
    End Sub

    Private Sub TimerToolStripMenuItem1_Click(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles TimerToolStripMenuItem1.Click
        ADDDelTime()
    End Sub

    Private Sub SecondenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondenToolStripMenuItem.Click
        ADDDelTime()
    End Sub

    ''' <summary>
    ''' Font objects cannot be changed, so a new Font is built with the current name and style and
    ''' FM as its size. MaxNumberOfChars runs after the new size is in place.
    ''' </summary>
    Private Sub ChangeFont()
        Dim CurrentFont As System.Drawing.Font = RichTextBox1.Font
        RichTextBox1.Font = New System.Drawing.Font(CurrentFont.Name,
                    System.Convert.ToSingle(FM),
                    CurrentFont.Style)
        MaxNumberOfChars()
    End Sub

    ''' <summary>
    ''' Picks LyricsText 1 in the Normaal form, which calls ChangeToBold. Its group item and its own
    ''' item turn Aqua, and the other fourteen items turn WhiteSmoke.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaalToolStripMenuItem.Click
        UsedFont = "LyricsText 1"
        ChangeToBold()
        Lettertype1ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem.BackColor = Color.Aqua
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' Picks LyricsText 1 in the Cursief form through ChangeToItalic, with the same highlight
    ''' scheme.
    ''' </summary>
    Private Sub CursiefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursiefToolStripMenuItem.Click
        UsedFont = "LyricsText 1"
        ChangeToItalic()
        Lettertype1ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.Aqua
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' LyricsText 2 with ChangeToBold. The highlight follows the same pattern, with group 2 and its
    ''' Normaal item in Aqua.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaalToolStripMenuItem1.Click
        UsedFont = "LyricsText 2"
        ChangeToBold()
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem1.BackColor = Color.Aqua
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' LyricsText 2 with ChangeToItalic. Here the style call comes after the highlight, just before
    ''' the reload.
    ''' </summary>
    Private Sub CursiefToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursiefToolStripMenuItem1.Click
        UsedFont = "LyricsText 2"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.Aqua
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ChangeToItalic()
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' LyricsText 3 with ChangeToBold, called after the highlight is set.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaalToolStripMenuItem2.Click
        UsedFont = "LyricsText 3"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem2.BackColor = Color.Aqua
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ChangeToBold()
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' LyricsText 3 with ChangeToItalic, with group 3 and its Cursief item in Aqua.
    ''' </summary>
    Private Sub CursiefToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursiefToolStripMenuItem2.Click
        UsedFont = "LyricsText 3"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.Aqua
        Lettertype4ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem4.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ChangeToItalic()
        If FileToOpen <> "" Then OpenLyr()
    End Sub

    ''' <summary>
    ''' LyricsText 4 with ChangeToBold. Group 4 and NormaalToolStripMenuItem4 turn Aqua, then the
    ''' lyric reloads if a file is open.
    ''' </summary>
    Private Sub NormaalToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaalToolStripMenuItem4.Click
        UsedFont = "LyricsText 4"
        Lettertype1ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem.BackColor = Color.WhiteSmoke
        Lettertype2ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem1.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem1.BackColor = Color.WhiteSmoke
        Lettertype3ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem2.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem2.BackColor = Color.WhiteSmoke
        Lettertype4ToolStripMenuItem.BackColor = Color.Aqua
        NormaalToolStripMenuItem4.BackColor = Color.Aqua
        CursiefToolStripMenuItem4.BackColor = Color.WhiteSmoke
        Lettertype5ToolStripMenuItem.BackColor = Color.WhiteSmoke
        NormaalToolStripMenuItem5.BackColor = Color.WhiteSmoke
        CursiefToolStripMenuItem5.BackColor = Color.WhiteSmoke
        ChangeToBold()
        If FileToOpen <> "" Then OpenLyr()
    End Sub

End Class
