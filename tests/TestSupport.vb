Imports System.Reflection
Imports System.Reflection.Emit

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

    Public Seen As New List(Of String)
    Private Answering As Timer

    ''' <summary>Answers the coming modal dialogs in turn, each with "Button" or "Button|entry" (the
    ''' file name of a file dialog, the text of an InputBox); Seen gets each message box's text. A
    ''' dialog left over for a second is closed, so a broken job fails its test instead of hanging.</summary>
    Public Sub Answer(ParamArray answers() As String)
        Answering?.Dispose()
        Seen.Clear()
        Dim queue As New Queue(Of String)(answers)
        Dim idle = 0
        Answering = New Timer With {.Interval = 50}
        AddHandler Answering.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                If queue.Count = 0 Then
                    idle += 1
                    If idle > 20 Then dialog.Close()
                    Return
                End If
                Dim parts = queue.Dequeue().Split("|"c)
                Dim button = dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = parts(0))
                Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If message IsNot Nothing Then Seen.Add(CStr(message.GetValue(dialog)))
                If parts.Length > 1 Then dialog.Controls.Cast(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox AndAlso c.Top = button.Top).Text = parts(1)
                button.PerformClick()
            End Sub
        Answering.Start()
    End Sub

    ''' <summary>Waits, answering the form's events, until condition holds or 10 seconds pass.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Runs scenario, a Public Shared Sub of a test class, in a process of its own started
    ''' from folder (its Application.StartupPath) with args as its command line (Command()).</summary>
    Public Sub RunScenario(folder As String, scenario As MethodInfo, ParamArray args() As String)
        Dim name = "Boot" & Guid.NewGuid().ToString("N")
        Dim boot = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName(name), AssemblyBuilderAccess.Save, folder)
        Dim bootType = boot.DefineDynamicModule(name, name & ".exe").DefineType("Boot")
        Dim main = bootType.DefineMethod("Main", MethodAttributes.Public Or MethodAttributes.Static, Nothing, Type.EmptyTypes)
        Dim il = main.GetILGenerator()
        il.Emit(OpCodes.Call, scenario)
        il.Emit(OpCodes.Ret)
        bootType.CreateType()
        boot.SetEntryPoint(main, PEFileKinds.WindowApplication)
        boot.Save(name & ".exe")
        Dim start As New ProcessStartInfo("mono", Join({Path.Combine(folder, name & ".exe")}.Concat(args).ToArray())) With {.UseShellExecute = False, .RedirectStandardError = True}
        start.EnvironmentVariables("MONO_PATH") = ProgramsFolder()
        Using run = Process.Start(start)
            Dim errors = run.StandardError.ReadToEndAsync()
            If Not run.WaitForExit(60000) Then run.Kill()
            run.WaitForExit()
            File.Delete(Path.Combine(folder, name & ".exe"))
            Assert.True(run.ExitCode = 0, errors.Result)
        End Using
    End Sub

    ''' <summary>How many processes run program, a file's path, by their command lines.</summary>
    Public Function Running(program As String) As Integer
        Return Directory.GetDirectories("/proc").Count(
            Function(folder)
                Try
                    Return File.ReadAllText(Path.Combine(folder, "cmdline")).Split(ChrW(0)).Contains(program)
                Catch
                    Return False
                End Try
            End Function)
    End Function

    ''' <summary>bin/, where the four programs, their stand-ins and the tests are built.</summary>
    Public Function ProgramsFolder() As String
        Return Path.GetDirectoryName(GetType(TestSupport).Assembly.Location)
    End Function

    ''' <summary>Starts LyricsTextScroller as its My.MyApplication does: the Startup checks and
    ''' command line, then the main form they chose (else OnCreateMainForm's Browser), shown.</summary>
    Public Function StartLyricsTextScroller() As Form
        Dim app As New LyricsTextScroller.My.MyApplication
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim base = GetType(ApplicationServices.WindowsFormsApplicationBase)
        base.GetMethod("OnStartup", hidden).Invoke(app, {New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}))})
        Dim main = base.GetProperty("MainForm", hidden)
        If main.GetValue(app) Is Nothing Then app.GetType().GetMethod("OnCreateMainForm", hidden).Invoke(app, Nothing)
        Dim form As Form = main.GetValue(app)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Runs each scenario, a Public Shared Sub of testClass, in turn as a start of the
    ''' program of its own from bin/.</summary>
    Public Sub RunScenarios(testClass As Type, ParamArray scenarios() As String)
        Array.ForEach(scenarios, Sub(scenario) RunScenario(ProgramsFolder(), testClass.GetMethod(scenario)))
    End Sub

    ''' <summary>The Browser as the program starts it, in a scenario's process.</summary>
    Public Function StartBrowser() As LyricsTextScroller.Browser
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Answer()
        Return Assert.IsType(Of LyricsTextScroller.Browser)(StartLyricsTextScroller())
    End Function

    ''' <summary>Closes the Scroller as the user does, and the Browser it hands back to.</summary>
    Public Sub CloseScroller(scroller As LyricsTextScroller.Scroller)
        scroller.Close()
        LyricsTextScroller.My.MyProject.Forms.Browser.Dispose()
    End Sub

    ''' <summary>Writes a lyric into a new temporary folder; without lines a song that opens and
    ''' scrolls (30 chord lines over lyric lines after a title and a tempo).</summary>
    Public Function WriteLyric(name As String, ParamArray lines() As String) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "lyrics-" & Guid.NewGuid().ToString("N"))).FullName
        If lines.Length = 0 Then lines = {"My song", "Tempo:120", ""}.Concat(Enumerable.Range(1, 30).SelectMany(
            Function(i) {"Am        F         C         G", "Here comes line " & i & " of the song that we all sing"})).ToArray()
        File.WriteAllLines(Path.Combine(folder, name), lines)
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>Opens lyric in the Scroller's default instance as the Browser does: the file as
    ''' its CommandText, then Show (Load opens it).</summary>
    Public Function OpenInScroller(lyric As String) As LyricsTextScroller.Scroller
        Dim scroller = LyricsTextScroller.My.MyProject.Forms.Scroller
        scroller.CommandText = lyric
        scroller.Show()
        Application.DoEvents()
        Return scroller
    End Function
End Module
