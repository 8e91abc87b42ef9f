''' <summary>
''' Seconds added to or taken from the delayed start. OK sets Scroller.ADDSeconds (-60 to 60).
''' </summary>
Public Class Dialog9

    Private Sub Dialog9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Scroller.Mnu(103)
        Label1.Text = Scroller.Mnu(104)
        NumericUpDown1.Value = Scroller.ADDSeconds
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Scroller.ADDSeconds = NumericUpDown1.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
