''' <summary>
''' Other transposition. OK sets Scroller.ChangeKey (-11 to +11).
''' </summary>
Public Class Dialog5

    Private Sub Dialog5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Scroller.Mnu(110)
        ' ChangeKey must already lie within the box's limits, because setting Value outside them
        ' throws.
        NumericUpDown1.Value = Scroller.ChangeKey
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Only OK writes the chosen transposition back to the Scroller.
        Scroller.ChangeKey = NumericUpDown1.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
