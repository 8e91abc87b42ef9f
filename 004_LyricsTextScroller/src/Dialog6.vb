''' <summary>
''' Font size. OK sets Scroller.FontMaat (14 to 28).
''' </summary>
Public Class Dialog6

    Private Sub Dialog6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Scroller.Mnu(50)
        TextBox1.Text = CStr(Scroller.FontMaat)
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Out of range keeps the dialog open.
        If Val(TextBox1.Text) < 14 Or Val(TextBox1.Text) > 28 Then
            MsgBox(Scroller.Mnu(51) & vbNewLine & Scroller.Mnu(52), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Scroller.FontMaat = Val(TextBox1.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
