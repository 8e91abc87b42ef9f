' Runs at application startup to check what the program needs and then pick and set up the first
' form. It checks for six fonts named "LyricsText 1" to "LyricsText 6", the WMPlayer.ocx COM
' object and Interop.WMPLib.dll in the startup folder; if any is missing, Mediacenter becomes the
' main form and the rest is skipped. Otherwise it loads saved colours from an ini file, stores the
' CPU clock speed in Browser.PrScrCycles, and reads the command line to decide whether Scroller
' becomes the main form. All early exits jump to BeEn.
Imports System.IO
Imports mgmt = System.Management

Namespace My
Partial Friend Class MyApplication

    Private LocalDir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    ''' <summary>
    ''' GDI+ substitutes a fallback family when the requested font is missing, so the font is
    ''' installed only if the created font's name matches, ignoring case.
    ''' </summary>
    Public Shared Function IsFontInstalled(ByVal FontName As String) As Boolean
        Using CurrentFont As New Font(FontName, 10.0F, FontStyle.Bold)
            Return (String.Compare(FontName, CurrentFont.Name, StringComparison.InvariantCultureIgnoreCase) = 0)
        End Using
    End Function

    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim fntOK As Boolean = True
        ' Checks all six numbered fonts, and any missing one clears fntOK.
        For i As Integer = 1 To 6
            If IsFontInstalled("LyricsText " & i) = False Then fntOK = False
        Next
        If fntOK = False Then
            ' The form is made 300 pixels wider to fit the longer message.
            Mediacenter.Width += 300
            Mediacenter.Label1.Text = "LyricsText font not installed or"
            Mediacenter.Label2.Text = "the computer is not restarted after LyricsTextScroller installation"
            Me.MainForm = Mediacenter
            GoTo BeEn
        End If

        Try
            ' Creating the object only tests that it can be created; a failure shows Mediacenter
            ' with its labels left as they are.
            CreateObject("WMPlayer.ocx")
        Catch
            Me.MainForm = Mediacenter
            Exit Sub
        End Try

        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Interop.WMPLib.dll") = False Then
            Mediacenter.Label1.Text = "Interop.WMPLib.dll is missing or the program"
            Mediacenter.Label2.Text = "is not started from within its installation folder"
            Me.MainForm = Mediacenter
            GoTo BeEn
        End If

        Dim IniFile As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\LyricsTextScroller.ini"
        Dim RedColor As Byte = 0
        Dim GreenColor As Byte = 0
        Dim BlueColor As Byte = 50
        Dim BrowserChanged As Boolean = False
        ' Gordijn covers the whole primary working area, with its top aligned to ListBox1.
        Browser.Gordijn.Width = Screen.PrimaryScreen.WorkingArea.Width
        Browser.Gordijn.Height = Screen.PrimaryScreen.WorkingArea.Height
        Browser.Gordijn.Left = 0
        Browser.Gordijn.Top = Browser.ListBox1.Top
        Dim BrowserRed As Byte
        Dim BrowserGreen As Byte
        Dim BrowserBlue As Byte

        'Determine scroller background color from previous use
        If IO.File.Exists(IniFile) Then
            Dim sr As New System.IO.StreamReader(IniFile, System.Text.Encoding.UTF8)
            Dim IniLine As String
            Do While sr.Peek <> -1
                IniLine = sr.ReadLine
                If IniLine = "<BackColor>" Then
                    RedColor = CByte(Val(sr.ReadLine))
                    GreenColor = CByte(Val(sr.ReadLine))
                    BlueColor = CByte(Val(sr.ReadLine))
                End If
                If IniLine = "<BrowserBackColor>" Then
                    BrowserRed = CByte(Val(sr.ReadLine))
                    BrowserGreen = CByte(Val(sr.ReadLine))
                    BrowserBlue = CByte(Val(sr.ReadLine))
                    BrowserChanged = True
                End If
            Loop
            sr.Close()
        End If
        ' Gordijn keeps its existing colour unless the browser marker was found.
        If BrowserChanged = True Then Browser.Gordijn.BackColor = Color.FromArgb(BrowserRed, BrowserGreen, BrowserBlue)

        Scroller.BackColor = Color.FromArgb(RedColor, GreenColor, BlueColor)
        Browser.BackColor = Nothing
        Application.DoEvents()
        Dim Processor As mgmt.ManagementObject = New mgmt.ManagementObject("Win32_Processor.DeviceID='CPU0'")
        ' MaxClockSpeed is a 32-bit unsigned WMI value in MHz, so it is converted through UInteger
        ' to Integer.
        Browser.PrScrCycles = CInt(CUInt(Processor("MaxClockSpeed")))
        Application.DoEvents() 'wait till cyles counter is established in height request
        If Microsoft.VisualBasic.Command <> "" Then
            'First check whether commandline from Lyrics Editor
            If Microsoft.VisualBasic.Command = "/S" Then
                Me.MainForm = Scroller
                Scroller.TopMost = True
                Scroller.OpenedFromLyricsEditor = True
                GoTo BeEn
            End If
            Dim cmdStr As String
            ' InStr returning 1 means the switch starts the command line. For example,
            ' "/FromEditorC:\Songs\a.txt" gives LastDir "C:\Songs" and CMDLine as a no-break space
            ' followed by "a".
            If InStr(Microsoft.VisualBasic.Command, "/FromEditor") = 1 Then
                cmdStr = Microsoft.VisualBasic.Command.Replace("/FromEditor", "")
                Browser.LastDir = Path.GetDirectoryName(cmdStr)
                Browser.CheckComboBox = True
                Me.MainForm = Scroller
                Scroller.TopMost = True
                Scroller.CloseCommand = False
                Scroller.CommandText = cmdStr
                Browser.OpenedFromEditor = True
                Browser.CMDLine = ChrW(160) & Path.GetFileNameWithoutExtension(cmdStr)
            ElseIf InStr(Microsoft.VisualBasic.Command, "/BrowsFromEditor") = 1 Then
                Browser.OpenedFromEditor = True
                cmdStr = Microsoft.VisualBasic.Command.Replace("/BrowsFromEditor", "")
                Browser.LastDir = Path.GetDirectoryName(cmdStr)
                Browser.CMDLine = ChrW(160) & Path.GetFileNameWithoutExtension(cmdStr)
                Browser.CheckComboBox = True
            Else
                cmdStr = Microsoft.VisualBasic.Command
                ' If the line contains any quote, its first and last characters are dropped, so
                ' "C:\x.txt" in quotes becomes C:\x.txt.
                If InStr(cmdStr, """") > 0 Then cmdStr = Mid(cmdStr, 2, Len(cmdStr) - 2)
                ' Scroller becomes the main form only when the path names an existing file.
                If File.Exists(cmdStr) Then
                    Me.MainForm = Scroller
                    Scroller.OpenFromExplorer = True
                    Scroller.TopMost = True
                    Scroller.CloseCommand = True
                    Scroller.CommandText = cmdStr
                End If
            End If
        End If

' This is the common exit for every branch that has already chosen its main form.
BeEn:
    End Sub
End Class
End Namespace
