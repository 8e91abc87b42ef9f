' A metronome settings dialog that scales its controls by Scroller.VerhH, offers twelve beat
' patterns and a BPM value, and writes them into Scroller. The pattern goes into Scroller.Tellen,
' and the tempo becomes the MetronoomBeats timer interval of 60000 / BPM milliseconds. Picking a
' list item fills Ticks and pushes it into Tellen at once, so the shared array follows the
' selection while the dialog is open. Test starts the beat timer as a preview. OK keeps the new
' pattern and calls DialogInput, while Cancel or closing the window restores LoadedMetronoom and
' the tempo captured when the dialog was created. Load must run first, because it sets MetronoomON
' and TestMode, which the later handlers read.
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class Dialog2

    ''' <summary>
    ''' Set True by Load when the beat timer is already running, and toggled by Button1. While True,
    ''' KeyDown forwards keys to Scroller instead of stepping the BPM.
    ''' </summary>
    Dim TestMode As Boolean = False
    ''' <summary>
    ''' Nine-slot pattern for the selected list item, filled from index 0 upward by
    ''' ListBox1_SelectedIndexChanged; the slots after the pattern stay 0.
    ''' </summary>
    Dim Ticks(8) As Byte
    ''' <summary>
    ''' Scratch array that OK_Button_Click uses to move the nonzero Ticks entries to the front
    ''' before copying them into Scroller.Tellen.
    ''' </summary>
    Dim MT(8) As Byte
    Dim NumberOfItems As Byte = 0
    ''' <summary>
    ''' Records whether the beat timer was running when the dialog loaded. Cancel and Closing turn
    ''' the timer back on only when this is True.
    ''' </summary>
    Friend MetronoomON As Boolean = False
    ''' <summary>
    ''' Tempo read when the dialog instance is constructed, before Load runs; Cancel and Closing
    ''' rebuild the timer interval from it, for example 120 gives 60000 / 120 = 500 ms.
    ''' </summary>
    Dim ExistingBeats As Byte = Scroller.MetronoomBeatsWaarde


    Friend Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer

    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Every size, position and font size is multiplied by Scroller.VerhH. Then the pattern list is
    ''' filled, and the list entry matching the current Scroller.Tellen is selected.
    ''' </summary>
    Private Sub dialog2_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.TopMost = True
        ' Locking with the form handle suppresses repaints during the re-layout; the call with
        ' Nothing further down releases the lock once the list is filled.
        LockWindowUpdate(Me.Handle)
        Me.Width = Me.Width * Scroller.VerhH
        ListBox1.Location = New Point(ListBox1.Location.X * Scroller.VerhH, ListBox1.Location.Y * Scroller.VerhH)
        ListBox1.Height *= Scroller.VerhH
        ListBox1.Width *= Scroller.VerhH
        ListBox1.Font = New Font(ListBox1.Font.Name, ListBox1.Font.Size * Scroller.VerhH)
        ' The form height follows the scaled list: its bottom edge plus two title bar heights plus
        ' 6 pixels of margin.
        Me.Height = ListBox1.Bounds.Bottom + 2 * Scroller.TitlebarHeight + 6
        BPMlabel.Font = New Font(BPMlabel.Font.Name, BPMlabel.Font.Size * Scroller.VerhH)
        ' Centres the label in the strip between the list's right edge and the form's right edge,
        ' shifted left by 8 * VerhH; with a list right edge of 100 and a form width of 300, the
        ' centre is 200.
        BPMlabel.Location = New Point(((ListBox1.Bounds.Right + Me.Width) / 2) - (BPMlabel.Width / 2) - (8 * Scroller.VerhH), BPMlabel.Location.Y * Scroller.VerhH)
        BPMWaarde.Location = New Point(((ListBox1.Bounds.Right + Me.Width) / 2) - (BPMWaarde.Width / 2) - (8 * Scroller.VerhH), BPMWaarde.Location.Y * Scroller.VerhH)
        BPMWaarde.Font = New Font(BPMWaarde.Font.Name, BPMWaarde.Font.Size * Scroller.VerhH)

        ' The three buttons form a column right of the list, 20 * VerhH apart; Cancel and OK copy
        ' Button1's scaled size and font, so Button1 must be scaled first.
        Button1.Location = New Point(ListBox1.Bounds.Right + 15 * Scroller.VerhH, BPMWaarde.Bounds.Bottom + 20 * Scroller.VerhH)
        Button1.Height *= Scroller.VerhH
        Button1.Width *= Scroller.VerhH
        Button1.Font = New Font(Button1.Font.Name, Button1.Font.Size * Scroller.VerhH)
        Cancel_Button.Location = New Point(Button1.Location.X, Button1.Bounds.Bottom + 20 * Scroller.VerhH)
        Cancel_Button.Height = Button1.Height
        Cancel_Button.Width = Button1.Width
        Cancel_Button.Font = Button1.Font
        OK_Button.Location = New Point(Button1.Location.X, Cancel_Button.Bounds.Bottom + 20 * Scroller.VerhH)
        OK_Button.Height = Button1.Height
        OK_Button.Width = Button1.Width
        OK_Button.Font = Button1.Font
        OK_Button.BackColor = Color.LightGray
        Cancel_Button.BackColor = Color.LightGray
        Button1.BackColor = Color.LightGray
        ' These flags tell Scroller that the dialog is open and that the metronome is being set;
        ' OK and Cancel clear MetronoomDialog again.
        Scroller.MetronoomDialog = True
        Scroller.MetronoomSetOn = True
        ' If the beat timer is already running, the dialog opens in test mode with the button
        ' showing Stop.
        If Scroller.MetronoomBeats.Enabled Then
            MetronoomON = True
            Button1.Text = "Stop"
            TestMode = True
        Else
            MetronoomON = False
        End If

        Me.BPMWaarde.Value = Scroller.MetronoomBeatsWaarde
        ' With no AcceptButton, Enter does not press OK; me_KeyDown handles Enter instead and
        ' starts the beat timer.
        Me.AcceptButton = Nothing

        ListBox1.BackColor = Color.Beige

        ListBox1.Items.Add("1")
        ListBox1.Items.Add("2")
        ListBox1.Items.Add("3")
        ListBox1.Items.Add("4")
        ListBox1.Items.Add("5")
        ListBox1.Items.Add("5 (3 + 2)")
        ListBox1.Items.Add("5 (2 + 3)")
        ListBox1.Items.Add("6")
        ListBox1.Items.Add("7")
        ListBox1.Items.Add("7 (4 + 3)")
        ListBox1.Items.Add("7 (3 + 4)")
        ListBox1.Items.Add("8")
        LockWindowUpdate(Nothing)

        Dim Num As String = ""
        ' Each Tellen value is appended as a digit, so 3,2,2,1,1,0,0,0,0 gives "322110000", which
        ' matches Case 322110000 and selects index 5. Setting SelectedIndex here also fires
        ' ListBox1_SelectedIndexChanged, which fills Ticks.
        For b = 0 To 8
            Num &= Scroller.Tellen(b)
        Next
        'Tellen 7 kan 4 + 3 zijn , of 3 + 4
        'Zoek uit welke en stel de selectedindex in
        Select Case Num
            Case 300000000
                ListBox1.SelectedIndex = 0

            Case 320000000
                ListBox1.SelectedIndex = 1

            Case 322000000
                ListBox1.SelectedIndex = 2

            Case 322200000
                ListBox1.SelectedIndex = 3

            Case 322220000
                ListBox1.SelectedIndex = 4

            Case 322110000
                ListBox1.SelectedIndex = 5

            Case 321110000
                ListBox1.SelectedIndex = 6

            Case 322222000
                ListBox1.SelectedIndex = 7

            Case 322222200
                ListBox1.SelectedIndex = 8

            Case 322211100
                ListBox1.SelectedIndex = 9

            Case 322111100
                ListBox1.SelectedIndex = 10

            Case 322222220
                ListBox1.SelectedIndex = 11
            ' Any pattern that matches none of the cases falls back to the first entry.
            Case Else
                ListBox1.SelectedIndex = 0
        End Select

        Me.Focus()
        BPMWaarde.Select()


        ' The timer's single tick comes after Load has returned, so the caret is hidden once more
        ' after the form is shown.
        Carettimer.Enabled = True

    End Sub


    Private Sub listbox1_Mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
        'switch back to BPM otherwise you have to click to change
        Me.Select()

        'BPMEerder op BPMWaarde focus zetten
        BPMWaarde.Select()
    End Sub

    Private Sub dialog2_Keyup(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    ''' <summary>
    ''' Besides the Enter and right-Shift shortcuts, arrow keys either go to Scroller (test mode) or
    ''' step the BPM by 1.
    ''' </summary>
    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        'Op BPMWaarde is soms focus kwijt gegaan
        If e.KeyCode = Keys.Enter And BPMWaarde.Focus Then
            Scroller.MetronoomBeats.Enabled = True
            Button1.Text = "Stop"
        End If

        ' GetAsyncKeyState returns nonzero while right Shift is down, and Convert.ToBoolean turns
        ' that into True; each key press in that state toggles the beat timer and the button
        ' caption.
        If Convert.ToBoolean(GetAsyncKeyState(Keys.RShiftKey)) Then

            If Scroller.MetronoomBeats.Enabled Then
                Scroller.MetronoomBeats.Enabled = False
                Button1.Text = "Test"
            Else
                Scroller.MetronoomBeats.Enabled = True
                Button1.Text = "Stop"

            End If
        End If


        ' In test mode every key is suppressed after being passed on: Up goes to UpKeyUsed, and
        ' all other keys go to ControleKey.
        If TestMode = True Then
            If e.KeyCode = Keys.Up Then
                Scroller.UpKeyUsed()
                e.SuppressKeyPress = True
            Else
                Scroller.ControleKey()
                e.SuppressKeyPress = True

            End If

        Else

            ' Outside test mode the arrows step the BPM by 1 within 25 to 250; at 25, Down does
            ' nothing.
            If Me.BPMWaarde.Value > 25 And e.KeyCode = Keys.Down Then
                Me.BPMWaarde.Value -= 1
            End If
            If Me.BPMWaarde.Value < 250 And e.KeyCode = Keys.Up Then
                Me.BPMWaarde.Value += 1
            End If
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Compacts the pattern, copies it into Scroller.Tellen, sets the tempo and hands over to
    ''' Scroller.DialogInput before the dialog goes away.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Scroller.MetronoomDialog = False
        'Rearrange Ticks
        Dim c As Byte
        Dim Bt2 As Integer = 0
        c = 0
        ' Nonzero entries move to the front in order: Ticks 3,0,2 becomes MT 3,2,0. Clearing
        ' MT(Bt2) before writing MT(c) is sound because c never exceeds Bt2.
        Do While Bt2 <= 8
            MT(Bt2) = 0
            If Ticks(Bt2) Then
                MT(c) = Ticks(Bt2)
                c += 1
            End If
            Bt2 += 1
        Loop
        Bt2 = 0


        ' The copy goes element by element, so Scroller.Tellen keeps its own array.
        Do While Bt2 <= 8
            Scroller.Tellen(Bt2) = MT(Bt2)
            Bt2 += 1
        Loop
        ' Fix drops the fraction: 70 BPM gives 60000 / 70 = 857.14, stored as 857 ms.
        Scroller.MetronoomBeats.Interval = Fix(60000 / BPMWaarde.Value)
        Scroller.DialogInput()

        Scroller.VerbergCursor = Scroller.Mvisible
        Me.Dispose()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Toggles the preview: Stop ends it and returns at once; Test compacts the pattern, sets the
    ''' tempo and calls Scroller.TestBPM.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' test
        BPMWaarde.Select()

        If (Button1.Text = "Stop") Then
            TestMode = False
            Scroller.MetronoomBeats.Enabled = False
            Button1.Text = "Test"
            Exit Sub
        Else
            TestMode = True
            Button1.Text = "Stop"
            Scroller.MetronoomBeats.Enabled = True
        End If
        Dim TempTicks(8) As Byte
        'Rearrange Ticks

        Dim Bt As Byte = 0
        Bt = 0
        Dim i As Integer = 0
        ' The same compaction as in OK, but TempTicks then replaces the Scroller.Tellen array
        ' reference itself instead of being copied into it.
        Do While i <= 8
            TempTicks(i) = 0
            If Ticks(i) > 0 Then
                TempTicks(Bt) = Ticks(i)
                Bt += 1
            End If
            i += 1
        Loop

        'Copy
        Scroller.Tellen = TempTicks

        Scroller.MetronoomBeats.Interval = Fix(60000 / BPMWaarde.Value)
        Scroller.TestBPM()
    End Sub

    ''' <summary>
    ''' Throws away the changes: restores the loaded pattern and the tempo from ExistingBeats, then
    ''' resets the metronome state.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Scroller.MetronoomDialog = False
        Scroller.MetronoomBeats.Interval = Fix(60000 / ExistingBeats)
        ' HasBeat records whether the restored pattern has any beat at all.
        Dim HasBeat As Boolean = False
        ' HasBeat becomes True as soon as any restored slot is greater than 0.
        For i = 0 To 8
            Scroller.Tellen(i) = Scroller.LoadedMetronoom(i)
            If Scroller.Tellen(i) > 0 Then
                HasBeat = True
            End If
        Next

        Scroller.ResetMetronoom()

        ' The timer runs again only if it was running on open and the restored pattern has a beat;
        ' otherwise the tick count and the set-on flag are cleared too.
        If HasBeat And MetronoomON Then
            Scroller.MetronoomBeats.Enabled = True
        Else
            Scroller.MetronoomBeats.Enabled = False
            Scroller.MetronoomTicks = 0
            Scroller.MetronoomSetOn = False
        End If

        Scroller.VerbergCursor = Scroller.Mvisible
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each time the numeric box gets focus, its caret is hidden again.
    ''' </summary>
    Private Sub BPMWaarde_GotFocus(sender As Object, e As EventArgs) Handles BPMWaarde.GotFocus
        HideCaret(BPMWaarde.Controls(1).Handle)
    End Sub

    Private Sub BPMWaarde_ValueChanged(sender As Object, e As EventArgs) Handles BPMWaarde.ValueChanged
        Scroller.MetronoomBeats.Interval = Fix(60000 / BPMWaarde.Value) 'Stel nieuw tempo in wat de nieuwe timerwaarde.interval wordt
        HideCaret(BPMWaarde.Controls(1).Handle)

    End Sub
    ''' <summary>
    ''' Reprograms the timer from the current value when the spin box is clicked, so a running
    ''' preview picks up the shown tempo.
    ''' </summary>
    Private Sub BPMWaarde_MouseDown(sender As Object, e As MouseEventArgs) Handles BPMWaarde.MouseDown

        Scroller.MetronoomBeats.Interval = Fix(60000 / BPMWaarde.Value)
    End Sub
    Private Sub BPMWaarde_mousewheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles BPMWaarde.MouseWheel
        ' Marking the event handled stops the numeric box from applying its own wheel step on top
        ' of the one below.
        DirectCast(e, Global.System.Windows.Forms.HandledMouseEventArgs).Handled = True
        ' While Scroller.T7Ticks is above 0 the step is 1; when it is 0 the step is 5.
        If Scroller.T7Ticks > 0 Then
            If e.Delta > 0 And Me.BPMWaarde.Value < 250 Then
                Me.BPMWaarde.Value += 1
            End If
            If e.Delta < 0 And Me.BPMWaarde.Value > 25 Then
                Me.BPMWaarde.Value -= 1
            End If
        Else  'Timer 7 is over
            ' The limits keep the value within 25 to 250: 245 + 5 = 250, and 30 - 5 = 25.
            If e.Delta > 0 And Me.BPMWaarde.Value < 246 Then
                Me.BPMWaarde.Value += 5
            End If
            If e.Delta < 0 And Me.BPMWaarde.Value > 29 Then
                Me.BPMWaarde.Value -= 5
            End If
        End If
        ' Every wheel event resets T7Ticks to 0 and enables Timer7, and the next event's step size
        ' depends on that counter.
        Scroller.T7Ticks = 0
        Scroller.Timer7.Enabled = True
    End Sub
    ''' <summary>
    ''' Same wheel stepping as BPMWaarde_mousewheel, used when the wheel turns over the form itself.
    ''' </summary>
    Private Sub Me_Mousewheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        'MouseWheel snelle beweging
        DirectCast(e, Global.System.Windows.Forms.HandledMouseEventArgs).Handled = True
        If Scroller.T7Ticks > 0 Then
            If e.Delta > 0 And Me.BPMWaarde.Value < 250 Then
                Me.BPMWaarde.Value += 1
            End If
            If e.Delta < 0 And Me.BPMWaarde.Value > 25 Then
                Me.BPMWaarde.Value -= 1
            End If
        Else  'Timer 7 is over
            If e.Delta > 0 And Me.BPMWaarde.Value < 246 Then
                Me.BPMWaarde.Value += 5
            End If
            If e.Delta < 0 And Me.BPMWaarde.Value > 29 Then
                Me.BPMWaarde.Value -= 5
            End If
        End If
        Scroller.T7Ticks = 0
        Scroller.Timer7.Enabled = True
    End Sub

    ''' <summary>
    ''' Swallowing every character means the BPM cannot be typed; it changes only through arrows,
    ''' wheel or spin buttons.
    ''' </summary>
    Private Sub BPMWaarde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BPMWaarde.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Handles closing from the title bar as well as from OK and Cancel, and always re-enables the
    ''' Scroller form.
    ''' </summary>
    Private Sub dialog2_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' OK and Cancel dispose the dialog before Closing comes; Mono then leaves Scroller disabled
        ' and still clicks the disposed Cancel_Button, which .NET does not.
        Scroller.Enabled = True
        ' If the metronome was off when the dialog opened, the Cancel path does the restore,
        ' unless the dialog is already disposed.
        If Not MetronoomON Then
            If Not IsDisposed Then Cancel_Button.PerformClick()
            Exit Sub
        End If
        Scroller.MetronoomDialog = False

        ' Same restore as Cancel_Button_Click, done inline because this branch does not click
        ' Cancel.
        Scroller.MetronoomBeats.Interval = Fix(60000 / ExistingBeats)
        Dim HasBeat As Boolean = False
        For i = 0 To 8
            Scroller.Tellen(i) = Scroller.LoadedMetronoom(i)
            If Scroller.Tellen(i) > 0 Then
                HasBeat = True
            End If
        Next

        Scroller.ResetMetronoom()
        If HasBeat And MetronoomON Then
            Scroller.MetronoomBeats.Enabled = True
        Else

            Scroller.MetronoomBeats.Enabled = False
            Scroller.MetronoomTicks = 0
            Scroller.MetronoomSetOn = False
        End If


        Me.Dispose()
        ' With AlwaysVisible set, Scroller is made topmost again and Timer2 is restarted.
        If Scroller.AlwaysVisible Then
            Scroller.Timer2.Start()
            Scroller.TopMost = True
        End If
    End Sub
    ''' <summary>
    ''' Fills Ticks for the chosen index and copies it into Scroller.Tellen right away, then has
    ''' Scroller prepare its drawing.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        Select Case ListBox1.SelectedIndex
            ' The string labels are compared as numbers against SelectedIndex; an index of -1
            ' matches none of them and leaves Ticks unchanged.
            Case "0"
                For j As Integer = 0 To 8               '   3 | 3 3 3 3 | 3 3 3 3 |
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If

                Next

            Case "1"
                For j As Integer = 0 To 8               '   3 2 | 3 2 3 2 | 3 2 3 2 |
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If

                Next
            Case "2"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                Next
            Case "3"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                Next
            Case "4"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                    If j = 4 Then
                        Ticks(j) = 2
                    End If
                Next
            Case "5"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 1
                    End If
                    If j = 4 Then
                        Ticks(j) = 1
                    End If

                Next
            ' Matching the list labels, "5 (3 + 2)" at index 5 is 3,2,2,1,1 and "5 (2 + 3)" here
            ' is 3,2,1,1,1; the 1 values cover the second group, and indexes 9 and 10 do the same
            ' for 7.
            Case "6"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 1
                    End If
                    If j = 3 Then
                        Ticks(j) = 1
                    End If
                    If j = 4 Then
                        Ticks(j) = 1
                    End If

                Next
            Case "7"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                    If j = 4 Then
                        Ticks(j) = 2
                    End If
                    If j = 5 Then
                        Ticks(j) = 2
                    End If

                Next
            Case "8"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                    If j = 4 Then
                        Ticks(j) = 2
                    End If
                    If j = 5 Then
                        Ticks(j) = 2
                    End If
                    If j = 6 Then
                        Ticks(j) = 2
                    End If

                Next
            Case "9"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                    If j = 4 Then
                        Ticks(j) = 1
                    End If
                    If j = 5 Then
                        Ticks(j) = 1
                    End If
                    If j = 6 Then
                        Ticks(j) = 1
                    End If

                Next
            Case "10"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 1
                    End If
                    If j = 4 Then
                        Ticks(j) = 1
                    End If
                    If j = 5 Then
                        Ticks(j) = 1
                    End If
                    If j = 6 Then
                        Ticks(j) = 1
                    End If

                Next
            Case "11"
                For j As Integer = 0 To 8
                    Ticks(j) = 0
                    If j = 0 Then
                        Ticks(0) = 3
                    End If
                    If j = 1 Then
                        Ticks(j) = 2
                    End If
                    If j = 2 Then
                        Ticks(j) = 2
                    End If
                    If j = 3 Then
                        Ticks(j) = 2
                    End If
                    If j = 4 Then
                        Ticks(j) = 2
                    End If
                    If j = 5 Then
                        Ticks(j) = 2
                    End If
                    If j = 6 Then
                        Ticks(j) = 2
                    End If
                    If j = 7 Then
                        Ticks(j) = 2
                    End If

                Next

        End Select

        'Copy Ticks naar Tellen
        For B = 0 To 8
            ' Every slot is overwritten, so slots beyond the new pattern are cleared as well.
            Scroller.Tellen(B) = 0
            Scroller.Tellen(B) = Ticks(B)
        Next
        Scroller.SetBeats() 'Zet draw Counter klaar 
    End Sub

    ''' <summary>
    ''' Runs only once, because it disables itself after hiding the caret.
    ''' </summary>
    Private Sub Carettimer_Tick(sender As System.Object, e As System.EventArgs) Handles Carettimer.Tick

        HideCaret(BPMWaarde.Controls(1).Handle)
        Carettimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the key's state at call time rather than from the message queue, which is how KeyDown
    ''' checks right Shift.
    ''' </summary>
    <DllImport("user32.dll")>
    Private Shared Function GetAsyncKeyState(ByVal vKey As Keys) As Short
    End Function
End Class
