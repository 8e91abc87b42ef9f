Partial Class Browser
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BewerkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandWissenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NaamWijzigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToevoegenAanFavorietenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoekenToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpslaanAlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandKopierenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandPlakkenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandKopierenNaarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BladerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstellingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalKolommenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LettertypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrançaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NederlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnyOtherLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoekenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MapVerwijderenUitDeLijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMetEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMetReaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestandWissenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HernoemenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToevoegenAanFavorietenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoekenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenNaarAndereMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
