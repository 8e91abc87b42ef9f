' Holds the shared state of the main form as fields, including a fixed line buffer, file and
' folder paths, ini text, font and zoom settings, playback flags and a menu-text table. It also
' creates a Windows Media Player instance whose events the form can handle. The constructor only
' builds the designer controls.
Imports System.Media.SystemSounds
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel
Imports LyricsDllTags1
Imports LyricsDllTags2
Imports LyricsDllMisc
Imports lyricsDllSplitSongSentence
Imports LyricsDllWriteFile
Imports LyricsDllReadFile
Imports LyricsDllAudioFormats
Imports LyricsDllLinesToLines
Imports LyricsDllLineToString
Imports LyricsDllStringToLine
Imports LyricsDllColoring
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lines has 2001 slots, indices 0 to 2000.
    ''' </summary>
    Dim TL As Integer = 0, lines(2000) As String
    'Regel Layout
    Dim ErrorCorrectionInUse As Boolean = False
    Dim usermap As String = "" ' maplocation is apartdata location for lyrics.ini
    Dim SelectionFile As String = ""
    ''' <summary>
    ''' Resolved once, when the form is constructed, to the per-user local application data folder.
    ''' </summary>
    Dim localdir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)
    Dim UserPathloc As String = ""
    ''' <summary>
    ''' WithEvents lets Handles clauses receive this COM player's events, and the player is created
    ''' before the constructor body runs.
    ''' </summary>
    Private WithEvents Player As New WMPLib.WindowsMediaPlayer ' Early binding
    Dim Textonly As Boolean = False
    'afsluiten
    Dim SaveCanceled As Boolean = False
    'Timer 
    Dim T2Ticks As Byte = 0
    Dim StartOn As Boolean = False
    Dim PauzeOn As Boolean = False
    Dim AudioFile As String
    Dim Mp3FileFound As Boolean
    Dim PausePressed As Boolean
    'Speler verwerking
    Dim PlayerPosition As Integer = 0, PLayerPosition1 As Integer = 0, PLayerIsPlaying As Boolean = False
    Dim Mp3Open As Boolean = False
    Dim Mp3Filename As String
    Dim LastMp3Dir As String = "" 'Voor 0.5.2.4
    Dim CloseCommand As Boolean
    'textscherm zoomen
    Dim VerhH As Double
    Dim VerhV As Double
    'lettertpe variables
    Dim FNT As String = ""

    Dim IniFile As String = "", IniMainData As String = "", Inidata1 As String = "", Inidata2 As String = "", Inidata3 As String = ""

    Dim FileToOpen As String
    Dim LastDirectory As String = ""
    Dim TextisChanged1 As Boolean = False
    Dim TextIsChanged As Boolean = False
    Dim UseCodeTable As Boolean = False
    Dim CodeTabel As Byte, Answer As Byte
    Dim TestOpen As String
    Dim Fontmaat As Byte     'Lettertype
    Dim FontBold As Boolean     'Lettertype vet
    Dim CheckFileCommand As Boolean
    Dim menutaal As String

    ''' <summary>
    ''' Indices 0 to 58, so 59 entries.
    ''' </summary>
    Dim mnu(58) As String
    ''' <summary>
    ''' Computed once at construction, for example 1920 / 1440 = 1.333 and 1440 / 1440 = 1. The
    ''' Double quotient is converted to Decimal.
    ''' </summary>
    Dim Vver As Decimal = Screen.PrimaryScreen.Bounds.Width / 1440
    Dim InvoerTeken As String
    Dim T1Loc As Integer
    Dim MenuTextSize As Decimal
    Dim SaveFolder As String = ""
    Dim SameFolder As Boolean
    ''' <summary>
    ''' In VB.NET both Sel and Sel2 are Integer.
    ''' </summary>
    Dim Sel, Sel2 As Integer

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MargeAanSelectieToevoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MargeAanSelectieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TitelOnderlijnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TitelOnderlijnenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Plus10SecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AkkoordenTussenHaakjesConverterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AkkoordenTussenHaakjesConverterenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Passing a window handle suspends redrawing of that window, and IntPtr.Zero releases it. Only
    ''' one window can be locked at a time.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent creates the designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
