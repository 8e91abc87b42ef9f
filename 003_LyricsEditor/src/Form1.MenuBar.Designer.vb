Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BestandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NieuwToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpslaanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpslaanAlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfsluitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BewerkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OngedaanMakenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlakkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnippenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllesSelecterenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AkkoordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TekstlijntekenInvoegenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TweedeKleurMarkeertekenInvoerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurMarkeertekenVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaarschuwingInvoerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RuimteAanLinkerkantInvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMp3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SluitMp3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LettertypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoutcontroleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetFoutcontroleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMetCodeTabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ANSIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASCIIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnicodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigEndianUnicodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UTF7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UTF8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
