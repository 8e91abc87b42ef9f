' Each program's main form is created and loaded as the program starts it.
Public Class StartTests
    <Fact>
    Public Sub ChordsPictureMakerStarts()
        NewDataFolder()
        Using form As New ChordsPictureMaker.Form1
            form.Show()
            Application.DoEvents()
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub KeyboardTabsPictureMakerStarts()
        NewDataFolder()
        Using form As New KeyboardTabsPictureMaker.Form1
            form.Show()
            Application.DoEvents()
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LyricsEditorStarts()
        NewDataFolder()
        Using form As New LyricsEditor.Form1
            form.Show()
            Application.DoEvents()
            Assert.True(form.Visible)
        End Using
    End Sub
End Class
