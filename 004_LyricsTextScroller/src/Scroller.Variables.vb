' Declares the Scroller form's state as fields (flags, counters, folder and file paths, line and
' chord buffers, screen-scale factors) that its members share. The field initializers run when an
' instance is built, in the order they appear, after the base Form constructor and before the
' constructor body calls InitializeComponent. Dispose releases the designer component container
' and then always hands off to the base form.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Security.Permissions
Imports Microsoft.Win32 ' for accessing the Registry
Imports System.Media
Imports WMPLib

Partial Public Class Scroller
	Inherits System.Windows.Forms.Form

#Region "Variables"


	Private Pdown As Boolean = False
	Private Tlines As Integer = 0 ' 1500
	Friend SelectBrowserFile As Boolean = False
	Friend OpenedFromLyricsEditor As Boolean = False
	Private CPUCores As Byte = 1
	Private FormLoaded As Boolean = False
	Private KeyDoNothing As Boolean = False
	Friend ReopenFile As Boolean = False
	Private ClosedByEscape As Boolean = False
	Private PreviousSelecteFile As String = ""
	Private CloseX As Boolean = False
	Friend SetMousePointer As Boolean = True
	Friend VerbergCursor As Boolean = True
	Friend MouseVisible As Boolean = True ' 1482
	Private StandaarName As Boolean = False
	Private ChoosenName As Boolean = False
	Private StopCopy As Boolean = False
	Private CopyIntrumentName As String = ""
	''' <summary>
	''' Built once at construction from the current user's local application data folder with a
	''' fixed subfolder path appended.
	''' </summary>
	Private AkkoordenMap As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\LyricsTextScroller\Chords"
	Private CopyToFolder As String = ""
	Private CopyFromFolder As String = ""
	Private BlockSelchange As Boolean = False
	Private localdir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)
	Private Metronoom As Boolean = False
	Private LastMp3Folder As String = ""
	Private PreviousDrumBeatFolder As String = ""
	Private MouseWheelIsDown As Boolean = False
	Private TryTextOnly As Boolean = False
	Private ScrolIsOn As Boolean = False
	Friend Surpress As Boolean = False
	Private KeyOmhoog As Boolean = False
	Private KeyWasOmhoog As Boolean = False
	Private LyrRead As Boolean = False
	''' <summary>
	''' Captures the moment the form instance was built; it is not refreshed unless reassigned.
	''' </summary>
	Private Ctime As DateTime = Now
	Friend KeyIsDown As Boolean = False
	Private KeyIsPressed As Boolean = False
	Private ChangeAtoB As Boolean = True
	Private CurrentFile As String = ""
	Private PreviousFileNumber As Integer = 0
	''' <summary>
	''' A VB array bound gives upper index 1, so this starts with two elements, both Nothing rather
	''' than "".
	''' </summary>
	Private PreviousFile(1) As String
	Private PictBackColorSame As Boolean = True
	Private NoFadeOut As Boolean = False
	Private Fadedout As Boolean = False
	Private DrumPlays As Boolean = False
	Private MScr As Boolean = False
	Private PlayBtnPressed As Boolean = False
	Private ScrollTimerEnabled As Boolean = False
	Private SpeedCorOff As Boolean = False
	''' <summary>
	''' Ticks per second of the high-resolution Stopwatch timer; dividing an elapsed tick count by
	''' this gives seconds.
	''' </summary>
	Private frequency As Int64 = Stopwatch.Frequency
	Private MenuClicked As Boolean = False
	Private WheelScrolled As Boolean = False
	Friend RepeatPause As Byte = 5 ', 1582 Repeating shows every 2000 ms, add next line and sub. to shorten interval, b.v 1814
	Private TextOnly As Boolean = False
	Private FoundInfo As Boolean = False
	Private ScrollingOff As Boolean = False
	Private BeginPoint As Int32 = 0
	Private EndPoint As Int32 = 0
	Private Repeating As Boolean = False
	Private TakeBeginPoint As Boolean = False
	Private TakeEndPoint As Boolean = False
	Private RepeatTick As Byte = 0
	''' <summary>
	''' Runs before InitializeComponent, so it measures the form as the base constructor left it,
	''' not any size the designer sets. "/" yields a Double that is rounded to Integer: a 16 pixel
	''' width difference gives 8.
	''' </summary>
	Private BorderWidth As Integer = (Me.Width - Me.ClientSize.Width) / 2
	''' <summary>
	''' Must stay below BorderWidth, because initializers run in textual order; moved above,
	''' BorderWidth would still be 0 here. Example: Height 300, ClientSize.Height 261, BorderWidth 8
	''' gives 300 - 261 - 16 = 23.
	''' </summary>
	Friend TitlebarHeight As Integer = Me.Height - Me.ClientSize.Height - 2 * BorderWidth
	Private FadeMsgEnd As String = " " & "Fading out" & " "
	Friend WavFile As String = ""
	Private DrumLoaded As Boolean = False
	Private CanPlay As Boolean = False
	Private VolumeSet As Boolean = False
	Friend IsDrumBeat As Boolean = False
	Private ChordTime As Short = 0
	Private SpeedCorrection As Double = 1
	Private Mp3Ready As Boolean = False
	Private MP3Plays As Boolean = False
	Friend CommandText As String = ""
	Friend CloseCommand As Boolean = False
	Friend MetronoomDialog As Boolean = False
	Private DelMetronoomData As Boolean = False
	Friend MetronoomSetOn As Boolean = False
	''' <summary>
	''' Upper bound 8, so nine Bytes, all starting at 0.
	''' </summary>
	Friend LoadedMetronoom(8) As Byte
	' 100 BPM, as MetronoomBeats.Interval 600; Dialog2 needs 25 to 250.
	Friend MetronoomBeatsWaarde As Byte = 100
	Private AudioRemove As Boolean = False
	Private PLayerRB As Boolean = False
	Private ColorOkay As Boolean = False
	Private PPaused As Boolean = False
	Private PlayerOn As Boolean = False
	Private NrOfSpaces As Byte = 0
	Friend VolumeSetting As Byte = 16
	Private SliderWidth As Byte = 0
	Private DelIni As Boolean = False
	Private AdjustMenu As Boolean = False
	Private GuitarView As Boolean = True
	Private Banjo5View As Boolean = True
	Private BanjoView As Boolean = True
	Private UkuleleView As Boolean = True
	Private MandolinView As Boolean = True
	Private BouzoukiView As Boolean = True
	Private MandolaView As Boolean = True
	Private KeyboardView As Boolean = True
	Private TranslatedInstrument As String = "" ' to show instrument name
	Private CloseF1 As Boolean = False

	Private MetronoomDataFile As String = ""
	Friend MetronoomON As Boolean = False
	Friend MetronoomTicks As Byte = 0
	''' <summary>
	''' Same nine-element shape as LoadedMetronoom, also all zero at start.
	''' </summary>
	Friend Tellen(8) As Byte
	Friend MetronoomMaatdelen As Byte = 0

	Private IniMainData As String = ""
	Private IniData1 As String = ""
	Private IniData2 As String = ""
	Private IniData3 As String = ""
	Private TitleTooLong As Boolean = False
	Friend TempFontMaat As Decimal = 0
	Private Beeldhoogte As Integer = 0
	''' <summary>
	''' Signed byte, so it holds -128 to 127.
	''' </summary>
	Friend ADDSeconds As SByte = 0
	Private ShowConnectedwarning As Boolean = False
	Friend ConnectedWarning As Boolean = True ' in mnu warning to hange setting


    ' global variables declaration
    Private ColoredLines(1000) As Boolean
    ''' <summary>
    ''' Index 0 to 1000 gives 1001 slots, each Nothing until assigned, unlike the String fields set
    ''' to "".
    ''' </summary>
    Private Regels(1000) As String
    Private Chords(1000) As String
    ''' <summary>
    ''' Six slots, indexes 0 to 5.
    ''' </summary>
    Private Splittedregels(5) As String
    Private SplittedChords(5) As String
    ''' <summary>
    ''' 165 strings, indexes 0 to 164.
    ''' </summary>
    Friend Mnu(164) As String
    ''' <summary>
    ''' Ratio of the primary screen width to 1440, stored boxed as a Double in an Object; a 1920
    ''' pixel wide screen gives about 1.333. It is computed once at construction and does not follow
    ''' later display changes.
    ''' </summary>
    Friend VerhH As Object = Screen.PrimaryScreen.Bounds.Width / 1440
    ''' <summary>
    ''' Same for height against 1080: a 1080 pixel tall screen gives 1.0, a 768 pixel one about
    ''' 0.711.
    ''' </summary>
    Friend VerhV As Object = Screen.PrimaryScreen.Bounds.Height / 1080
    Private NumberOfChars As Byte = 0
    Friend FontMaat As Byte = 0
    Private CLR As String = ""
    Private CLG As String = ""
    Private CLB As String = ""
    Private IniColor As String = ""
    Private PedalPressed As Byte = 0
    Friend T7Ticks As Byte = 1 ' in lyricediter !!!
    Private x As Integer = 0
    Private y As Integer = 0
    Private CharIndex As Integer = 0
    Private Ondermaat As Integer = 0
    Private CharsPerLine As UInt16 = 0
    Friend Speed As Byte = 0 ' 1200
    Friend GeneralSpeed As Integer = 100
    Private DelayTime As Byte = 0
    Private IntervalVerhouding As Double = 0
    Private TempInterval As Double = 0
    Private DoubledLines As Integer = 0
    Private LastOpenFile As String = ""
    Private Hresolutie As Integer = 0
    Private LngOpen As Boolean = False

    Private NumberOfLyr As UInt16 = 0
    ''' <summary>
    ''' Starts with two Nothing elements, like NotSelectedUsedFiles below.
    ''' </summary>
    Private filelist(1) As String
    Private NotSelectedUsedFiles(1) As String
    Private NumberOfFiles As UInt16 = 0
    Private SelectedNumber As UInt16 = 0 ' ,1512 keer dezelfde file weer openen voorkomen
    Friend ChangeKey As SByte = 0
    ''' <summary>
    ''' Twelve slots, indexes 0 to 11, matching ChordChanged.
    ''' </summary>
    Private Chordlist(11) As String
    Private ChordChanged(11) As String
    Private SpeedInterval As Byte = 0 ' 1488
    Private LastSpace As Byte = 0
    Private LastSpace2 As UInt16 = 0
    Private LastSpace3 As UInt16 = 0
    Private LastSpace4 As UInt16 = 0
    ''' <summary>
    ''' 25 slots, indexes 0 to 24, paired index for index with ChordPic.
    ''' </summary>
    Private Chordnames(24) As String
    ''' <summary>
    ''' Holds 25 PictureBox references that are all Nothing until controls are assigned.
    ''' </summary>
    Private ChordPic(24) As PictureBox
    Private ShowPics As Boolean = True
    Private PicNr As Byte = 0
    Private PicTureMap As String = ""
    Private KupPressed As Boolean = False
    Private ReadPics As Boolean = False
    Friend PicsLoaded As Boolean = False
    Friend Kchanged As Boolean = False ' 1528
    Private RememberKchange As Boolean = False
    Private LineNumber As Integer = 0
    Friend Saving As Boolean = False ' 1568
    Private SaveFilename As String = ""
    Private LineNumberSave As Int16 = 0
    Private LinesInOpenFile As Int16 = 0
    Private NumberOfChordsInFirstChordline As Byte = 0
    Private NumberOfFirstSplittedLines As Byte = 0
    Private Addlines As Byte = 0
    Private LinesBeforeStart As Byte = 0
    Private FirstLine As Boolean = False
    Private PH As Integer = 0
    Private FontPixels As Decimal = 0
    Private SaveData As String = ""
    Private InvoerData As String = ""
    Private TextCheck As Boolean = False
    Private NoCores As Boolean = False

#End Region

    ''wordt gebruikt in sub DrumBeatClick
    Private Drum_beat As New System.Windows.Forms.ToolStripMenuItem() With {.Text = "", .Name = "AudioFileName"}

    ''' <summary>
    ''' All field initializers above have already run when this body starts, so InitializeComponent
    ''' can overwrite any of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Excluded from stepping in the debugger.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call; components is Nothing when
            ' the form holds no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
