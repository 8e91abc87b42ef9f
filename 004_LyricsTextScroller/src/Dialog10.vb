Imports System.IO

Public Class Dialog10

    Private Sub Dialog10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The texts follow the Browser's language, Mnu(46) to Mnu(50).
        Me.Text = Browser.Mnu(46)
        Label1.Text = Browser.Mnu(47)
        Label2.Text = Browser.Mnu(48)
        Browse_Button.Text = Browser.Mnu(49)
        OK_Button.Text = Browser.Mnu(50)
        Cancel_Button.Text = Browser.Mnu(61)
        ' The new folder is made under the open folder unless another one is typed or chosen.
        TextBox1.Text = Browser.LastDir
        TextBox2.Select()
    End Sub

    Private Sub Browse_Button_Click(sender As System.Object, e As System.EventArgs) Handles Browse_Button.Click
        Dim folderDlg As New FolderBrowserDialog
        folderDlg.SelectedPath = TextBox1.Text
        If folderDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then TextBox1.Text = folderDlg.SelectedPath
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' A refused name leaves the dialog open for a new try.
        If TextBox2.Text = "" Then
            MsgBox(Browser.Mnu(51), MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not Path.IsPathRooted(TextBox1.Text) Then
            MsgBox(Browser.Mnu(52), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The Browser creates LastDir and adds it to the folder list.
        Browser.LastDir = Path.Combine(TextBox1.Text, TextBox2.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
