Partial Class Browser
    Inherits System.Windows.Forms.Form

    Friend WithEvents BestandKopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandPlakkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents BestandKopierenNaarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents VersieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AchtergrondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AchtergrondkleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandaardAchergrondKleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LettertypeKleur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaakNieweMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents AantalBestandenInDezeMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapVerwijderenUitDeLijstToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnippenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnippenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllesSelecterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllesSelecterenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Gordijn As System.Windows.Forms.Label
    Friend WithEvents BestandVerplaatsenNaarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BladerenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandVerplaatsenNaarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BladerenToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfsluitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
