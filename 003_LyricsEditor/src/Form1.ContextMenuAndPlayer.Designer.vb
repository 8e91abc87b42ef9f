Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents UTF32ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LyricsMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeeslyricsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OngedaanMakenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlakkenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnippenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllesSelecterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AkkoordtekenInvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TekstlijntekenInvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TweedeKleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerdeKleurMarkeertekenInvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VierdeKleurMarkeertekenInvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurMarkeertekenVerwijderenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaarschuwingInvoerenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MargeMakenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMp3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SluitMp3SpelerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Start As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip3 As System.Windows.Forms.MenuStrip
    Friend WithEvents Min10Sec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerhaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempoLabel As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents VolumeLabel As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Mp3FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
