''' <summary>
''' File name for saving a transposed lyric. The caller sets Label1, TextBox1 (the name without
''' .lyr) and BackColor before ShowDialog, so there is no Load here; it reads TextBox1 after OK.
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
