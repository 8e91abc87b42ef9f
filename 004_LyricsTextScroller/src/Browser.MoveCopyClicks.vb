' Handles the form's move and copy menu commands for lyric files, along with menu enabling,
' exiting, wrap-around arrow keys and disposal. Both handlers turn each selected list entry into a
' .lyr path under LastDir. They build a target under either FavorFolder or the folder named by the
' clicked item's caption, and keep both paths in class-level fields. When a target already exists,
' a single selection gets a yes/no box, while several get the five-button Dialog11 prompt, whose
' replace-all and skip-all choices carry over to the remaining files. The move handler ends with
' AudioCleaner and Vernieuwen, and the copy handler does not call either.
Option Strict Off
Imports System.IO

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Private Sub MoveMyMenuItems_Click(sender As Object, e As EventArgs)
        ' sender.ToString yields the menu item's text, so the clicked item is identified by
        ' comparing its caption with Mnu entries; the Mnu(19) item hands off entirely to
        ' Verplaatsnaaranderemap.
        If sender.ToString = Mnu(19) Then
            Verplaatsnaaranderemap()
            Exit Sub
        End If

        ' These flags live for the whole selection: once vervangalles or overslaanalles is set in
        ' the dialog, no further prompts appear, while vervangdeze is reset to True for each
        ' conflicting file.
        Dim vervangdeze As Boolean = False
        Dim vervangalles As Boolean = False
        Dim overslaanalles As Boolean = False

        For i = 0 To ListBox1.SelectedItems.Count - 1
            FileToCopy = ListBox1.SelectedItems(i).ToString
            ' Entries may carry non-breaking spaces (ChrW(160)); stripping them gives the file
            ' stem, e.g. "Song" plus U+00A0 becomes "Song" and then "Song.lyr". An entry made only
            ' of such spaces is skipped.
            FileToCopy = FileToCopy.Replace(ChrW(160), "")
            If FileToCopy = "" Then Continue For
            FileToCopy &= ".lyr"
            If sender.ToString = Mnu(16) Then
                FiletoCopyTo = FavorFolder & "\" & FileToCopy
            Else
                ' Any other item's caption is used directly as the destination folder, so with
                ' caption X the target becomes X\Song.lyr.
                FiletoCopyTo = sender.ToString & "\" & FileToCopy
            End If

            ' FileToCopy and FiletoCopyTo are class-level, so they still hold this file's full
            ' paths when AudioKoppelingKopieren runs.
            FileToCopy = LastDir & "\" & FileToCopy
            ' A missing source ends the loop. Later selections are not processed, but AudioCleaner
            ' and Vernieuwen still run for the files already moved.
            If Not File.Exists(FileToCopy) Then
                MsgBox(FileToCopy & vbCrLf & Mnu(23), MsgBoxStyle.Critical)
                Exit For
            End If

            ' File.Move cannot overwrite, so the plain move is used only when nothing is at the
            ' target; conflicts go to the branch below.
            If Not File.Exists(FiletoCopyTo) Then
                File.Move(FileToCopy, FiletoCopyTo)
                Application.DoEvents()
                AudioKoppelingKopieren()
            Else


                ' Several selected items get the five-button Dialog11; a lone item gets a simple
                ' yes/no box instead.
                If ListBox1.SelectedItems.Count > 1 Then
                    Try
                        vervangdeze = True
                        ' Once skip-all or replace-all has been chosen, no more dialogs are shown
                        ' for the rest of the selection.
                        If File.Exists(FiletoCopyTo) And overslaanalles = False And vervangalles = False Then
                            With Dialog11
                                .Label1.Text = Mnu(31)
                                .TextBox1.Text = FiletoCopyTo
                                .OK_Button.Text = Mnu(58)
                                .No_Button.Text = Mnu(62)
                                .All_Button.Text = Mnu(60)
                                .None_Button.Text = Mnu(59)
                                .Cancel_Button.Text = Mnu(61)
                            End With

                            With Dialog11
                                .ShowDialog()
                                ' OK leaves vervangdeze True and replaces this file; Abort skips
                                ' only this one; Retry replaces this and every later conflict;
                                ' Ignore skips this and every later conflict; No and Cancel leave
                                ' the handler at once, without AudioCleaner or Vernieuwen.
                                Select Case .DialogResult
                                    Case System.Windows.Forms.DialogResult.No
                                        Dialog11.Dispose()
                                        Exit Sub
                                    Case System.Windows.Forms.DialogResult.Ignore
                                        overslaanalles = True
                                    Case System.Windows.Forms.DialogResult.Retry
                                        vervangalles = True
                                    Case System.Windows.Forms.DialogResult.Abort
                                        vervangdeze = False
                                    Case System.Windows.Forms.DialogResult.Cancel
                                        Dialog11.Dispose()
                                        Exit Sub
                                End Select
                            End With
                            Dialog11.Dispose()

                        End If

                        ' Example: choosing Retry on the second of three conflicts means the third
                        ' is overwritten with no dialog, while Ignore leaves it untouched. Files
                        ' with no conflict are still moved either way.
                        If Not overslaanalles And (vervangdeze Or vervangalles) Then
                            ' MoveFile with overwrite True replaces the existing target file.
                            Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(FileToCopy, FiletoCopyTo, True)
                            Application.DoEvents()
                            AudioKoppelingKopieren()
                        End If
                    Catch ex As Exception
                        ' A failed replacement is reported, and the loop continues with the next
                        ' selected file.
                        MsgBox(ex.Message)
                        Dialog11.Dispose()

                    End Try

                Else

                    Dim Antwoord As Byte = MsgBox(Mnu(31) & vbCrLf & FiletoCopyTo, MsgBoxStyle.YesNo)
                    If Antwoord = vbCancel Then
                        Exit Sub
                    ElseIf Antwoord = vbYes Then
                        ' Yes overwrites the target; No leaves both files in place and moves on to
                        ' the next item.
                        Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(FileToCopy, FiletoCopyTo, True)
                        Application.DoEvents()
                        AudioKoppelingKopieren()
                    End If
                End If
            End If

        Next

        ' This runs when the loop finishes or a missing source ends it, but not after an Exit Sub.
        AudioCleaner()
        Vernieuwen()

    End Sub


    ''' <summary>
    ''' Follows the move handler step by step but copies, so the source stays in LastDir. A missing
    ''' source ends the whole handler here, and no AudioCleaner or Vernieuwen call follows the loop.
    ''' </summary>
    Private Sub CopyMyMenuItems_Click(sender As Object, e As EventArgs)

        If sender.ToString = Mnu(19) Then
            kopierennaaranderemap()
            Exit Sub
        End If

        Dim vervangdeze As Boolean = False
        Dim vervangalles As Boolean = False
        Dim overslaanalles As Boolean = False


        For i As Integer = 0 To ListBox1.SelectedItems.Count - 1
            FileToCopy = ListBox1.SelectedItems(i).ToString
            FileToCopy = FileToCopy.Replace(ChrW(160), "")
            If FileToCopy = "" Then Continue For
            FileToCopy &= ".lyr"
            If sender.ToString = Mnu(16) Then
                FiletoCopyTo = FavorFolder & "\" & FileToCopy
            Else
                FiletoCopyTo = sender.ToString & "\" & FileToCopy
            End If

            FileToCopy = LastDir & "\" & FileToCopy
            If Not File.Exists(FileToCopy) Then
                MsgBox(FileToCopy & vbCrLf & Mnu(23), MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' File.Copy is called without overwrite, so it is used only when the target is absent.
            If Not File.Exists(FiletoCopyTo) Then
                File.Copy(FileToCopy, FiletoCopyTo)
                Application.DoEvents()
                AudioKoppelingKopieren()
            Else

                If ListBox1.SelectedItems.Count > 1 Then
                    Try
                        vervangdeze = True
                        If File.Exists(FiletoCopyTo) And overslaanalles = False And vervangalles = False Then
                            With Dialog11
                                .Label1.Text = Mnu(31)
                                .TextBox1.Text = FiletoCopyTo
                                .OK_Button.Text = Mnu(58)
                                .No_Button.Text = Mnu(62)
                                .All_Button.Text = Mnu(60)
                                .None_Button.Text = Mnu(59)
                                .Cancel_Button.Text = Mnu(61)
                            End With

                            With Dialog11
                                .ShowDialog()
                                Select Case .DialogResult
                                    Case System.Windows.Forms.DialogResult.No
                                        Dialog11.Dispose()
                                        Exit Sub
                                    Case System.Windows.Forms.DialogResult.Ignore
                                        overslaanalles = True
                                    Case System.Windows.Forms.DialogResult.Retry
                                        vervangalles = True
                                    Case System.Windows.Forms.DialogResult.Abort
                                        vervangdeze = False
                                    Case System.Windows.Forms.DialogResult.Cancel
                                        Dialog11.Dispose()
                                        Exit Sub
                                End Select
                            End With
                            Dialog11.Dispose()

                        End If

                        ' Same decision as in the move handler: replace unless skip-all is set or
                        ' this file was skipped with Abort.
                        If Not overslaanalles And (vervangdeze Or vervangalles) Then
                            FileCopy(FileToCopy, FiletoCopyTo)
                            Application.DoEvents()
                            AudioKoppelingKopieren()
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Dialog11.Dispose()

                    End Try

                Else

                    Dim Antwoord As Byte = MsgBox(Mnu(31) & vbCrLf & FiletoCopyTo, MsgBoxStyle.YesNo)
                    If Antwoord = vbCancel Then
                        Exit For
                    ElseIf Antwoord = vbYes Then
                        ' File.Copy here is called without overwrite, so the existing target is
                        ' deleted first.
                        File.Delete(FiletoCopyTo)
                        File.Copy(FileToCopy, FiletoCopyTo)
                        Application.DoEvents()
                        AudioKoppelingKopieren()
                    End If
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Re-evaluated on every click of the Map menu: its drop-down entries are disabled while
    ''' ZoekenVenster is showing and enabled otherwise. M is late-bound, which Option Strict Off
    ''' permits.
    ''' </summary>
    Private Sub MapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapToolStripMenuItem.Click
        If ZoekenVenster.Visible = True Then
            For Each M In MapToolStripMenuItem.DropDownItems
                M.Enabled = False
            Next
        Else
            For Each M In MapToolStripMenuItem.DropDownItems
                M.Enabled = True
            Next
        End If
    End Sub


    Private Sub AfsluitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfsluitenToolStripMenuItem.Click
        ' The scroller and search windows are closed before this form itself.
        Scroller.Close()
        ZoekenVenster.Close()
        Close()
    End Sub

    ''' <summary>
    ''' Makes the arrow keys wrap around the list: Up on the first item jumps to the last, and Down
    ''' on the last jumps to the first.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData
            Case Keys.Up
                If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex = 0 Then
                    ' The list allows several selected items, so the item being left is deselected
                    ' first and does not stay selected alongside the new one.
                    ListBox1.SetSelected(0, False)
                    ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                    ' Returning True consumes the key, so the list does not also move its
                    ' selection.
                    Return True
                End If

            Case Keys.Down
                If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex = ListBox1.Items.Count - 1 Then
                    ListBox1.SetSelected(ListBox1.Items.Count - 1, False)
                    ListBox1.SelectedIndex = 0
                    Return True
                End If
        End Select

        ' Any other key, or an arrow away from the ends, returns False so the key goes on to
        ' normal handling.
        Return False
    End Function

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit dispose, and the base form is
            ' disposed even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
