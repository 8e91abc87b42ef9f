''' <summary>
''' New tempo for the open lyric. The caller reads SetNewTempo after OK.
''' </summary>
Public Class Dialog3

    Private Sub Dialog3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Scroller.Mnu(31)
        ' Speed lies in 25..250 once a lyric is open.
        SetNewTempo.Value = Scroller.Speed
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
