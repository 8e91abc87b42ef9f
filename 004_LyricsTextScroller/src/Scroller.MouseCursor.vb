' Auto-hides the mouse cursor over Panel1 while VerbergCursor is set. It shows the cursor again
' and starts MouseHideTimer when the cursor moves, and saves the on/off choice through the Ini
' fields and WriteIniFile. MouseX, MouseY and MouseVisible track the last position and whether the
' cursor is shown. The menu handlers briefly turn hiding off through SetMouseVisible and then
' restore it from Mvisible.
Imports System.Threading
Imports WMPLib
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        ' Only a move of more than 5 pixels on either axis counts. With a stored X of 100, a
        ' position of 103 is ignored and 106 shows the cursor.
        If VerbergCursor = True Then
            'cursor zichtbaar
            If Cursor.Position.X - MouseX < -5 Or Cursor.Position.X - MouseX > 5 Or Cursor.Position.Y - MouseY < -5 Or Cursor.Position.Y - MouseY > 5 Then
                MouseX = Cursor.Position.X
                MouseY = Cursor.Position.Y
                ' Checking MouseVisible first keeps Cursor.Show from being called twice in a row,
                ' since Windows counts show and hide calls.
                If MouseVisible = False Then
                    MouseVisible = True
                    Cursor.Show()
                    MouseHideTimer.Start()
                End If
            End If
        End If
    End Sub

    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseLeave
        If VerbergCursor = True Then
            ' Stopping before starting restarts the countdown, so the cursor stays visible for a
            ' full interval after leaving the panel.
            MouseHideTimer.Stop()
            If MouseVisible = False Then
                MouseVisible = True
                Cursor.Show()
            End If
            MouseHideTimer.Start()
        End If
    End Sub

    Private Sub AanToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanToolStripMenuItem6.Click
        VerbergCursor = True
        UitToolStripMenuItem6.BackColor = Color.WhiteSmoke
        AanToolStripMenuItem6.BackColor = Color.Aqua
        'kopie maken naar {Instellingen.ini}
        IniMainData = "<HideMouse>"
        IniData1 = "On"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()

        ' Lets pending window messages, such as the repaint of the new menu colours, be handled
        ' before the hide countdown begins.
        Application.DoEvents()
        MouseHideTimer.Start()
    End Sub

    Private Sub UitToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitToolStripMenuItem6.Click
        VerbergCursor = False
        UitToolStripMenuItem6.BackColor = Color.Aqua
        AanToolStripMenuItem6.BackColor = Color.WhiteSmoke
        'kopie maken naar {Instellingen.ini}
        IniMainData = "<HideMouse>"
        IniData1 = "Off"
        IniData2 = ""
        IniData3 = ""
        WriteIniFile()
    End Sub

    ''' <summary>
    ''' Saves the current hide setting in Mvisible, turns hiding off and stops the timer so the
    ''' cursor stays shown. Callers restore VerbergCursor from Mvisible straight afterwards, and the
    ''' timer is left stopped.
    ''' </summary>
    Sub SetMouseVisible()
        Mvisible = VerbergCursor
        VerbergCursor = False
        MouseHideTimer.Stop()
        If MouseVisible = False Then
            MouseVisible = True
            Cursor.Show()
        End If
    End Sub
    ''' <summary>
    ''' Each top-level menu handler below follows the same order: show the cursor, set MenuClicked,
    ''' then put the hide setting back.
    ''' </summary>
    Private Sub BestandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestandToolStripMenuItem.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    Private Sub InstellingenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstellingenToolStripMenuItem.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    Private Sub KeyChanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyChanToolStripMenuItem.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    Private Sub MetronoomToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetronoomToolStripMenuItem1.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    Private Sub VertraagdeStartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VertraagdeStartToolStripMenuItem.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub

    Private Sub TempoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoToolStripMenuItem.Click
        SetMouseVisible()
        MenuClicked = True
        VerbergCursor = Mvisible
    End Sub
    Private Sub TempoAandidingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempoAandidingToolStripMenuItem1.Click
        ' Forwards this click to the other tempo menu item, so both items run the same handler.
        NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.PerformClick()
    End Sub

    Private Delegate Sub UpdateScreenDelegate()
End Class
