Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTITIE: de volgende procedure is vereist door de Windows Form-ontwerper
    'Het kan worden gewijzigd met behulp van de Windows Form-ontwerper.  
    'Gebruik niet de code-editor om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.BestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NieuwToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpslaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpslaanAlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AfsluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BewerkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OngedaanMakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlakkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KnippenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllesSelecterenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AkkoordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TekstlijntekenInvoegenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TweedeKleurMarkeertekenInvoerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WaarschuwingInvoerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RuimteAanLinkerkantInvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MargeAanSelectieToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMp3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SluitMp3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TitelOnderlijnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LettertypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NormaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FoutcontroleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetFoutcontroleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMetCodeTabel = New System.Windows.Forms.ToolStripMenuItem
        Me.ANSIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ASCIIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnicodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BigEndianUnicodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UTF7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UTF8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UTF32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LyricsMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LeeslyricsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OngedaanMakenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PlakkenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.KnippenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AllesSelecterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AkkoordtekenInvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TekstlijntekenInvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TweedeKleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DerdeKleurMarkeertekenInvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VierdeKleurMarkeertekenInvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WaarschuwingInvoerenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MargeMakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MargeAanSelectieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMp3ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SluitMp3SpelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TitelOnderlijnenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Mp3FileTextBox = New System.Windows.Forms.TextBox
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip
        Me.Start = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip
        Me.Min10Sec = New System.Windows.Forms.ToolStripMenuItem
        Me.Plus10SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HerhaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TempoLabel = New System.Windows.Forms.Label
        Me.TrackBar3 = New System.Windows.Forms.TrackBar
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.VolumeLabel = New System.Windows.Forms.Label
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.MenuStrip3.SuspendLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BestandToolStripMenuItem, Me.BewerkenToolStripMenuItem, Me.LettertypeToolStripMenuItem, Me.FoutcontroleToolStripMenuItem1, Me.ResetFoutcontroleToolStripMenuItem1, Me.OpenMetCodeTabel, Me.LyricsMapsToolStripMenuItem, Me.LeeslyricsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1084, 29)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BestandToolStripMenuItem
        '
        Me.BestandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NieuwToolStripMenuItem, Me.OpenenToolStripMenuItem, Me.OpslaanToolStripMenuItem, Me.OpslaanAlsToolStripMenuItem, Me.ResetToolStripMenuItem, Me.AfsluitenToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.BestandToolStripMenuItem.Name = "BestandToolStripMenuItem"
        Me.BestandToolStripMenuItem.Size = New System.Drawing.Size(77, 25)
        Me.BestandToolStripMenuItem.Text = "Bestand"
        '
        'NieuwToolStripMenuItem
        '
        Me.NieuwToolStripMenuItem.Name = "NieuwToolStripMenuItem"
        Me.NieuwToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.NieuwToolStripMenuItem.Text = "Nieuw"
        '
        'OpenenToolStripMenuItem
        '
        Me.OpenenToolStripMenuItem.Name = "OpenenToolStripMenuItem"
        Me.OpenenToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.OpenenToolStripMenuItem.Text = "Openen"
        '
        'OpslaanToolStripMenuItem
        '
        Me.OpslaanToolStripMenuItem.Name = "OpslaanToolStripMenuItem"
        Me.OpslaanToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.OpslaanToolStripMenuItem.Text = "Opslaan"
        '
        'OpslaanAlsToolStripMenuItem
        '
        Me.OpslaanAlsToolStripMenuItem.Name = "OpslaanAlsToolStripMenuItem"
        Me.OpslaanAlsToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.OpslaanAlsToolStripMenuItem.Text = "Opslaan als"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.ResetToolStripMenuItem.Text = "Heropenen"
        '
        'AfsluitenToolStripMenuItem
        '
        Me.AfsluitenToolStripMenuItem.Name = "AfsluitenToolStripMenuItem"
        Me.AfsluitenToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.AfsluitenToolStripMenuItem.Text = "Afsluiten"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(160, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'BewerkenToolStripMenuItem
        '
        Me.BewerkenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OngedaanMakenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.PlakkenToolStripMenuItem, Me.KnippenToolStripMenuItem, Me.AllesSelecterenToolStripMenuItem1, Me.AkkoordToolStripMenuItem, Me.TekstlijntekenInvoegenToolStripMenuItem1, Me.TweedeKleurMarkeertekenInvoerenToolStripMenuItem, Me.DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem, Me.VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem, Me.KleurMarkeertekenVerwijderenToolStripMenuItem, Me.WaarschuwingInvoerenToolStripMenuItem, Me.RuimteAanLinkerkantInvoegenToolStripMenuItem, Me.MargeAanSelectieToevoegenToolStripMenuItem, Me.OpenMp3ToolStripMenuItem, Me.SluitMp3ToolStripMenuItem, Me.TitelOnderlijnenToolStripMenuItem, Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem})
        Me.BewerkenToolStripMenuItem.Name = "BewerkenToolStripMenuItem"
        Me.BewerkenToolStripMenuItem.Size = New System.Drawing.Size(90, 25)
        Me.BewerkenToolStripMenuItem.Text = "Bewerken"
        '
        'OngedaanMakenToolStripMenuItem
        '
        Me.OngedaanMakenToolStripMenuItem.Name = "OngedaanMakenToolStripMenuItem"
        Me.OngedaanMakenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.OngedaanMakenToolStripMenuItem.Text = "Ongedaan maken"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'PlakkenToolStripMenuItem
        '
        Me.PlakkenToolStripMenuItem.Name = "PlakkenToolStripMenuItem"
        Me.PlakkenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.PlakkenToolStripMenuItem.Text = "Plakken"
        '
        'KnippenToolStripMenuItem
        '
        Me.KnippenToolStripMenuItem.Name = "KnippenToolStripMenuItem"
        Me.KnippenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.KnippenToolStripMenuItem.Text = "Knippen"
        '
        'AllesSelecterenToolStripMenuItem1
        '
        Me.AllesSelecterenToolStripMenuItem1.Name = "AllesSelecterenToolStripMenuItem1"
        Me.AllesSelecterenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.AllesSelecterenToolStripMenuItem1.Text = "Alles selecteren"
        '
        'AkkoordToolStripMenuItem
        '
        Me.AkkoordToolStripMenuItem.Name = "AkkoordToolStripMenuItem"
        Me.AkkoordToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.AkkoordToolStripMenuItem.Text = "Akkoordmarkeerteken invoeren"
        '
        'TekstlijntekenInvoegenToolStripMenuItem1
        '
        Me.TekstlijntekenInvoegenToolStripMenuItem1.Name = "TekstlijntekenInvoegenToolStripMenuItem1"
        Me.TekstlijntekenInvoegenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.TekstlijntekenInvoegenToolStripMenuItem1.Text = "Tekstlijnmarkeerteken invoeren"
        '
        'TweedeKleurMarkeertekenInvoerenToolStripMenuItem
        '
        Me.TweedeKleurMarkeertekenInvoerenToolStripMenuItem.Name = "TweedeKleurMarkeertekenInvoerenToolStripMenuItem"
        Me.TweedeKleurMarkeertekenInvoerenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.TweedeKleurMarkeertekenInvoerenToolStripMenuItem.Text = "Tweede tekstkleur markeerteken invoeren"
        '
        'DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem
        '
        Me.DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Name = "DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem"
        Me.DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Text = "Derde tekstkleur markeerteken invoeren"
        '
        'VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem
        '
        Me.VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Name = "VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem"
        Me.VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Text = "Vierde tekstkleur markeerteken invoeren"
        '
        'KleurMarkeertekenVerwijderenToolStripMenuItem
        '
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem.Name = "KleurMarkeertekenVerwijderenToolStripMenuItem"
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem.Text = "Kleur markeerteken verwijderen"
        '
        'WaarschuwingInvoerenToolStripMenuItem
        '
        Me.WaarschuwingInvoerenToolStripMenuItem.Name = "WaarschuwingInvoerenToolStripMenuItem"
        Me.WaarschuwingInvoerenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.WaarschuwingInvoerenToolStripMenuItem.Text = "Waarschuwing invoeren"
        '
        'RuimteAanLinkerkantInvoegenToolStripMenuItem
        '
        Me.RuimteAanLinkerkantInvoegenToolStripMenuItem.Name = "RuimteAanLinkerkantInvoegenToolStripMenuItem"
        Me.RuimteAanLinkerkantInvoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.RuimteAanLinkerkantInvoegenToolStripMenuItem.Text = "Marge aan linkerkant invoegen"
        '
        'MargeAanSelectieToevoegenToolStripMenuItem
        '
        Me.MargeAanSelectieToevoegenToolStripMenuItem.Name = "MargeAanSelectieToevoegenToolStripMenuItem"
        Me.MargeAanSelectieToevoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.MargeAanSelectieToevoegenToolStripMenuItem.Text = "Marge aan selectie toevoegen"
        '
        'OpenMp3ToolStripMenuItem
        '
        Me.OpenMp3ToolStripMenuItem.Name = "OpenMp3ToolStripMenuItem"
        Me.OpenMp3ToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.OpenMp3ToolStripMenuItem.Text = "Open Mp3"
        '
        'SluitMp3ToolStripMenuItem
        '
        Me.SluitMp3ToolStripMenuItem.Name = "SluitMp3ToolStripMenuItem"
        Me.SluitMp3ToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.SluitMp3ToolStripMenuItem.Text = "Sluit Mp3"
        '
        'TitelOnderlijnenToolStripMenuItem
        '
        Me.TitelOnderlijnenToolStripMenuItem.Name = "TitelOnderlijnenToolStripMenuItem"
        Me.TitelOnderlijnenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.TitelOnderlijnenToolStripMenuItem.Text = "Titel onderlijnen"
        '
        'AkkoordenTussenHaakjesConverterenToolStripMenuItem
        '
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem.Name = "AkkoordenTussenHaakjesConverterenToolStripMenuItem"
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem.Text = "Akkoorden tussen haakjes converteren"
        '
        'LettertypeToolStripMenuItem
        '
        Me.LettertypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem, Me.VetToolStripMenuItem, Me.MaatToolStripMenuItem})
        Me.LettertypeToolStripMenuItem.Name = "LettertypeToolStripMenuItem"
        Me.LettertypeToolStripMenuItem.Size = New System.Drawing.Size(92, 25)
        Me.LettertypeToolStripMenuItem.Text = "Lettertype"
        '
        'NormaalToolStripMenuItem
        '
        Me.NormaalToolStripMenuItem.Name = "NormaalToolStripMenuItem"
        Me.NormaalToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem.Text = "Normaal"
        '
        'VetToolStripMenuItem
        '
        Me.VetToolStripMenuItem.Name = "VetToolStripMenuItem"
        Me.VetToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.VetToolStripMenuItem.Text = "Vet"
        '
        'MaatToolStripMenuItem
        '
        Me.MaatToolStripMenuItem.Name = "MaatToolStripMenuItem"
        Me.MaatToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.MaatToolStripMenuItem.Text = "Maat"
        '
        'FoutcontroleToolStripMenuItem1
        '
        Me.FoutcontroleToolStripMenuItem1.Name = "FoutcontroleToolStripMenuItem1"
        Me.FoutcontroleToolStripMenuItem1.Size = New System.Drawing.Size(110, 25)
        Me.FoutcontroleToolStripMenuItem1.Text = "Foutcontrole"
        '
        'ResetFoutcontroleToolStripMenuItem1
        '
        Me.ResetFoutcontroleToolStripMenuItem1.Name = "ResetFoutcontroleToolStripMenuItem1"
        Me.ResetFoutcontroleToolStripMenuItem1.Size = New System.Drawing.Size(149, 25)
        Me.ResetFoutcontroleToolStripMenuItem1.Text = "Reset foutcontrole"
        '
        'OpenMetCodeTabel
        '
        Me.OpenMetCodeTabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ANSIToolStripMenuItem, Me.ASCIIToolStripMenuItem, Me.UnicodeToolStripMenuItem, Me.BigEndianUnicodeToolStripMenuItem, Me.UTF7ToolStripMenuItem, Me.UTF8ToolStripMenuItem, Me.UTF32ToolStripMenuItem})
        Me.OpenMetCodeTabel.Name = "OpenMetCodeTabel"
        Me.OpenMetCodeTabel.Size = New System.Drawing.Size(258, 25)
        Me.OpenMetCodeTabel.Text = "Bestand heropenen met codetabel"
        '
        'ANSIToolStripMenuItem
        '
        Me.ANSIToolStripMenuItem.Name = "ANSIToolStripMenuItem"
        Me.ANSIToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.ANSIToolStripMenuItem.Text = "ANSI"
        '
        'ASCIIToolStripMenuItem
        '
        Me.ASCIIToolStripMenuItem.Name = "ASCIIToolStripMenuItem"
        Me.ASCIIToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.ASCIIToolStripMenuItem.Text = "ASCII"
        '
        'UnicodeToolStripMenuItem
        '
        Me.UnicodeToolStripMenuItem.Name = "UnicodeToolStripMenuItem"
        Me.UnicodeToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.UnicodeToolStripMenuItem.Text = "Unicode"
        '
        'BigEndianUnicodeToolStripMenuItem
        '
        Me.BigEndianUnicodeToolStripMenuItem.Name = "BigEndianUnicodeToolStripMenuItem"
        Me.BigEndianUnicodeToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.BigEndianUnicodeToolStripMenuItem.Text = "Big Endian Unicode"
        '
        'UTF7ToolStripMenuItem
        '
        Me.UTF7ToolStripMenuItem.Name = "UTF7ToolStripMenuItem"
        Me.UTF7ToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.UTF7ToolStripMenuItem.Text = "UTF-7"
        '
        'UTF8ToolStripMenuItem
        '
        Me.UTF8ToolStripMenuItem.Name = "UTF8ToolStripMenuItem"
        Me.UTF8ToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.UTF8ToolStripMenuItem.Text = "UTF-8"
        '
        'UTF32ToolStripMenuItem
        '
        Me.UTF32ToolStripMenuItem.Name = "UTF32ToolStripMenuItem"
        Me.UTF32ToolStripMenuItem.Size = New System.Drawing.Size(214, 26)
        Me.UTF32ToolStripMenuItem.Text = "UTF-32"
        '
        'LyricsMapsToolStripMenuItem
        '
        Me.LyricsMapsToolStripMenuItem.Name = "LyricsMapsToolStripMenuItem"
        Me.LyricsMapsToolStripMenuItem.Size = New System.Drawing.Size(83, 25)
        Me.LyricsMapsToolStripMenuItem.Text = "Bladeren"
        '
        'LeeslyricsToolStripMenuItem
        '
        Me.LeeslyricsToolStripMenuItem.Name = "LeeslyricsToolStripMenuItem"
        Me.LeeslyricsToolStripMenuItem.Size = New System.Drawing.Size(87, 25)
        Me.LeeslyricsToolStripMenuItem.Text = "ScrollText"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.Lyr"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "lyr"
        Me.SaveFileDialog1.Filter = "Lyrics(*.lyr)|"
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OngedaanMakenToolStripMenuItem1, Me.KopierenToolStripMenuItem1, Me.PlakkenToolStripMenuItem1, Me.KnippenToolStripMenuItem1, Me.AllesSelecterenToolStripMenuItem, Me.AkkoordtekenInvoegenToolStripMenuItem, Me.TekstlijntekenInvoegenToolStripMenuItem, Me.TweedeKleurToolStripMenuItem, Me.DerdeKleurMarkeertekenInvoegenToolStripMenuItem, Me.VierdeKleurMarkeertekenInvoegenToolStripMenuItem, Me.KleurMarkeertekenVerwijderenToolStripMenuItem1, Me.WaarschuwingInvoerenToolStripMenuItem1, Me.MargeMakenToolStripMenuItem, Me.MargeAanSelectieToolStripMenuItem, Me.OpenMp3ToolStripMenuItem1, Me.SluitMp3SpelerToolStripMenuItem, Me.TitelOnderlijnenToolStripMenuItem1, Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(370, 472)
        '
        'OngedaanMakenToolStripMenuItem1
        '
        Me.OngedaanMakenToolStripMenuItem1.Name = "OngedaanMakenToolStripMenuItem1"
        Me.OngedaanMakenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.OngedaanMakenToolStripMenuItem1.Text = "Ongedaan maken"
        '
        'KopierenToolStripMenuItem1
        '
        Me.KopierenToolStripMenuItem1.Name = "KopierenToolStripMenuItem1"
        Me.KopierenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.KopierenToolStripMenuItem1.Text = "Kopieren"
        '
        'PlakkenToolStripMenuItem1
        '
        Me.PlakkenToolStripMenuItem1.Name = "PlakkenToolStripMenuItem1"
        Me.PlakkenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.PlakkenToolStripMenuItem1.Text = "Plakken"
        '
        'KnippenToolStripMenuItem1
        '
        Me.KnippenToolStripMenuItem1.Name = "KnippenToolStripMenuItem1"
        Me.KnippenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.KnippenToolStripMenuItem1.Text = "Knippen"
        '
        'AllesSelecterenToolStripMenuItem
        '
        Me.AllesSelecterenToolStripMenuItem.Name = "AllesSelecterenToolStripMenuItem"
        Me.AllesSelecterenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.AllesSelecterenToolStripMenuItem.Text = "Alles selecteren"
        '
        'AkkoordtekenInvoegenToolStripMenuItem
        '
        Me.AkkoordtekenInvoegenToolStripMenuItem.Name = "AkkoordtekenInvoegenToolStripMenuItem"
        Me.AkkoordtekenInvoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.AkkoordtekenInvoegenToolStripMenuItem.Text = "Akkoordmarkeerteken invoegen"
        '
        'TekstlijntekenInvoegenToolStripMenuItem
        '
        Me.TekstlijntekenInvoegenToolStripMenuItem.Name = "TekstlijntekenInvoegenToolStripMenuItem"
        Me.TekstlijntekenInvoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.TekstlijntekenInvoegenToolStripMenuItem.Text = "Tekstlijnmarkeerteken invoegen"
        '
        'TweedeKleurToolStripMenuItem
        '
        Me.TweedeKleurToolStripMenuItem.Name = "TweedeKleurToolStripMenuItem"
        Me.TweedeKleurToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.TweedeKleurToolStripMenuItem.Text = "Tweede tekstkleur markeerteken invoeren"
        '
        'DerdeKleurMarkeertekenInvoegenToolStripMenuItem
        '
        Me.DerdeKleurMarkeertekenInvoegenToolStripMenuItem.Name = "DerdeKleurMarkeertekenInvoegenToolStripMenuItem"
        Me.DerdeKleurMarkeertekenInvoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.DerdeKleurMarkeertekenInvoegenToolStripMenuItem.Text = "Derde tekstkleur markeerteken invoegen"
        '
        'VierdeKleurMarkeertekenInvoegenToolStripMenuItem
        '
        Me.VierdeKleurMarkeertekenInvoegenToolStripMenuItem.Name = "VierdeKleurMarkeertekenInvoegenToolStripMenuItem"
        Me.VierdeKleurMarkeertekenInvoegenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.VierdeKleurMarkeertekenInvoegenToolStripMenuItem.Text = "Vierde tekstkleur markeerteken invoegen"
        '
        'KleurMarkeertekenVerwijderenToolStripMenuItem1
        '
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem1.Name = "KleurMarkeertekenVerwijderenToolStripMenuItem1"
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.KleurMarkeertekenVerwijderenToolStripMenuItem1.Text = "Kleur markeerteken verwijderen"
        '
        'WaarschuwingInvoerenToolStripMenuItem1
        '
        Me.WaarschuwingInvoerenToolStripMenuItem1.Name = "WaarschuwingInvoerenToolStripMenuItem1"
        Me.WaarschuwingInvoerenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.WaarschuwingInvoerenToolStripMenuItem1.Text = "Waarschuwing invoeren"
        '
        'MargeMakenToolStripMenuItem
        '
        Me.MargeMakenToolStripMenuItem.Name = "MargeMakenToolStripMenuItem"
        Me.MargeMakenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.MargeMakenToolStripMenuItem.Text = "Marge maken"
        '
        'MargeAanSelectieToolStripMenuItem
        '
        Me.MargeAanSelectieToolStripMenuItem.Name = "MargeAanSelectieToolStripMenuItem"
        Me.MargeAanSelectieToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.MargeAanSelectieToolStripMenuItem.Text = "Marge aan selectie"
        '
        'OpenMp3ToolStripMenuItem1
        '
        Me.OpenMp3ToolStripMenuItem1.Name = "OpenMp3ToolStripMenuItem1"
        Me.OpenMp3ToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.OpenMp3ToolStripMenuItem1.Text = "Open Mp3"
        '
        'SluitMp3SpelerToolStripMenuItem
        '
        Me.SluitMp3SpelerToolStripMenuItem.Name = "SluitMp3SpelerToolStripMenuItem"
        Me.SluitMp3SpelerToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.SluitMp3SpelerToolStripMenuItem.Text = "Sluit Mp3 speler"
        '
        'TitelOnderlijnenToolStripMenuItem1
        '
        Me.TitelOnderlijnenToolStripMenuItem1.Name = "TitelOnderlijnenToolStripMenuItem1"
        Me.TitelOnderlijnenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.TitelOnderlijnenToolStripMenuItem1.Text = "Titel onderlijnen"
        '
        'AkkoordenTussenHaakjesConverterenToolStripMenuItem1
        '
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem1.Name = "AkkoordenTussenHaakjesConverterenToolStripMenuItem1"
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem1.Size = New System.Drawing.Size(369, 26)
        Me.AkkoordenTussenHaakjesConverterenToolStripMenuItem1.Text = "Akkoorden tussen haakjes converteren"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.Controls.Add(Me.Mp3FileTextBox)
        Me.Panel1.Controls.Add(Me.MenuStrip2)
        Me.Panel1.Controls.Add(Me.MenuStrip3)
        Me.Panel1.Controls.Add(Me.TempoLabel)
        Me.Panel1.Controls.Add(Me.TrackBar3)
        Me.Panel1.Controls.Add(Me.TrackBar1)
        Me.Panel1.Controls.Add(Me.VolumeLabel)
        Me.Panel1.Controls.Add(Me.TrackBar2)
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1085, 37)
        Me.Panel1.TabIndex = 18
        '
        'Mp3FileTextBox
        '
        Me.Mp3FileTextBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mp3FileTextBox.Location = New System.Drawing.Point(754, 5)
        Me.Mp3FileTextBox.Name = "Mp3FileTextBox"
        Me.Mp3FileTextBox.ReadOnly = True
        Me.Mp3FileTextBox.ShortcutsEnabled = False
        Me.Mp3FileTextBox.Size = New System.Drawing.Size(330, 27)
        Me.Mp3FileTextBox.TabIndex = 5
        Me.Mp3FileTextBox.TabStop = False
        Me.Mp3FileTextBox.WordWrap = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Start})
        Me.MenuStrip2.Location = New System.Drawing.Point(299, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MenuStrip2.Size = New System.Drawing.Size(68, 38)
        Me.MenuStrip2.TabIndex = 19
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Start
        '
        Me.Start.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Start.Image = My.Resources.Resources.Start_lang
        Me.Start.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Start.Name = "Start"
        Me.Start.Padding = New System.Windows.Forms.Padding(0)
        Me.Start.Size = New System.Drawing.Size(66, 34)
        Me.Start.Text = "Start"
        '
        'MenuStrip3
        '
        Me.MenuStrip3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MenuStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Min10Sec, Me.Plus10SecToolStripMenuItem, Me.PauseToolStripMenuItem, Me.HerhaalToolStripMenuItem})
        Me.MenuStrip3.Location = New System.Drawing.Point(483, 0)
        Me.MenuStrip3.Name = "MenuStrip3"
        Me.MenuStrip3.Padding = New System.Windows.Forms.Padding(0)
        Me.MenuStrip3.Size = New System.Drawing.Size(268, 34)
        Me.MenuStrip3.TabIndex = 15
        Me.MenuStrip3.Text = "MenuStrip3"
        '
        'Min10Sec
        '
        Me.Min10Sec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Min10Sec.Image = My.Resources.Resources.Knop_min_10_sec
        Me.Min10Sec.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Min10Sec.Name = "Min10Sec"
        Me.Min10Sec.Padding = New System.Windows.Forms.Padding(0)
        Me.Min10Sec.Size = New System.Drawing.Size(66, 34)
        Me.Min10Sec.Text = "Start"
        Me.Min10Sec.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Plus10SecToolStripMenuItem
        '
        Me.Plus10SecToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Plus10SecToolStripMenuItem.Image = My.Resources.Resources.Knop_Plus_10_sec
        Me.Plus10SecToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Plus10SecToolStripMenuItem.Name = "Plus10SecToolStripMenuItem"
        Me.Plus10SecToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.Plus10SecToolStripMenuItem.Size = New System.Drawing.Size(66, 34)
        Me.Plus10SecToolStripMenuItem.Text = "Plus10Sec"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Image = My.Resources.Resources.Pause_lang
        Me.PauseToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(66, 34)
        Me.PauseToolStripMenuItem.Text = "Pause"
        Me.PauseToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'HerhaalToolStripMenuItem
        '
        Me.HerhaalToolStripMenuItem.Image = My.Resources.Resources._Return
        Me.HerhaalToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HerhaalToolStripMenuItem.Name = "HerhaalToolStripMenuItem"
        Me.HerhaalToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.HerhaalToolStripMenuItem.Size = New System.Drawing.Size(68, 34)
        Me.HerhaalToolStripMenuItem.Text = "Herhaal"
        Me.HerhaalToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TempoLabel
        '
        Me.TempoLabel.AutoSize = True
        Me.TempoLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempoLabel.Location = New System.Drawing.Point(137, 0)
        Me.TempoLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.TempoLabel.Name = "TempoLabel"
        Me.TempoLabel.Size = New System.Drawing.Size(56, 21)
        Me.TempoLabel.TabIndex = 14
        Me.TempoLabel.Text = "Tempo"
        Me.TempoLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TrackBar3
        '
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TrackBar3.LargeChange = 1
        Me.TrackBar3.Location = New System.Drawing.Point(33, 0)
        Me.TrackBar3.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(104, 33)
        Me.TrackBar3.TabIndex = 12
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(195, 4)
        Me.TrackBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(104, 33)
        Me.TrackBar1.TabIndex = 6
        '
        'VolumeLabel
        '
        Me.VolumeLabel.AutoSize = True
        Me.VolumeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VolumeLabel.Location = New System.Drawing.Point(0, 0)
        Me.VolumeLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.VolumeLabel.Name = "VolumeLabel"
        Me.VolumeLabel.Size = New System.Drawing.Size(32, 21)
        Me.VolumeLabel.TabIndex = 11
        Me.VolumeLabel.Text = "Vol"
        Me.VolumeLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(376, 5)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(104, 33)
        Me.TrackBar2.TabIndex = 9
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 50
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Font = New System.Drawing.Font("LyricsText 6", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 71)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(1084, 438)
        Me.RichTextBox1.TabIndex = 19
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Black
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(4, 32)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox2.MaxLength = 500
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ShortcutsEnabled = False
        Me.TextBox2.Size = New System.Drawing.Size(130, 29)
        Me.TextBox2.TabIndex = 20
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Bestandsnaam"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.HideSelection = False
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBox1.Location = New System.Drawing.Point(137, 32)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(947, 29)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.TabStop = False
        Me.TextBox1.WordWrap = False
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(1084, 508)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "LyricsEditor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
