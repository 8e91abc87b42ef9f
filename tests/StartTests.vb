' Each program's main form is created and loaded as the program starts it.
Public Class StartTests
    Private Shared Sub Starts(create As Func(Of Form))
        NewDataFolder()
        Using form As Form = create()
            form.Show()
            Application.DoEvents()
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChordsPictureMakerStarts()
        Starts(Function() New ChordsPictureMaker.Form1)
    End Sub

    <Fact>
    Public Sub KeyboardTabsPictureMakerStarts()
        Starts(Function() New KeyboardTabsPictureMaker.Form1)
    End Sub

    <Fact>
    Public Sub LyricsEditorStarts()
        Starts(Function() New LyricsEditor.Form1)
    End Sub

    ''' <summary>From the programs' folder, as its start checks look there.</summary>
    <Fact>
    Public Sub LyricsTextScrollerStartsItsBrowser()
        NewDataFolder()
        RunScenario(ProgramsFolder(), GetType(StartTests).GetMethod(NameOf(BrowserStarts)))
    End Sub

    Public Shared Sub BrowserStarts()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Answer()
        Starts(Function() Assert.IsType(Of LyricsTextScroller.Browser)(StartLyricsTextScroller()))
    End Sub
End Class
