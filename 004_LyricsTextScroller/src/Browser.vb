' Holds the state of the Browser form: per-item arrays, paths and settings strings, colour bytes,
' and screen scale ratios. It also declares Win32 imports for moving the cursor, synthesizing left
' clicks and suspending window redraw. The constructor builds the designer controls, and the field
' initializers run before that.
Imports LyricsTextScroller.ModuleMain
Imports System.Drawing.Text
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    Friend PrScrCycles As Integer
    Friend OpenedFromEditor As Boolean = False
    ''' <summary>
    ''' Win32 moves the cursor to absolute screen coordinates and returns nonzero on success;
    ''' together with mouse_event and the flags below, this can simulate a click at a point.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    Public Const MOUSEEVENTF_LEFTDOWN = &H2 'left mouse down
    Public Const MOUSEEVENTF_LEFTUP = &H4 'left mouse up
    ''' <summary>
    ''' Win32 allows only one locked window at a time; passing IntPtr.Zero unlocks it.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" Alias "LockWindowUpdate" (ByVal hWnd As IntPtr) As Boolean
    '--------------------------------------------------------
    Private ComboboxSelectedFolder(500) As Integer
    Private ComboboxSelectedFile(500) As Integer
    Private ComboboxSelectedTopindex(500) As Integer
    Private ColumnAtOpening As UShort = 0
    Private TopListItem As Integer = 0
    Private ColumnInUse As Integer = 0
    ''' <summary>
    ''' A Byte holds only 0 to 255, so a larger count assigned here throws an OverflowException.
    ''' </summary>
    Private ItemsPerColumn As Byte = 0
    Friend TransponedFile As String = ""
    Private ProgramStarted As Boolean = False
    Private LocalDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    Private CutFiles As Boolean = False
    Private NumberOfSelectedFiles As Integer = 0
    Private MultiSelect As Boolean = False
    Private IndexFile As String = ""
    Friend CMDLine As String = ""
    Friend CheckComboBox As Boolean = False
    Private Icontr As Boolean = False
    Friend SaveComBoBox As Boolean = True
    Private NumberOfItems As Integer = 0
    Friend Examples As String = ""
    Friend Fileindex As Integer
    ''' <summary>
    ''' This is evaluated before InitializeComponent, so it uses the form's size at that moment; for
    ''' example, Width 316 and ClientSize.Width 300 give 8.
    ''' </summary>
    Private BorderWidth As Integer = ((Width - ClientSize.Width) / 2)
    ''' <summary>
    ''' With Height 339, ClientSize.Height 300 and a border of 8, this gives 339 - 300 - 16 = 23.
    ''' </summary>
    Private TitlebarHeight As Integer = (Height - ClientSize.Height - 2 * BorderWidth)

    Friend CommandText As String = ""
    Private colorBR As Byte
    Private colorBG As Byte
    Private colorBB As Byte
    Private colorTR As Byte
    Private colorTG As Byte
    Private colorTB As Byte
    Private LastSavedFolder As String = "C:\"
    Friend IniMainData As String = ""
    Friend Inidata1 As String
    Friend Inidata2 As String
    Friend Inidata3 As String
    Friend LastDir As String
    Private Bestand As String
    Friend UserPath As String

    Private AantalKolommen As Byte
    Friend FileToOpen As String
    Friend LastSelected As Boolean

    Private answer As String
    Private FontBold As String
    Private FavorDir As String
    Private FavorFolder As String
    Friend Mnu(64) As String
    Private MenuTaal As String = ""
    Friend IniFile As String
    Private LanguageMap As String
    Private LanguageFile As String
    Private OtherLanguage As Boolean
    Private AudioMap As String
    Private FileToCopy As String
    Friend FiletoCopyTo As String
    Private AudioTemp As String
    Private CLBFile As String
    Private ScrollerStart As Boolean
    Friend SaveFile As Boolean = False
    Private FileToCopy2 As String
    Private NRofFiles As Integer

    Friend VVer As Decimal
    ''' <summary>
    ''' These are declared without As, so they are Object; a 1920 by 1080 screen gives 1.333 and
    ''' 1.0.
    ''' </summary>
    Friend VerhH = Screen.PrimaryScreen.Bounds.Width / 1440
    Friend VerhV = Screen.PrimaryScreen.Bounds.Height / 1080
    Private Fontmaat As Decimal = 0
    Private FontNaam As String = ""
    Private BFontstyle As String = ""
    Friend IsOpen As Boolean = False

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
