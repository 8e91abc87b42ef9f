Partial Class Browser
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Browser))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MapVerwijderenUitDeLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaakNieweMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalBestandenInDezeMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapVerwijderenUitDeLijstToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfsluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BewerkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandWissenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NaamWijzigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToevoegenAanFavorietenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoekenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpslaanAlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandKopierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandPlakkenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KnippenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandKopierenNaarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BladerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandVerplaatsenNaarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BladerenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllesSelecterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstellingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalKolommenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LettertypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AchtergrondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AchtergrondkleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandaardAchergrondKleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LettertypeKleur = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrançaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NederlandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnyOtherLanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoekenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenMetEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMetReaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandWissenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HernoemenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToevoegenAanFavorietenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoekenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenNaarAndereMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandPlakkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KnippenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandKopierenNaarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandVerplaatsenNaarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BladerenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllesSelecterenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Gordijn = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ComboBox1.Location = New System.Drawing.Point(676, 5)
        Me.ComboBox1.MaxDropDownItems = 100
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(319, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapVerwijderenUitDeLijstToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(269, 30)
        '
        'MapVerwijderenUitDeLijstToolStripMenuItem
        '
        Me.MapVerwijderenUitDeLijstToolStripMenuItem.Name = "MapVerwijderenUitDeLijstToolStripMenuItem"
        Me.MapVerwijderenUitDeLijstToolStripMenuItem.Size = New System.Drawing.Size(268, 26)
        Me.MapVerwijderenUitDeLijstToolStripMenuItem.Text = "Map verwijderen uit de lijst"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapToolStripMenuItem, Me.BewerkenToolStripMenuItem, Me.InstellingenToolStripMenuItem, Me.EditorToolStripMenuItem, Me.ReaderToolStripMenuItem, Me.ZoekenToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1143, 35)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MapToolStripMenuItem
        '
        Me.MapToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMapToolStripMenuItem, Me.MaakNieweMapToolStripMenuItem, Me.AantalBestandenInDezeMapToolStripMenuItem, Me.MapVerwijderenUitDeLijstToolStripMenuItem1, Me.AfsluitenToolStripMenuItem})
        Me.MapToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MapToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.MapToolStripMenuItem.Name = "MapToolStripMenuItem"
        Me.MapToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.MapToolStripMenuItem.Size = New System.Drawing.Size(45, 25)
        Me.MapToolStripMenuItem.Text = "Map"
        '
        'OpenMapToolStripMenuItem
        '
        Me.OpenMapToolStripMenuItem.Name = "OpenMapToolStripMenuItem"
        Me.OpenMapToolStripMenuItem.Size = New System.Drawing.Size(288, 26)
        Me.OpenMapToolStripMenuItem.Text = "Open map"
        '
        'MaakNieweMapToolStripMenuItem
        '
        Me.MaakNieweMapToolStripMenuItem.Name = "MaakNieweMapToolStripMenuItem"
        Me.MaakNieweMapToolStripMenuItem.Size = New System.Drawing.Size(288, 26)
        Me.MaakNieweMapToolStripMenuItem.Text = "Maak niewe map"
        '
        'AantalBestandenInDezeMapToolStripMenuItem
        '
        Me.AantalBestandenInDezeMapToolStripMenuItem.Name = "AantalBestandenInDezeMapToolStripMenuItem"
        Me.AantalBestandenInDezeMapToolStripMenuItem.Size = New System.Drawing.Size(288, 26)
        Me.AantalBestandenInDezeMapToolStripMenuItem.Text = "Aantal bestanden in deze map"
        '
        'MapVerwijderenUitDeLijstToolStripMenuItem1
        '
        Me.MapVerwijderenUitDeLijstToolStripMenuItem1.Name = "MapVerwijderenUitDeLijstToolStripMenuItem1"
        Me.MapVerwijderenUitDeLijstToolStripMenuItem1.Size = New System.Drawing.Size(288, 26)
        Me.MapVerwijderenUitDeLijstToolStripMenuItem1.Text = "Map verwijderen uit de lijst"
        '
        'AfsluitenToolStripMenuItem
        '
        Me.AfsluitenToolStripMenuItem.Name = "AfsluitenToolStripMenuItem"
        Me.AfsluitenToolStripMenuItem.Size = New System.Drawing.Size(288, 26)
        Me.AfsluitenToolStripMenuItem.Text = "Afsluiten"
        '
        'BewerkenToolStripMenuItem
        '
        Me.BewerkenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BestandWissenToolStripMenuItem1, Me.NaamWijzigenToolStripMenuItem, Me.ToevoegenAanFavorietenToolStripMenuItem1, Me.ZoekenToolStripMenuItem2, Me.OpslaanAlsToolStripMenuItem, Me.BestandKopierenToolStripMenuItem1, Me.BestandPlakkenToolStripMenuItem1, Me.KnippenToolStripMenuItem1, Me.BestandKopierenNaarMenuItem, Me.BestandVerplaatsenNaarToolStripMenuItem, Me.AllesSelecterenToolStripMenuItem})
        Me.BewerkenToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.BewerkenToolStripMenuItem.Name = "BewerkenToolStripMenuItem"
        Me.BewerkenToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.BewerkenToolStripMenuItem.Size = New System.Drawing.Size(82, 25)
        Me.BewerkenToolStripMenuItem.Text = "Bewerken"
        '
        'BestandWissenToolStripMenuItem1
        '
        Me.BestandWissenToolStripMenuItem1.Name = "BestandWissenToolStripMenuItem1"
        Me.BestandWissenToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.BestandWissenToolStripMenuItem1.Text = "Bestand wissen"
        '
        'NaamWijzigenToolStripMenuItem
        '
        Me.NaamWijzigenToolStripMenuItem.Name = "NaamWijzigenToolStripMenuItem"
        Me.NaamWijzigenToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.NaamWijzigenToolStripMenuItem.Text = "Naam wijzigen"
        '
        'ToevoegenAanFavorietenToolStripMenuItem1
        '
        Me.ToevoegenAanFavorietenToolStripMenuItem1.Name = "ToevoegenAanFavorietenToolStripMenuItem1"
        Me.ToevoegenAanFavorietenToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.ToevoegenAanFavorietenToolStripMenuItem1.Text = "Toevoegen aan favorieten"
        '
        'ZoekenToolStripMenuItem2
        '
        Me.ZoekenToolStripMenuItem2.Name = "ZoekenToolStripMenuItem2"
        Me.ZoekenToolStripMenuItem2.Size = New System.Drawing.Size(257, 26)
        Me.ZoekenToolStripMenuItem2.Text = "Zoeken"
        '
        'OpslaanAlsToolStripMenuItem
        '
        Me.OpslaanAlsToolStripMenuItem.Name = "OpslaanAlsToolStripMenuItem"
        Me.OpslaanAlsToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.OpslaanAlsToolStripMenuItem.Text = "Opslaan als"
        '
        'BestandKopierenToolStripMenuItem1
        '
        Me.BestandKopierenToolStripMenuItem1.Name = "BestandKopierenToolStripMenuItem1"
        Me.BestandKopierenToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.BestandKopierenToolStripMenuItem1.Text = "Bestand kopieren"
        '
        'BestandPlakkenToolStripMenuItem1
        '
        Me.BestandPlakkenToolStripMenuItem1.Name = "BestandPlakkenToolStripMenuItem1"
        Me.BestandPlakkenToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.BestandPlakkenToolStripMenuItem1.Text = "Bestand plakken"
        '
        'KnippenToolStripMenuItem1
        '
        Me.KnippenToolStripMenuItem1.Name = "KnippenToolStripMenuItem1"
        Me.KnippenToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.KnippenToolStripMenuItem1.Text = "Knippen"
        '
        'BestandKopierenNaarMenuItem
        '
        Me.BestandKopierenNaarMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BladerenToolStripMenuItem})
        Me.BestandKopierenNaarMenuItem.Name = "BestandKopierenNaarMenuItem"
        Me.BestandKopierenNaarMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.BestandKopierenNaarMenuItem.Text = "Bestand kopieren naar"
        '
        'BladerenToolStripMenuItem
        '
        Me.BladerenToolStripMenuItem.Name = "BladerenToolStripMenuItem"
        Me.BladerenToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.BladerenToolStripMenuItem.Text = "Bladeren"
        '
        'BestandVerplaatsenNaarToolStripMenuItem
        '
        Me.BestandVerplaatsenNaarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BladerenToolStripMenuItem1})
        Me.BestandVerplaatsenNaarToolStripMenuItem.Name = "BestandVerplaatsenNaarToolStripMenuItem"
        Me.BestandVerplaatsenNaarToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.BestandVerplaatsenNaarToolStripMenuItem.Text = "Bestand verplaatsen naar"
        '
        'BladerenToolStripMenuItem1
        '
        Me.BladerenToolStripMenuItem1.Name = "BladerenToolStripMenuItem1"
        Me.BladerenToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.BladerenToolStripMenuItem1.Text = "Bladeren"
        '
        'AllesSelecterenToolStripMenuItem
        '
        Me.AllesSelecterenToolStripMenuItem.Name = "AllesSelecterenToolStripMenuItem"
        Me.AllesSelecterenToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.AllesSelecterenToolStripMenuItem.Text = "Alles selecteren"
        '
        'InstellingenToolStripMenuItem
        '
        Me.InstellingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AantalKolommenToolStripMenuItem, Me.LettertypeToolStripMenuItem, Me.KleurToolStripMenuItem, Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem, Me.TaalToolStripMenuItem, Me.HelpToolStripMenuItem, Me.VersieToolStripMenuItem})
        Me.InstellingenToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.InstellingenToolStripMenuItem.Name = "InstellingenToolStripMenuItem"
        Me.InstellingenToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.InstellingenToolStripMenuItem.Size = New System.Drawing.Size(94, 25)
        Me.InstellingenToolStripMenuItem.Text = "Instellingen"
        '
        'AantalKolommenToolStripMenuItem
        '
        Me.AantalKolommenToolStripMenuItem.Name = "AantalKolommenToolStripMenuItem"
        Me.AantalKolommenToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.AantalKolommenToolStripMenuItem.Text = "Aantal kolommen"
        '
        'LettertypeToolStripMenuItem
        '
        Me.LettertypeToolStripMenuItem.Name = "LettertypeToolStripMenuItem"
        Me.LettertypeToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.LettertypeToolStripMenuItem.Text = "Lettertype"
        '
        'KleurToolStripMenuItem
        '
        Me.KleurToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AchtergrondToolStripMenuItem, Me.LettertypeKleur})
        Me.KleurToolStripMenuItem.Name = "KleurToolStripMenuItem"
        Me.KleurToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.KleurToolStripMenuItem.Text = "Kleur"
        '
        'AchtergrondToolStripMenuItem
        '
        Me.AchtergrondToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AchtergrondkleurToolStripMenuItem, Me.StandaardAchergrondKleurToolStripMenuItem})
        Me.AchtergrondToolStripMenuItem.Name = "AchtergrondToolStripMenuItem"
        Me.AchtergrondToolStripMenuItem.Size = New System.Drawing.Size(167, 26)
        Me.AchtergrondToolStripMenuItem.Text = "Achtergrond"
        '
        'AchtergrondkleurToolStripMenuItem
        '
        Me.AchtergrondkleurToolStripMenuItem.Name = "AchtergrondkleurToolStripMenuItem"
        Me.AchtergrondkleurToolStripMenuItem.Size = New System.Drawing.Size(150, 26)
        Me.AchtergrondkleurToolStripMenuItem.Text = "Kiezen"
        '
        'StandaardAchergrondKleurToolStripMenuItem
        '
        Me.StandaardAchergrondKleurToolStripMenuItem.Name = "StandaardAchergrondKleurToolStripMenuItem"
        Me.StandaardAchergrondKleurToolStripMenuItem.Size = New System.Drawing.Size(150, 26)
        Me.StandaardAchergrondKleurToolStripMenuItem.Text = "Standaard"
        '
        'LettertypeKleur
        '
        Me.LettertypeKleur.Name = "LettertypeKleur"
        Me.LettertypeKleur.Size = New System.Drawing.Size(167, 26)
        Me.LettertypeKleur.Text = "Lettertype"
        '
        'SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem
        '
        Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem, Me.UitToolStripMenuItem})
        Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem.Name = "SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem"
        Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem.Text = "Selectie behouden"
        '
        'AanToolStripMenuItem
        '
        Me.AanToolStripMenuItem.Name = "AanToolStripMenuItem"
        Me.AanToolStripMenuItem.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem.Text = "Aan"
        '
        'UitToolStripMenuItem
        '
        Me.UitToolStripMenuItem.Name = "UitToolStripMenuItem"
        Me.UitToolStripMenuItem.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem.Text = "Uit"
        '
        'TaalToolStripMenuItem
        '
        Me.TaalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.FrançaisToolStripMenuItem, Me.NederlandsToolStripMenuItem, Me.DeutschToolStripMenuItem, Me.AnyOtherLanguageToolStripMenuItem})
        Me.TaalToolStripMenuItem.Name = "TaalToolStripMenuItem"
        Me.TaalToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.TaalToolStripMenuItem.Text = "Taal"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'FrançaisToolStripMenuItem
        '
        Me.FrançaisToolStripMenuItem.Name = "FrançaisToolStripMenuItem"
        Me.FrançaisToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.FrançaisToolStripMenuItem.Text = "Français"
        '
        'NederlandsToolStripMenuItem
        '
        Me.NederlandsToolStripMenuItem.Name = "NederlandsToolStripMenuItem"
        Me.NederlandsToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.NederlandsToolStripMenuItem.Text = "Nederlands"
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        Me.DeutschToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.DeutschToolStripMenuItem.Text = "Deutsch"
        '
        'AnyOtherLanguageToolStripMenuItem
        '
        Me.AnyOtherLanguageToolStripMenuItem.Name = "AnyOtherLanguageToolStripMenuItem"
        Me.AnyOtherLanguageToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.AnyOtherLanguageToolStripMenuItem.Text = "Any other language"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'VersieToolStripMenuItem
        '
        Me.VersieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.VersieToolStripMenuItem.Name = "VersieToolStripMenuItem"
        Me.VersieToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.VersieToolStripMenuItem.Text = "Versie"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 26)
        Me.ToolStripMenuItem3.Text = "5.69"
        '
        'EditorToolStripMenuItem
        '
        Me.EditorToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.EditorToolStripMenuItem.Name = "EditorToolStripMenuItem"
        Me.EditorToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.EditorToolStripMenuItem.Size = New System.Drawing.Size(55, 25)
        Me.EditorToolStripMenuItem.Text = "Editor"
        '
        'ReaderToolStripMenuItem
        '
        Me.ReaderToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.ReaderToolStripMenuItem.Name = "ReaderToolStripMenuItem"
        Me.ReaderToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.ReaderToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        Me.ReaderToolStripMenuItem.Text = "TextScroller"
        '
        'ZoekenToolStripMenuItem1
        '
        Me.ZoekenToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.ZoekenToolStripMenuItem1.Name = "ZoekenToolStripMenuItem1"
        Me.ZoekenToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        Me.ZoekenToolStripMenuItem1.Size = New System.Drawing.Size(65, 25)
        Me.ZoekenToolStripMenuItem1.Text = "Zoeken"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMetEditorToolStripMenuItem, Me.OpenMetReaderToolStripMenuItem, Me.BestandWissenToolStripMenuItem, Me.HernoemenToolStripMenuItem, Me.ToevoegenAanFavorietenToolStripMenuItem, Me.ZoekenToolStripMenuItem, Me.KopierenNaarAndereMapToolStripMenuItem, Me.BestandKopierenToolStripMenuItem, Me.BestandPlakkenToolStripMenuItem, Me.KnippenToolStripMenuItem, Me.BestandKopierenNaarToolStripMenuItem, Me.BestandVerplaatsenNaarToolStripMenuItem1, Me.AllesSelecterenToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(310, 342)
        '
        'OpenMetEditorToolStripMenuItem
        '
        Me.OpenMetEditorToolStripMenuItem.Name = "OpenMetEditorToolStripMenuItem"
        Me.OpenMetEditorToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.OpenMetEditorToolStripMenuItem.Text = "Open met Editor"
        '
        'OpenMetReaderToolStripMenuItem
        '
        Me.OpenMetReaderToolStripMenuItem.Name = "OpenMetReaderToolStripMenuItem"
        Me.OpenMetReaderToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.OpenMetReaderToolStripMenuItem.Text = "Open met TextScroller"
        '
        'BestandWissenToolStripMenuItem
        '
        Me.BestandWissenToolStripMenuItem.Name = "BestandWissenToolStripMenuItem"
        Me.BestandWissenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.BestandWissenToolStripMenuItem.Text = "Bestand wissen"
        '
        'HernoemenToolStripMenuItem
        '
        Me.HernoemenToolStripMenuItem.Name = "HernoemenToolStripMenuItem"
        Me.HernoemenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.HernoemenToolStripMenuItem.Text = "Naam wijzigen"
        '
        'ToevoegenAanFavorietenToolStripMenuItem
        '
        Me.ToevoegenAanFavorietenToolStripMenuItem.Name = "ToevoegenAanFavorietenToolStripMenuItem"
        Me.ToevoegenAanFavorietenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.ToevoegenAanFavorietenToolStripMenuItem.Text = "Toevoegen aan Mijn voorkeurlijst"
        '
        'ZoekenToolStripMenuItem
        '
        Me.ZoekenToolStripMenuItem.Name = "ZoekenToolStripMenuItem"
        Me.ZoekenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.ZoekenToolStripMenuItem.Text = "Zoeken"
        '
        'KopierenNaarAndereMapToolStripMenuItem
        '
        Me.KopierenNaarAndereMapToolStripMenuItem.Name = "KopierenNaarAndereMapToolStripMenuItem"
        Me.KopierenNaarAndereMapToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.KopierenNaarAndereMapToolStripMenuItem.Text = "Opslaan als"
        '
        'BestandKopierenToolStripMenuItem
        '
        Me.BestandKopierenToolStripMenuItem.Name = "BestandKopierenToolStripMenuItem"
        Me.BestandKopierenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.BestandKopierenToolStripMenuItem.Text = "Bestand kopieren"
        '
        'BestandPlakkenToolStripMenuItem
        '
        Me.BestandPlakkenToolStripMenuItem.Name = "BestandPlakkenToolStripMenuItem"
        Me.BestandPlakkenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.BestandPlakkenToolStripMenuItem.Text = "Bestand plakken"
        '
        'KnippenToolStripMenuItem
        '
        Me.KnippenToolStripMenuItem.Name = "KnippenToolStripMenuItem"
        Me.KnippenToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.KnippenToolStripMenuItem.Text = "Knippen"
        '
        'BestandKopierenNaarToolStripMenuItem
        '
        Me.BestandKopierenNaarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.BestandKopierenNaarToolStripMenuItem.Name = "BestandKopierenNaarToolStripMenuItem"
        Me.BestandKopierenNaarToolStripMenuItem.Size = New System.Drawing.Size(309, 26)
        Me.BestandKopierenNaarToolStripMenuItem.Text = "Bestand kopieren naar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.ToolStripMenuItem2.Text = "Bladeren"
        '
        'BestandVerplaatsenNaarToolStripMenuItem1
        '
        Me.BestandVerplaatsenNaarToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BladerenToolStripMenuItem2})
        Me.BestandVerplaatsenNaarToolStripMenuItem1.Name = "BestandVerplaatsenNaarToolStripMenuItem1"
        Me.BestandVerplaatsenNaarToolStripMenuItem1.Size = New System.Drawing.Size(309, 26)
        Me.BestandVerplaatsenNaarToolStripMenuItem1.Text = "Bestand verplaatsen naar"
        '
        'BladerenToolStripMenuItem2
        '
        Me.BladerenToolStripMenuItem2.Name = "BladerenToolStripMenuItem2"
        Me.BladerenToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.BladerenToolStripMenuItem2.Text = "Bladeren"
        '
        'AllesSelecterenToolStripMenuItem1
        '
        Me.AllesSelecterenToolStripMenuItem1.Name = "AllesSelecterenToolStripMenuItem1"
        Me.AllesSelecterenToolStripMenuItem1.Size = New System.Drawing.Size(309, 26)
        Me.AllesSelecterenToolStripMenuItem1.Text = "Alles selecteren"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.CheckFileExists = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1024, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 21)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.SystemColors.Info
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.ColumnWidth = 500
        Me.ListBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 25
        Me.ListBox1.Location = New System.Drawing.Point(0, 32)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(1143, 450)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 9
        Me.ListBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Gordijn
        '
        Me.Gordijn.BackColor = System.Drawing.SystemColors.Info
        Me.Gordijn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gordijn.Location = New System.Drawing.Point(0, 32)
        Me.Gordijn.Name = "Gordijn"
        Me.Gordijn.Size = New System.Drawing.Size(1131, 456)
        Me.Gordijn.TabIndex = 10
        '
        'Browser
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1143, 492)
        Me.Controls.Add(Me.Gordijn)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Browser"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LyricsBrowser"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
