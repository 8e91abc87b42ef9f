''' <summary>
''' Audio play speed in % (50 to 150). OK sets Scroller.PlaySpeed (0.5 to 1.5).
''' </summary>
Public Class Dialog4

    Private Sub Dialog4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Scroller.Mnu(41)
        Label1.Text = Scroller.Mnu(40)
        TextBox1.Text = CStr(Scroller.PlaySpeed * 100)
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Out of range keeps the dialog open.
        If Val(TextBox1.Text) < 50 Or Val(TextBox1.Text) > 150 Then
            MsgBox(Scroller.Mnu(42), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Scroller.PlaySpeed = Val(TextBox1.Text) / 100
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
