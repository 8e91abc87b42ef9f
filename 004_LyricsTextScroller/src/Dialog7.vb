''' <summary>
''' Pause in seconds between repeats. OK sets Scroller.RepeatPause.
''' </summary>
Public Class Dialog7

    Private Sub Dialog7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Scroller.Mnu(135)
        ' RepeatPause must already lie within the box's limits, because setting Value outside them
        ' throws.
        NumericUpDown1.Value = Scroller.RepeatPause
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' AudioRepeat_Tick waits twice this many 500 ms ticks before replaying.
        Scroller.RepeatPause = NumericUpDown1.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
