Partial Class Scroller
    Inherits System.Windows.Forms.Form

    Friend WithEvents VierdeTekstkleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KleurAchtergrondAfbeeldingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZelfdeAlsHoofdschermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaarschuwingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AchtergrondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoorgroundWaarschuwingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandaardkleurenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EindmarkeringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AchtergrondEndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TekstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerbergenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontInstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lettertype1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lettertype2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursiefToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lettertype3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursiefToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lettertype4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursiefToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lettertype5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormaalToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursiefToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfbeeldingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaatToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfbeeldingenImporterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfbeeldingenExporterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpgeslagenAfbeeldingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltijdOpDeVoorgrondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelecteerGeopendBestandInDeBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
End Class
