' Declares the fields and native entry points of a Windows Forms window class, with no method
' bodies of its own. Menu items and timers are WithEvents fields, so Handles clauses bind to them
' whenever a field is assigned. User32 imports cover cursor placement, synthetic mouse clicks,
' keyboard state, key polling and window-redraw locking. A Windows Media Player COM object is
' created with the form. Because the class is Partial, every other Partial Class Scroller in the
' assembly compiles into this one type and shares all these fields, including the Private ones.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Scroller
    Inherits System.Windows.Forms.Form

    'Requirred by the windows form designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any type in the same assembly reach these menu items. Handles clauses on
    ''' them attach and detach automatically whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents StartenNaDrukOpPedaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddedDelayTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NieuwTempoVoorDezeLyricInstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempoAandidingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its handlers
    ''' can touch controls directly. No tick fires while that thread is busy, and the timer starts
    ''' disabled until Enabled is set or Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenVolgendeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenVorigeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenWillekeurigLyricToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfspeelsnelheidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This timer follows the same UI-thread rule as Timer1, so a long-running handler on the form
    ''' delays its ticks rather than running beside them.
    ''' </summary>
    Friend WithEvents MetronoomBeats As System.Windows.Forms.Timer
    Friend WithEvents MetronoomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstellingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstrumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GitaarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Banjo5StringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Banjo4StringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UkeleleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MandolineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BouzoukiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MandolaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurVoorgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurAchtergroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurAkkoordenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurInstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TweedeKleurVoorTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerdeTekstkleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KruisAkkoordenCorrectieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' KeyPresstimer, MouseWheelTimer and MouseHideTimer are also UI-thread timers, so none of
    ''' their Tick handlers can overlap each other or any control event handler.
    ''' </summary>
    Friend WithEvents KeyPresstimer As System.Windows.Forms.Timer
    Friend WithEvents MouseWheelTimer As System.Windows.Forms.Timer
    Friend WithEvents PictureFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultFolderNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChoosenFolderNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MouseHideTimer As System.Windows.Forms.Timer
    Friend WithEvents VerbergCursorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinesStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeGaanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The return value is nonzero on success. SetLastError lets Marshal.GetLastWin32Error report
    ''' the cause of a failure. Coordinates are screen pixels, not form-client pixels.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function SetCursorPos(ByVal X As Integer, _
                                ByVal Y As Integer) As Integer
    End Function
    ''' <summary>
    ''' A complete left click needs MOUSEEVENTF_LEFTDOWN and then MOUSEEVENTF_LEFTUP, sent in that
    ''' order. A down without its up leaves the system treating the button as held.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Sub mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    End Sub
    ''' <summary>
    ''' Windows expects a 256-byte array indexed by virtual-key code, where a set high bit in an
    ''' entry marks that key as down. The call changes only the calling thread's keyboard state.
    ''' </summary>
    Declare Function SetKeyboardState Lib "user32.dll" (ByVal lpKeyState() As Byte) As Integer 'Declaration
    ''' <summary>
    ''' These flag values can be combined with Or into one dwFlags argument, for example LEFTDOWN Or
    ''' LEFTUP gives &amp;H6.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2 'left click down
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4 'left click up

    ''' <summary>
    ''' The Keys value is passed as its virtual-key code. The key is down at the moment of the call
    ''' when the high bit of the Short is set, which makes the result negative. This reads the
    ''' physical state regardless of which window has focus.
    ''' </summary>
    <DllImport("user32.dll")> _
    Private Shared Function GetAsyncKeyState(ByVal vKey As Keys
                                            ) As Short
    End Function
    ''' <summary>
    ''' Passing a window handle stops that window from redrawing, and passing IntPtr.Zero releases
    ''' the lock. Only one window in the system can be locked at a time, so a second lock call fails
    ''' while the first is active.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Private ScrollTime As Double
    ''' <summary>
    ''' Dim at class level declares a Private field, so these fields have the same access as the
    ''' explicitly Private ones around them.
    ''' </summary>
    Dim GeneralspeedSetting As Integer
    Dim ScrCycles As Integer
    ''' <summary>
    ''' Friend fields like these can be read and set by other types in the assembly, not only by
    ''' this form.
    ''' </summary>
    Friend Mvisible As Boolean
    Friend OpenFromExplorer As Boolean
    Friend StartFromBrowser As Boolean
    Friend MouseXIn As Integer
    Friend MouseYIn As Integer
    Friend MouseBXIn As Integer
    Friend MouseBYIn As Integer
    Dim MouseX As Integer
    Dim MouseY As Integer
    Dim span As TimeSpan
    ''' <summary>
    ''' As a reference-type field, STW holds Nothing until a Stopwatch is assigned, so a New
    ''' Stopwatch or Stopwatch.StartNew must come before any use.
    ''' </summary>
    Dim STW As Stopwatch

    ''' <summary>
    ''' On a HandledMouseEventArgs, setting Handled to True stops the wheel message from being
    ''' passed on to the control's default processing.
    ''' </summary>
    Private mwe As System.Windows.Forms.HandledMouseEventArgs
    Private FadeOutSpeed As Integer
    Private NRate As Integer
    Private FRate As Integer

    Friend PlaySpeed As Double
    Private Instrument As String
    ''' <summary>
    ''' The field initializer creates the COM player whenever a Scroller instance is constructed,
    ''' before the constructor body runs. WithEvents lets player events such as state changes reach
    ''' Handles methods.
    ''' </summary>
    Friend WithEvents Player As New WMPLib.WindowsMediaPlayer

    Private UsedFont As String
    Friend IniFile As String
    Friend FM As Decimal
    Friend MenuTaal As String
    ''' <summary>
    ''' UInt16 covers 0 to 65535, so under VB's default checked arithmetic, taking n below zero or
    ''' above 65535 throws OverflowException.
    ''' </summary>
    Private n As UInt16
    Friend FileToOpen As String
    Friend UserMap As String
    Private FirstTimePressed As Boolean
    ''' <summary>
    ''' Each colour channel is kept as a String, so building a Color needs a numeric conversion
    ''' first. Color.FromArgb throws ArgumentException for any channel outside 0 to 255.
    ''' </summary>
    Friend ColorR As String
    Friend ColorG As String
    Friend ColorB As String
    Private ColorTR As String
    Private ColorTG As String
    Private ColorTB As String
    Private ColorAR As String
    Private ColorAG As String
    Private ColorAB As String
    Private ColorPR As String
    Private ColorPG As String
    Private ColorPB As String
    Private ColorCRR As String
    Private ColorCRG As String
    Private ColorCRB As String
    Private ColorCR2R As String
    Private ColorCR2G As String
    Private ColorCR2B As String
    Private ColorCR3R As String
    Private ColorCR3G As String
    Private ColorCR3B As String
    Private ColorEndR As String
    Private ColorEndG As String
    Private ColorEndB As String
    Private ColorEndTR As String
    Private ColorEndTG As String
    Private ColorEndTB As String
    Private UsedColor As String
    Private StringColor As String
    Private DownKey As Boolean
    Private ColorWarningR As String
    Private ColorWarningG As String
    Private ColorWarningB As String
    Private ColorWarningTR As String
    Private ColorWarningTG As String
    Private ColorWarningTB As String
    Private MsgEnd As String
    ''' <summary>
    ''' Byte fields hold 0 to 255, so a counter incremented past 255 throws OverflowException unless
    ''' it is reset first.
    ''' </summary>
    Private T3ticks As Byte
    Private T5Ticks As Byte
    Private Lnum As Integer
    Private Bovenmaat As Integer
    Private Started As Boolean
    Private EndScrolling As Boolean
    ''' <summary>
    ''' AlwaysVisible is Friend, so code outside this form can change it directly.
    ''' </summary>
    Friend AlwaysVisible As Boolean
    Dim EndControle As Boolean
    Dim RandomOpen As Boolean
    Dim Voorwaardszoeken As Boolean
    Dim NoLyr As Boolean
    Friend Mp3File As String
    Dim LastMp3Dir As String
    Dim LastOpenLyrDir As String
    Private RNE As String

    Dim LanguageFile As String
    Dim LanguageMap As String

    Dim PlayPressed As Boolean
    Dim KeybT As Boolean
    Dim Lpres As Boolean
    Dim Spres As Boolean

    Dim PLayerUsed As Boolean
    Dim Mp3FileExist As Boolean
    Dim PLayerStopped As Boolean

    Dim TimerOnOpening As Boolean
    Dim TimerOnPresskey As Boolean
    Dim TimerOnMp3 As Boolean
    Dim TimerOnMp3Presskey As Boolean
    Dim StartWithoutTimer As Boolean
    Dim ScrollenGestart As Boolean
    Dim FilesLoaded As Boolean
    Dim LyricsMap As String
    Private LastSelected As Boolean
    Private RandomSelected As Boolean

    ''' <summary>
    ''' PicHeight and PicWidth are Integers, so a ratio derived from them needs a conversion before
    ''' division. Otherwise VB's backslash operator would truncate, while the slash operator already
    ''' yields a Double.
    ''' </summary>
    Private PicVerhouding As Double
    Private PicHeight As Integer
    Private PicWidth As Integer
    Private LanguageIniFile As String

    Private Fontverh As Double
End Class
