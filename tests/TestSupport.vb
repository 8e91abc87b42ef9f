' Shared set-up of the tests: one test at a time (the forms share the WinForms message loop),
' a temporary LocalApplicationData for the programs' settings, and answering modal dialogs.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport
    ''' <summary>Points LocalApplicationData (XDG_DATA_HOME) at a new empty folder and returns it.</summary>
    ''' <summary>Also lets an exception in an event handler surface in the test's call.</summary>
    Public Function NewDataFolder() As String
        RemoveHandler Application.ThreadException, AddressOf Rethrow
        AddHandler Application.ThreadException, AddressOf Rethrow
        Dim folder As String = Path.Combine(Path.GetTempPath(), "lyrics-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        Return folder
    End Function

    Private Sub Rethrow(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.Exception).Throw()
    End Sub

    ''' <summary>The programs' own folder under LocalApplicationData.</summary>
    Public Function UserMap() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "LyricsTextScroller")
    End Function
End Module
