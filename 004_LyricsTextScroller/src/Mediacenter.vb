' Resizes this form and its labels and button by the scale factor Browser.VerhH, then centres the
' form on the primary screen. Closing it also closes the other open forms, and the button closes
' the Scroller and Browser forms before this one.
Imports System.ComponentModel
Public Class Mediacenter

    Private Sub Mediacenter_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Walks backwards because each Close removes a form from OpenForms, which would shift
        ' later indexes. Index 0 is not closed here.
        For i As Integer = My.Application.OpenForms.Count - 1 To 1 Step -1
            My.Application.OpenForms(i).Close()
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Forms.Scroller.Close()
        My.Forms.Browser.Close()
        Me.Close()
    End Sub

    Private Sub Mediacenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Width *= My.Forms.Browser.VerhH
        Height *= My.Forms.Browser.VerhH
        Label1.Left = 0
        Label2.Left = 0
        Label1.Width = Width
        Label2.Width = Label1.Width
        Label1.Height = 30 * My.Forms.Browser.VerhH
        Label2.Height = Label1.Height
        ' The font size is half the label height, so with VerhH 2 the label is 60 high and the
        ' font is 30.
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Height * 0.5)
        Label2.Font = Label1.Font
        Button1.Height *= My.Forms.Browser.VerhH
        Button1.Width *= My.Forms.Browser.VerhH
        Button1.Font = New Font(Label1.Font.FontFamily, Label1.Height * 0.5)
        ' Centres the button horizontally using the already-scaled widths.
        Button1.Left = Width / 2 - Button1.Width / 2
        Label1.Top = 10 * My.Forms.Browser.VerhH
        Label2.Top = Label1.Bottom + 5 * My.Forms.Browser.VerhH
        Button1.Top = Label2.Bottom + 20 * My.Forms.Browser.VerhH
        Left = Screen.PrimaryScreen.Bounds.Width / 2 - Width / 2
        Top = Screen.PrimaryScreen.Bounds.Height / 2 - Height / 2
    End Sub
End Class
