Partial Class Scroller
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scroller))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartScrollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoekenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenVolgendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenVorigeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenWillekeurigLyricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammaAfsluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mp3bestandOntkoppelen = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersieToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstellingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstrumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GitaarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Banjo5StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Banjo4StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UkeleleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MandolineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BouzoukiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MandolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FadeOutSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurVoorgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurAchtergroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurAkkoordenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurInstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TweedeKleurVoorTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DerdeTekstkleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VierdeTekstkleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleurAchtergrondAfbeeldingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZelfdeAlsHoofdschermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaarschuwingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AchtergrondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoorgroundWaarschuwingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandaardKleurToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EindmarkeringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AchtergrondEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TekstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerbergenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandaardKleurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandaardkleurenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfbeeldingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaatToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfbeeldingenImporterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfbeeldingenExporterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpgeslagenAfbeeldingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChordPictureMakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultFolderNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChoosenFolderNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontInstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lettertype1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CursiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lettertype2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CursiefToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lettertype3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaalToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CursiefToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lettertype4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaalToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CursiefToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lettertype5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaalToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CursiefToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltijdOpDeVoorgrondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OffToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstellingBehoudenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstellingeWissenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KruisAkkoordenCorrectieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrançaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NederlandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnyOtherLanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlgemeneSnelheidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerbergCursorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyChanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestandOpslaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetronoomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AndereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerwijderMetronoomdataVanDitBestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertraagdeStartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BijOpenenVanEenLyricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mp3OfMidiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartenBijOpenenVanEenLyricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartenNaDrukOpPedaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddedDelayTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HuidigTempoOpslaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfspeelsnelheidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempoAandidingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScrollAudioAndSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopRepeatingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetPauseInBetweenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinesStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeGaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrumBeatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetronoomBeats = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.FadeDrumOut = New System.Windows.Forms.Timer(Me.components)
        Me.AudioRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.AudioPosition = New System.Windows.Forms.Timer(Me.components)
        Me.KeyPresstimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseWheelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseHideTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(-12, -49)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.ShortcutsEnabled = False
        Me.RichTextBox1.Size = New System.Drawing.Size(1235, 475)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(716, 379)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 60)
        Me.Panel1.TabIndex = 6
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.MenuStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BestandToolStripMenuItem, Me.InstellingenToolStripMenuItem, Me.KeyChanToolStripMenuItem, Me.KToolStripMenuItem, Me.MetronoomToolStripMenuItem1, Me.EditorToolStripMenuItem, Me.BrowserToolStripMenuItem, Me.VertraagdeStartToolStripMenuItem, Me.TimerToolStripMenuItem1, Me.SecondenToolStripMenuItem, Me.TempoToolStripMenuItem, Me.TempoAandidingToolStripMenuItem1, Me.ToolStripMenuItem1, Me.LinesStripMenuItem, Me.TeGaanToolStripMenuItem, Me.PlayToolStripMenuItem, Me.PauzeToolStripMenuItem, Me.StopToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1269, 33)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BestandToolStripMenuItem
        '
        Me.BestandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartScrollerToolStripMenuItem, Me.StopToolStripMenuItem1, Me.OpenenToolStripMenuItem, Me.ZoekenToolStripMenuItem, Me.OpenVolgendeToolStripMenuItem, Me.OpenVorigeToolStripMenuItem, Me.OpenWillekeurigLyricToolStripMenuItem, Me.SluitenToolStripMenuItem, Me.ProgrammaAfsluitenToolStripMenuItem, Me.Mp3bestandOntkoppelen, Me.HelpToolStripMenuItem, Me.VersieToolStripMenuItem1})
        Me.BestandToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BestandToolStripMenuItem.Name = "BestandToolStripMenuItem"
        Me.BestandToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.BestandToolStripMenuItem.Size = New System.Drawing.Size(69, 29)
        Me.BestandToolStripMenuItem.Text = "Bestand"
        '
        'StartScrollerToolStripMenuItem
        '
        Me.StartScrollerToolStripMenuItem.Name = "StartScrollerToolStripMenuItem"
        Me.StartScrollerToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.StartScrollerToolStripMenuItem.Text = "Start"
        '
        'StopToolStripMenuItem1
        '
        Me.StopToolStripMenuItem1.Name = "StopToolStripMenuItem1"
        Me.StopToolStripMenuItem1.Size = New System.Drawing.Size(276, 26)
        Me.StopToolStripMenuItem1.Text = "Reset lyric"
        '
        'OpenenToolStripMenuItem
        '
        Me.OpenenToolStripMenuItem.Name = "OpenenToolStripMenuItem"
        Me.OpenenToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.OpenenToolStripMenuItem.Text = "Openen"
        '
        'ZoekenToolStripMenuItem
        '
        Me.ZoekenToolStripMenuItem.Name = "ZoekenToolStripMenuItem"
        Me.ZoekenToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.ZoekenToolStripMenuItem.Text = "Zoeken"
        '
        'OpenVolgendeToolStripMenuItem
        '
        Me.OpenVolgendeToolStripMenuItem.Name = "OpenVolgendeToolStripMenuItem"
        Me.OpenVolgendeToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.OpenVolgendeToolStripMenuItem.Text = "Open volgende lyric"
        '
        'OpenVorigeToolStripMenuItem
        '
        Me.OpenVorigeToolStripMenuItem.Name = "OpenVorigeToolStripMenuItem"
        Me.OpenVorigeToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.OpenVorigeToolStripMenuItem.Text = "Open vorige lyric"
        '
        'OpenWillekeurigLyricToolStripMenuItem
        '
        Me.OpenWillekeurigLyricToolStripMenuItem.Name = "OpenWillekeurigLyricToolStripMenuItem"
        Me.OpenWillekeurigLyricToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.OpenWillekeurigLyricToolStripMenuItem.Text = "Open willekeurig lyric"
        '
        'SluitenToolStripMenuItem
        '
        Me.SluitenToolStripMenuItem.Name = "SluitenToolStripMenuItem"
        Me.SluitenToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.SluitenToolStripMenuItem.Text = "Sluiten"
        '
        'ProgrammaAfsluitenToolStripMenuItem
        '
        Me.ProgrammaAfsluitenToolStripMenuItem.Name = "ProgrammaAfsluitenToolStripMenuItem"
        Me.ProgrammaAfsluitenToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.ProgrammaAfsluitenToolStripMenuItem.Text = "Programma afsluiten"
        '
        'Mp3bestandOntkoppelen
        '
        Me.Mp3bestandOntkoppelen.Name = "Mp3bestandOntkoppelen"
        Me.Mp3bestandOntkoppelen.Size = New System.Drawing.Size(276, 26)
        Me.Mp3bestandOntkoppelen.Text = "Muziekbestand ontkoppelen"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(276, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'VersieToolStripMenuItem1
        '
        Me.VersieToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.VersieToolStripMenuItem1.Name = "VersieToolStripMenuItem1"
        Me.VersieToolStripMenuItem1.Size = New System.Drawing.Size(276, 26)
        Me.VersieToolStripMenuItem1.Text = "Versie"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 26)
        Me.ToolStripMenuItem3.Text = "5.69"
        '
        'InstellingenToolStripMenuItem
        '
        Me.InstellingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstrumentToolStripMenuItem, Me.FadeOutSpeedToolStripMenuItem, Me.KleurenToolStripMenuItem, Me.AfbeeldingenToolStripMenuItem, Me.FontInstellenToolStripMenuItem, Me.AltijdOpDeVoorgrondToolStripMenuItem, Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem, Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem, Me.KeyChangeToolStripMenuItem, Me.TaalToolStripMenuItem, Me.AlgemeneSnelheidToolStripMenuItem, Me.VerbergCursorToolStripMenuItem, Me.DefaultToolStripMenuItem})
        Me.InstellingenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstellingenToolStripMenuItem.Name = "InstellingenToolStripMenuItem"
        Me.InstellingenToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.InstellingenToolStripMenuItem.Size = New System.Drawing.Size(94, 29)
        Me.InstellingenToolStripMenuItem.Text = "Instellingen"
        '
        'InstrumentToolStripMenuItem
        '
        Me.InstrumentToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GitaarToolStripMenuItem, Me.Banjo5StringToolStripMenuItem, Me.Banjo4StringToolStripMenuItem, Me.UkeleleToolStripMenuItem, Me.MandolineToolStripMenuItem, Me.BouzoukiToolStripMenuItem, Me.MandolaToolStripMenuItem, Me.KeyboardToolStripMenuItem, Me.TextOnlyToolStripMenuItem})
        Me.InstrumentToolStripMenuItem.Name = "InstrumentToolStripMenuItem"
        Me.InstrumentToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.InstrumentToolStripMenuItem.Text = "Instrument"
        '
        'GitaarToolStripMenuItem
        '
        Me.GitaarToolStripMenuItem.Name = "GitaarToolStripMenuItem"
        Me.GitaarToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.GitaarToolStripMenuItem.Text = "Gitaar"
        '
        'Banjo5StringToolStripMenuItem
        '
        Me.Banjo5StringToolStripMenuItem.Name = "Banjo5StringToolStripMenuItem"
        Me.Banjo5StringToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.Banjo5StringToolStripMenuItem.Text = "Banjo (5 String)"
        '
        'Banjo4StringToolStripMenuItem
        '
        Me.Banjo4StringToolStripMenuItem.Name = "Banjo4StringToolStripMenuItem"
        Me.Banjo4StringToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.Banjo4StringToolStripMenuItem.Text = "Banjo (4 String)"
        '
        'UkeleleToolStripMenuItem
        '
        Me.UkeleleToolStripMenuItem.Name = "UkeleleToolStripMenuItem"
        Me.UkeleleToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.UkeleleToolStripMenuItem.Text = "Ukelele"
        '
        'MandolineToolStripMenuItem
        '
        Me.MandolineToolStripMenuItem.Name = "MandolineToolStripMenuItem"
        Me.MandolineToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.MandolineToolStripMenuItem.Text = "Mandoline"
        '
        'BouzoukiToolStripMenuItem
        '
        Me.BouzoukiToolStripMenuItem.Name = "BouzoukiToolStripMenuItem"
        Me.BouzoukiToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.BouzoukiToolStripMenuItem.Text = "Bouzouki"
        '
        'MandolaToolStripMenuItem
        '
        Me.MandolaToolStripMenuItem.Name = "MandolaToolStripMenuItem"
        Me.MandolaToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.MandolaToolStripMenuItem.Text = "Mandola"
        '
        'KeyboardToolStripMenuItem
        '
        Me.KeyboardToolStripMenuItem.Name = "KeyboardToolStripMenuItem"
        Me.KeyboardToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.KeyboardToolStripMenuItem.Text = "Keyboard"
        '
        'TextOnlyToolStripMenuItem
        '
        Me.TextOnlyToolStripMenuItem.Name = "TextOnlyToolStripMenuItem"
        Me.TextOnlyToolStripMenuItem.Size = New System.Drawing.Size(187, 26)
        Me.TextOnlyToolStripMenuItem.Text = "Text only"
        '
        'FadeOutSpeedToolStripMenuItem
        '
        Me.FadeOutSpeedToolStripMenuItem.Name = "FadeOutSpeedToolStripMenuItem"
        Me.FadeOutSpeedToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.FadeOutSpeedToolStripMenuItem.Text = "Fade out speed"
        '
        'KleurenToolStripMenuItem
        '
        Me.KleurenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KleurVoorgroundToolStripMenuItem, Me.KleurAchtergroundToolStripMenuItem, Me.KleurAkkoordenToolStripMenuItem, Me.TweedeKleurVoorTToolStripMenuItem, Me.DerdeTekstkleurToolStripMenuItem, Me.VierdeTekstkleurToolStripMenuItem, Me.KleurAchtergrondAfbeeldingenToolStripMenuItem, Me.WaarschuwingToolStripMenuItem, Me.EindmarkeringToolStripMenuItem, Me.StandaardkleurenToolStripMenuItem})
        Me.KleurenToolStripMenuItem.Name = "KleurenToolStripMenuItem"
        Me.KleurenToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.KleurenToolStripMenuItem.Text = "Kleuren"
        '
        'KleurVoorgroundToolStripMenuItem
        '
        Me.KleurVoorgroundToolStripMenuItem.Name = "KleurVoorgroundToolStripMenuItem"
        Me.KleurVoorgroundToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.KleurVoorgroundToolStripMenuItem.Text = "Tekstkleur"
        '
        'KleurAchtergroundToolStripMenuItem
        '
        Me.KleurAchtergroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultColorToolStripMenuItem, Me.ColorToolStripMenuItem})
        Me.KleurAchtergroundToolStripMenuItem.Name = "KleurAchtergroundToolStripMenuItem"
        Me.KleurAchtergroundToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.KleurAchtergroundToolStripMenuItem.Text = "Achtergrond"
        '
        'DefaultColorToolStripMenuItem
        '
        Me.DefaultColorToolStripMenuItem.Name = "DefaultColorToolStripMenuItem"
        Me.DefaultColorToolStripMenuItem.Size = New System.Drawing.Size(172, 26)
        Me.DefaultColorToolStripMenuItem.Text = "Default Color"
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(172, 26)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'KleurAkkoordenToolStripMenuItem
        '
        Me.KleurAkkoordenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UitToolStripMenuItem2, Me.KleurInstellenToolStripMenuItem})
        Me.KleurAkkoordenToolStripMenuItem.Name = "KleurAkkoordenToolStripMenuItem"
        Me.KleurAkkoordenToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.KleurAkkoordenToolStripMenuItem.Text = "Kleur akkoorden"
        '
        'UitToolStripMenuItem2
        '
        Me.UitToolStripMenuItem2.Name = "UitToolStripMenuItem2"
        Me.UitToolStripMenuItem2.Size = New System.Drawing.Size(178, 26)
        Me.UitToolStripMenuItem2.Text = "Uit"
        '
        'KleurInstellenToolStripMenuItem
        '
        Me.KleurInstellenToolStripMenuItem.Name = "KleurInstellenToolStripMenuItem"
        Me.KleurInstellenToolStripMenuItem.Size = New System.Drawing.Size(178, 26)
        Me.KleurInstellenToolStripMenuItem.Text = "Kleur instellen"
        '
        'TweedeKleurVoorTToolStripMenuItem
        '
        Me.TweedeKleurVoorTToolStripMenuItem.Name = "TweedeKleurVoorTToolStripMenuItem"
        Me.TweedeKleurVoorTToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.TweedeKleurVoorTToolStripMenuItem.Text = "Tweede tekstkleur"
        '
        'DerdeTekstkleurToolStripMenuItem
        '
        Me.DerdeTekstkleurToolStripMenuItem.Name = "DerdeTekstkleurToolStripMenuItem"
        Me.DerdeTekstkleurToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.DerdeTekstkleurToolStripMenuItem.Text = "Derde tekstkleur"
        '
        'VierdeTekstkleurToolStripMenuItem
        '
        Me.VierdeTekstkleurToolStripMenuItem.Name = "VierdeTekstkleurToolStripMenuItem"
        Me.VierdeTekstkleurToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.VierdeTekstkleurToolStripMenuItem.Text = "Vierde tekstkleur"
        '
        'KleurAchtergrondAfbeeldingenToolStripMenuItem
        '
        Me.KleurAchtergrondAfbeeldingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZelfdeAlsHoofdschermToolStripMenuItem, Me.AnderToolStripMenuItem})
        Me.KleurAchtergrondAfbeeldingenToolStripMenuItem.Name = "KleurAchtergrondAfbeeldingenToolStripMenuItem"
        Me.KleurAchtergrondAfbeeldingenToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.KleurAchtergrondAfbeeldingenToolStripMenuItem.Text = "Kleur achtergrond afbeeldingen"
        '
        'ZelfdeAlsHoofdschermToolStripMenuItem
        '
        Me.ZelfdeAlsHoofdschermToolStripMenuItem.Name = "ZelfdeAlsHoofdschermToolStripMenuItem"
        Me.ZelfdeAlsHoofdschermToolStripMenuItem.Size = New System.Drawing.Size(242, 26)
        Me.ZelfdeAlsHoofdschermToolStripMenuItem.Text = "Zelfde als hoofdscherm"
        '
        'AnderToolStripMenuItem
        '
        Me.AnderToolStripMenuItem.Name = "AnderToolStripMenuItem"
        Me.AnderToolStripMenuItem.Size = New System.Drawing.Size(242, 26)
        Me.AnderToolStripMenuItem.Text = "Ander"
        '
        'WaarschuwingToolStripMenuItem
        '
        Me.WaarschuwingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AchtergrondToolStripMenuItem, Me.VoorgroundWaarschuwingToolStripMenuItem, Me.StandaardKleurToolStripMenuItem1})
        Me.WaarschuwingToolStripMenuItem.Name = "WaarschuwingToolStripMenuItem"
        Me.WaarschuwingToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.WaarschuwingToolStripMenuItem.Text = "Kleur waarschuwing"
        '
        'AchtergrondToolStripMenuItem
        '
        Me.AchtergrondToolStripMenuItem.Name = "AchtergrondToolStripMenuItem"
        Me.AchtergrondToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.AchtergrondToolStripMenuItem.Text = "Achtergrond"
        '
        'VoorgroundWaarschuwingToolStripMenuItem
        '
        Me.VoorgroundWaarschuwingToolStripMenuItem.Name = "VoorgroundWaarschuwingToolStripMenuItem"
        Me.VoorgroundWaarschuwingToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.VoorgroundWaarschuwingToolStripMenuItem.Text = "Tekst"
        '
        'StandaardKleurToolStripMenuItem1
        '
        Me.StandaardKleurToolStripMenuItem1.Name = "StandaardKleurToolStripMenuItem1"
        Me.StandaardKleurToolStripMenuItem1.Size = New System.Drawing.Size(189, 26)
        Me.StandaardKleurToolStripMenuItem1.Text = "Standaard kleur"
        '
        'EindmarkeringToolStripMenuItem
        '
        Me.EindmarkeringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AchtergrondEndToolStripMenuItem, Me.TekstToolStripMenuItem, Me.VerbergenToolStripMenuItem, Me.StandaardKleurToolStripMenuItem})
        Me.EindmarkeringToolStripMenuItem.Name = "EindmarkeringToolStripMenuItem"
        Me.EindmarkeringToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.EindmarkeringToolStripMenuItem.Text = "Eindmarkering"
        '
        'AchtergrondEndToolStripMenuItem
        '
        Me.AchtergrondEndToolStripMenuItem.Name = "AchtergrondEndToolStripMenuItem"
        Me.AchtergrondEndToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.AchtergrondEndToolStripMenuItem.Text = "Achtergrond"
        '
        'TekstToolStripMenuItem
        '
        Me.TekstToolStripMenuItem.Name = "TekstToolStripMenuItem"
        Me.TekstToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.TekstToolStripMenuItem.Text = "Tekst"
        '
        'VerbergenToolStripMenuItem
        '
        Me.VerbergenToolStripMenuItem.Name = "VerbergenToolStripMenuItem"
        Me.VerbergenToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.VerbergenToolStripMenuItem.Text = "Verbergen"
        '
        'StandaardKleurToolStripMenuItem
        '
        Me.StandaardKleurToolStripMenuItem.Name = "StandaardKleurToolStripMenuItem"
        Me.StandaardKleurToolStripMenuItem.Size = New System.Drawing.Size(189, 26)
        Me.StandaardKleurToolStripMenuItem.Text = "Standaard kleur"
        '
        'StandaardkleurenToolStripMenuItem
        '
        Me.StandaardkleurenToolStripMenuItem.Name = "StandaardkleurenToolStripMenuItem"
        Me.StandaardkleurenToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.StandaardkleurenToolStripMenuItem.Text = "Standaardkleuren instellen"
        '
        'AfbeeldingenToolStripMenuItem
        '
        Me.AfbeeldingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem3, Me.UitToolStripMenuItem3, Me.MaatToolStripMenuItem1, Me.AfbeeldingenImporterenToolStripMenuItem, Me.AfbeeldingenExporterenToolStripMenuItem, Me.OpgeslagenAfbeeldingenToolStripMenuItem, Me.ChordPictureMakerToolStripMenuItem, Me.PictureFolderToolStripMenuItem})
        Me.AfbeeldingenToolStripMenuItem.Name = "AfbeeldingenToolStripMenuItem"
        Me.AfbeeldingenToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.AfbeeldingenToolStripMenuItem.Text = "Afbeeldingen"
        '
        'AanToolStripMenuItem3
        '
        Me.AanToolStripMenuItem3.Name = "AanToolStripMenuItem3"
        Me.AanToolStripMenuItem3.Size = New System.Drawing.Size(257, 26)
        Me.AanToolStripMenuItem3.Text = "Aan"
        '
        'UitToolStripMenuItem3
        '
        Me.UitToolStripMenuItem3.Name = "UitToolStripMenuItem3"
        Me.UitToolStripMenuItem3.Size = New System.Drawing.Size(257, 26)
        Me.UitToolStripMenuItem3.Text = "Uit"
        '
        'MaatToolStripMenuItem1
        '
        Me.MaatToolStripMenuItem1.Name = "MaatToolStripMenuItem1"
        Me.MaatToolStripMenuItem1.Size = New System.Drawing.Size(257, 26)
        Me.MaatToolStripMenuItem1.Text = "Maat"
        '
        'AfbeeldingenImporterenToolStripMenuItem
        '
        Me.AfbeeldingenImporterenToolStripMenuItem.Name = "AfbeeldingenImporterenToolStripMenuItem"
        Me.AfbeeldingenImporterenToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.AfbeeldingenImporterenToolStripMenuItem.Text = "Afbeeldingen importeren"
        '
        'AfbeeldingenExporterenToolStripMenuItem
        '
        Me.AfbeeldingenExporterenToolStripMenuItem.Name = "AfbeeldingenExporterenToolStripMenuItem"
        Me.AfbeeldingenExporterenToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.AfbeeldingenExporterenToolStripMenuItem.Text = "Afbeeldingen exporteren"
        '
        'OpgeslagenAfbeeldingenToolStripMenuItem
        '
        Me.OpgeslagenAfbeeldingenToolStripMenuItem.Name = "OpgeslagenAfbeeldingenToolStripMenuItem"
        Me.OpgeslagenAfbeeldingenToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.OpgeslagenAfbeeldingenToolStripMenuItem.Text = "Opgeslagen afbeeldingen"
        '
        'ChordPictureMakerToolStripMenuItem
        '
        Me.ChordPictureMakerToolStripMenuItem.Name = "ChordPictureMakerToolStripMenuItem"
        Me.ChordPictureMakerToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.ChordPictureMakerToolStripMenuItem.Text = "ChordPictureMaker"
        '
        'PictureFolderToolStripMenuItem
        '
        Me.PictureFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultFolderToolStripMenuItem, Me.SelectFolderToolStripMenuItem})
        Me.PictureFolderToolStripMenuItem.Name = "PictureFolderToolStripMenuItem"
        Me.PictureFolderToolStripMenuItem.Size = New System.Drawing.Size(257, 26)
        Me.PictureFolderToolStripMenuItem.Text = "Picture folder"
        '
        'DefaultFolderToolStripMenuItem
        '
        Me.DefaultFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultFolderNameToolStripMenuItem})
        Me.DefaultFolderToolStripMenuItem.Name = "DefaultFolderToolStripMenuItem"
        Me.DefaultFolderToolStripMenuItem.Size = New System.Drawing.Size(175, 26)
        Me.DefaultFolderToolStripMenuItem.Text = "Default folder"
        '
        'DefaultFolderNameToolStripMenuItem
        '
        Me.DefaultFolderNameToolStripMenuItem.Name = "DefaultFolderNameToolStripMenuItem"
        Me.DefaultFolderNameToolStripMenuItem.Size = New System.Drawing.Size(216, 26)
        Me.DefaultFolderNameToolStripMenuItem.Text = "DefaultFolderName"
        '
        'SelectFolderToolStripMenuItem
        '
        Me.SelectFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChoosenFolderNameToolStripMenuItem})
        Me.SelectFolderToolStripMenuItem.Name = "SelectFolderToolStripMenuItem"
        Me.SelectFolderToolStripMenuItem.Size = New System.Drawing.Size(175, 26)
        Me.SelectFolderToolStripMenuItem.Text = "Select Folder"
        '
        'ChoosenFolderNameToolStripMenuItem
        '
        Me.ChoosenFolderNameToolStripMenuItem.Name = "ChoosenFolderNameToolStripMenuItem"
        Me.ChoosenFolderNameToolStripMenuItem.Size = New System.Drawing.Size(227, 26)
        Me.ChoosenFolderNameToolStripMenuItem.Text = "ChoosenFolderName"
        '
        'FontInstellenToolStripMenuItem
        '
        Me.FontInstellenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaatToolStripMenuItem, Me.Lettertype1ToolStripMenuItem, Me.Lettertype2ToolStripMenuItem, Me.Lettertype3ToolStripMenuItem, Me.Lettertype4ToolStripMenuItem, Me.Lettertype5ToolStripMenuItem})
        Me.FontInstellenToolStripMenuItem.Name = "FontInstellenToolStripMenuItem"
        Me.FontInstellenToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.FontInstellenToolStripMenuItem.Text = "Lettertype"
        '
        'MaatToolStripMenuItem
        '
        Me.MaatToolStripMenuItem.Name = "MaatToolStripMenuItem"
        Me.MaatToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.MaatToolStripMenuItem.Text = "Maat"
        '
        'Lettertype1ToolStripMenuItem
        '
        Me.Lettertype1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem, Me.CursiefToolStripMenuItem})
        Me.Lettertype1ToolStripMenuItem.Name = "Lettertype1ToolStripMenuItem"
        Me.Lettertype1ToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.Lettertype1ToolStripMenuItem.Text = "Lettertype 1"
        '
        'NormaalToolStripMenuItem
        '
        Me.NormaalToolStripMenuItem.Name = "NormaalToolStripMenuItem"
        Me.NormaalToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem.Text = "Normaal"
        '
        'CursiefToolStripMenuItem
        '
        Me.CursiefToolStripMenuItem.Name = "CursiefToolStripMenuItem"
        Me.CursiefToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.CursiefToolStripMenuItem.Text = "Cursief"
        '
        'Lettertype2ToolStripMenuItem
        '
        Me.Lettertype2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem1, Me.CursiefToolStripMenuItem1})
        Me.Lettertype2ToolStripMenuItem.Name = "Lettertype2ToolStripMenuItem"
        Me.Lettertype2ToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.Lettertype2ToolStripMenuItem.Text = "Lettertype 2"
        '
        'NormaalToolStripMenuItem1
        '
        Me.NormaalToolStripMenuItem1.Name = "NormaalToolStripMenuItem1"
        Me.NormaalToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem1.Text = "Normaal"
        '
        'CursiefToolStripMenuItem1
        '
        Me.CursiefToolStripMenuItem1.Name = "CursiefToolStripMenuItem1"
        Me.CursiefToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.CursiefToolStripMenuItem1.Text = "Cursief"
        '
        'Lettertype3ToolStripMenuItem
        '
        Me.Lettertype3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem2, Me.CursiefToolStripMenuItem2})
        Me.Lettertype3ToolStripMenuItem.Name = "Lettertype3ToolStripMenuItem"
        Me.Lettertype3ToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.Lettertype3ToolStripMenuItem.Text = "Lettertype 3"
        '
        'NormaalToolStripMenuItem2
        '
        Me.NormaalToolStripMenuItem2.Name = "NormaalToolStripMenuItem2"
        Me.NormaalToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem2.Text = "Normaal"
        '
        'CursiefToolStripMenuItem2
        '
        Me.CursiefToolStripMenuItem2.Name = "CursiefToolStripMenuItem2"
        Me.CursiefToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.CursiefToolStripMenuItem2.Text = "Cursief"
        '
        'Lettertype4ToolStripMenuItem
        '
        Me.Lettertype4ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem4, Me.CursiefToolStripMenuItem4})
        Me.Lettertype4ToolStripMenuItem.Name = "Lettertype4ToolStripMenuItem"
        Me.Lettertype4ToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.Lettertype4ToolStripMenuItem.Text = "Lettertype 4"
        '
        'NormaalToolStripMenuItem4
        '
        Me.NormaalToolStripMenuItem4.Name = "NormaalToolStripMenuItem4"
        Me.NormaalToolStripMenuItem4.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem4.Text = "Normaal"
        '
        'CursiefToolStripMenuItem4
        '
        Me.CursiefToolStripMenuItem4.Name = "CursiefToolStripMenuItem4"
        Me.CursiefToolStripMenuItem4.Size = New System.Drawing.Size(141, 26)
        Me.CursiefToolStripMenuItem4.Text = "Cursief"
        '
        'Lettertype5ToolStripMenuItem
        '
        Me.Lettertype5ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormaalToolStripMenuItem5, Me.CursiefToolStripMenuItem5})
        Me.Lettertype5ToolStripMenuItem.Name = "Lettertype5ToolStripMenuItem"
        Me.Lettertype5ToolStripMenuItem.Size = New System.Drawing.Size(163, 26)
        Me.Lettertype5ToolStripMenuItem.Text = "Lettertype 5"
        '
        'NormaalToolStripMenuItem5
        '
        Me.NormaalToolStripMenuItem5.Name = "NormaalToolStripMenuItem5"
        Me.NormaalToolStripMenuItem5.Size = New System.Drawing.Size(141, 26)
        Me.NormaalToolStripMenuItem5.Text = "Normaal"
        '
        'CursiefToolStripMenuItem5
        '
        Me.CursiefToolStripMenuItem5.Name = "CursiefToolStripMenuItem5"
        Me.CursiefToolStripMenuItem5.Size = New System.Drawing.Size(141, 26)
        Me.CursiefToolStripMenuItem5.Text = "Cursief"
        '
        'AltijdOpDeVoorgrondToolStripMenuItem
        '
        Me.AltijdOpDeVoorgrondToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem1, Me.UitToolStripMenuItem1})
        Me.AltijdOpDeVoorgrondToolStripMenuItem.Name = "AltijdOpDeVoorgrondToolStripMenuItem"
        Me.AltijdOpDeVoorgrondToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.AltijdOpDeVoorgrondToolStripMenuItem.Text = "Altijd op de voorgrond"
        '
        'AanToolStripMenuItem1
        '
        Me.AanToolStripMenuItem1.Name = "AanToolStripMenuItem1"
        Me.AanToolStripMenuItem1.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem1.Text = "Aan"
        '
        'UitToolStripMenuItem1
        '
        Me.UitToolStripMenuItem1.Name = "UitToolStripMenuItem1"
        Me.UitToolStripMenuItem1.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem1.Text = "Uit"
        '
        'SelecteerGeopendBestandInDeBrowserToolStripMenuItem
        '
        Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem2, Me.UitToolStripMenuItem})
        Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem.Name = "SelecteerGeopendBestandInDeBrowserToolStripMenuItem"
        Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.SelecteerGeopendBestandInDeBrowserToolStripMenuItem.Text = "Selecteer in LyricsTextScroller geopend bestand ook in de browser"
        '
        'AanToolStripMenuItem2
        '
        Me.AanToolStripMenuItem2.Name = "AanToolStripMenuItem2"
        Me.AanToolStripMenuItem2.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem2.Text = "Aan"
        '
        'UitToolStripMenuItem
        '
        Me.UitToolStripMenuItem.Name = "UitToolStripMenuItem"
        Me.UitToolStripMenuItem.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem.Text = "Uit"
        '
        'SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem
        '
        Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToolStripMenuItem, Me.OffToolStripMenuItem1})
        Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem.Name = "SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem"
        Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem.Text = "Speed correction while scrolling is stopped or accerelated"
        '
        'OnToolStripMenuItem
        '
        Me.OnToolStripMenuItem.Name = "OnToolStripMenuItem"
        Me.OnToolStripMenuItem.Size = New System.Drawing.Size(102, 26)
        Me.OnToolStripMenuItem.Text = "On"
        '
        'OffToolStripMenuItem1
        '
        Me.OffToolStripMenuItem1.Name = "OffToolStripMenuItem1"
        Me.OffToolStripMenuItem1.Size = New System.Drawing.Size(102, 26)
        Me.OffToolStripMenuItem1.Text = "Off"
        '
        'KeyChangeToolStripMenuItem
        '
        Me.KeyChangeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstellingBehoudenToolStripMenuItem, Me.InstellingeWissenToolStripMenuItem, Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem, Me.KruisAkkoordenCorrectieToolStripMenuItem})
        Me.KeyChangeToolStripMenuItem.Name = "KeyChangeToolStripMenuItem"
        Me.KeyChangeToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.KeyChangeToolStripMenuItem.Text = "KeyChange"
        '
        'InstellingBehoudenToolStripMenuItem
        '
        Me.InstellingBehoudenToolStripMenuItem.Name = "InstellingBehoudenToolStripMenuItem"
        Me.InstellingBehoudenToolStripMenuItem.Size = New System.Drawing.Size(539, 26)
        Me.InstellingBehoudenToolStripMenuItem.Text = "Instelling behouden"
        '
        'InstellingeWissenToolStripMenuItem
        '
        Me.InstellingeWissenToolStripMenuItem.Name = "InstellingeWissenToolStripMenuItem"
        Me.InstellingeWissenToolStripMenuItem.Size = New System.Drawing.Size(539, 26)
        Me.InstellingeWissenToolStripMenuItem.Text = "Instelling wissen bij openen nieuwe lyric"
        '
        'WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem
        '
        Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem4, Me.UitToolStripMenuItem4})
        Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem.Name = "WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem"
        Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem.Size = New System.Drawing.Size(539, 26)
        Me.WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem.Text = "Waarschuwen voor verbonden akkoorden"
        '
        'AanToolStripMenuItem4
        '
        Me.AanToolStripMenuItem4.Name = "AanToolStripMenuItem4"
        Me.AanToolStripMenuItem4.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem4.Text = "Aan"
        '
        'UitToolStripMenuItem4
        '
        Me.UitToolStripMenuItem4.Name = "UitToolStripMenuItem4"
        Me.UitToolStripMenuItem4.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem4.Text = "Uit"
        '
        'KruisAkkoordenCorrectieToolStripMenuItem
        '
        Me.KruisAkkoordenCorrectieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem5, Me.UitToolStripMenuItem5})
        Me.KruisAkkoordenCorrectieToolStripMenuItem.Name = "KruisAkkoordenCorrectieToolStripMenuItem"
        Me.KruisAkkoordenCorrectieToolStripMenuItem.Size = New System.Drawing.Size(539, 26)
        Me.KruisAkkoordenCorrectieToolStripMenuItem.Text = "Vervang ongebruikelijke # akkoorden door algemene b akkoorden"
        '
        'AanToolStripMenuItem5
        '
        Me.AanToolStripMenuItem5.Name = "AanToolStripMenuItem5"
        Me.AanToolStripMenuItem5.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem5.Text = "Aan"
        '
        'UitToolStripMenuItem5
        '
        Me.UitToolStripMenuItem5.Name = "UitToolStripMenuItem5"
        Me.UitToolStripMenuItem5.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem5.Text = "Uit"
        '
        'TaalToolStripMenuItem
        '
        Me.TaalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.FrançaisToolStripMenuItem, Me.NederlandsToolStripMenuItem, Me.DeutschToolStripMenuItem, Me.AnyOtherLanguageToolStripMenuItem})
        Me.TaalToolStripMenuItem.Name = "TaalToolStripMenuItem"
        Me.TaalToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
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
        'AlgemeneSnelheidToolStripMenuItem
        '
        Me.AlgemeneSnelheidToolStripMenuItem.Name = "AlgemeneSnelheidToolStripMenuItem"
        Me.AlgemeneSnelheidToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.AlgemeneSnelheidToolStripMenuItem.Text = "Algemene snelheid"
        '
        'VerbergCursorToolStripMenuItem
        '
        Me.VerbergCursorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem6, Me.UitToolStripMenuItem6})
        Me.VerbergCursorToolStripMenuItem.Name = "VerbergCursorToolStripMenuItem"
        Me.VerbergCursorToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.VerbergCursorToolStripMenuItem.Text = "Verberg cursor"
        '
        'AanToolStripMenuItem6
        '
        Me.AanToolStripMenuItem6.Name = "AanToolStripMenuItem6"
        Me.AanToolStripMenuItem6.Size = New System.Drawing.Size(107, 26)
        Me.AanToolStripMenuItem6.Text = "Aan"
        '
        'UitToolStripMenuItem6
        '
        Me.UitToolStripMenuItem6.Name = "UitToolStripMenuItem6"
        Me.UitToolStripMenuItem6.Size = New System.Drawing.Size(107, 26)
        Me.UitToolStripMenuItem6.Text = "Uit"
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(535, 26)
        Me.DefaultToolStripMenuItem.Text = "Default Settings"
        '
        'KeyChanToolStripMenuItem
        '
        Me.KeyChanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OffToolStripMenuItem, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem8, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.OtherToolStripMenuItem1, Me.BestandOpslaanToolStripMenuItem})
        Me.KeyChanToolStripMenuItem.Name = "KeyChanToolStripMenuItem"
        Me.KeyChanToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.KeyChanToolStripMenuItem.Size = New System.Drawing.Size(91, 29)
        Me.KeyChanToolStripMenuItem.Text = "keyChange"
        '
        'OffToolStripMenuItem
        '
        Me.OffToolStripMenuItem.Name = "OffToolStripMenuItem"
        Me.OffToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.OffToolStripMenuItem.Text = "Off"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem9.Text = "+1"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem10.Text = "+2"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem11.Text = "+3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem4.Text = "+4"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem5.Text = "+5"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem8.Text = "+6"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem12.Text = "-1"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem13.Text = "-2"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem14.Text = "-3"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem6.Text = "-4"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(193, 26)
        Me.ToolStripMenuItem7.Text = "-5"
        '
        'OtherToolStripMenuItem1
        '
        Me.OtherToolStripMenuItem1.Name = "OtherToolStripMenuItem1"
        Me.OtherToolStripMenuItem1.Size = New System.Drawing.Size(193, 26)
        Me.OtherToolStripMenuItem1.Text = "Other"
        '
        'BestandOpslaanToolStripMenuItem
        '
        Me.BestandOpslaanToolStripMenuItem.Name = "BestandOpslaanToolStripMenuItem"
        Me.BestandOpslaanToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.BestandOpslaanToolStripMenuItem.Text = "Bestand opslaan"
        '
        'KToolStripMenuItem
        '
        Me.KToolStripMenuItem.BackColor = System.Drawing.Color.Yellow
        Me.KToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.KToolStripMenuItem.Name = "KToolStripMenuItem"
        Me.KToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.KToolStripMenuItem.Size = New System.Drawing.Size(23, 29)
        Me.KToolStripMenuItem.Text = "K"
        Me.KToolStripMenuItem.Visible = False
        '
        'MetronoomToolStripMenuItem1
        '
        Me.MetronoomToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem7, Me.UitToolStripMenuItem7, Me.AndereToolStripMenuItem, Me.VerwijderMetronoomdataVanDitBestandToolStripMenuItem})
        Me.MetronoomToolStripMenuItem1.Name = "MetronoomToolStripMenuItem1"
        Me.MetronoomToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        Me.MetronoomToolStripMenuItem1.Size = New System.Drawing.Size(97, 29)
        Me.MetronoomToolStripMenuItem1.Text = "Metronoom"
        '
        'AanToolStripMenuItem7
        '
        Me.AanToolStripMenuItem7.Name = "AanToolStripMenuItem7"
        Me.AanToolStripMenuItem7.Size = New System.Drawing.Size(373, 26)
        Me.AanToolStripMenuItem7.Text = "Aan"
        '
        'UitToolStripMenuItem7
        '
        Me.UitToolStripMenuItem7.Name = "UitToolStripMenuItem7"
        Me.UitToolStripMenuItem7.Size = New System.Drawing.Size(373, 26)
        Me.UitToolStripMenuItem7.Text = "Uit"
        '
        'AndereToolStripMenuItem
        '
        Me.AndereToolStripMenuItem.Name = "AndereToolStripMenuItem"
        Me.AndereToolStripMenuItem.Size = New System.Drawing.Size(373, 26)
        Me.AndereToolStripMenuItem.Text = "Settings"
        '
        'VerwijderMetronoomdataVanDitBestandToolStripMenuItem
        '
        Me.VerwijderMetronoomdataVanDitBestandToolStripMenuItem.Name = "VerwijderMetronoomdataVanDitBestandToolStripMenuItem"
        Me.VerwijderMetronoomdataVanDitBestandToolStripMenuItem.Size = New System.Drawing.Size(373, 26)
        Me.VerwijderMetronoomdataVanDitBestandToolStripMenuItem.Text = "Verwijder metronoomdata van dit bestand"
        '
        'EditorToolStripMenuItem
        '
        Me.EditorToolStripMenuItem.Name = "EditorToolStripMenuItem"
        Me.EditorToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.EditorToolStripMenuItem.Size = New System.Drawing.Size(55, 29)
        Me.EditorToolStripMenuItem.Text = "Editor"
        '
        'BrowserToolStripMenuItem
        '
        Me.BrowserToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.BrowserToolStripMenuItem.Name = "BrowserToolStripMenuItem"
        Me.BrowserToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.BrowserToolStripMenuItem.Size = New System.Drawing.Size(71, 29)
        Me.BrowserToolStripMenuItem.Text = "Browser"
        '
        'VertraagdeStartToolStripMenuItem
        '
        Me.VertraagdeStartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AanToolStripMenuItem, Me.Mp3OfMidiToolStripMenuItem, Me.AddTimeToolStripMenuItem})
        Me.VertraagdeStartToolStripMenuItem.Name = "VertraagdeStartToolStripMenuItem"
        Me.VertraagdeStartToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.VertraagdeStartToolStripMenuItem.Size = New System.Drawing.Size(125, 29)
        Me.VertraagdeStartToolStripMenuItem.Text = "Vertraagde start"
        '
        'AanToolStripMenuItem
        '
        Me.AanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BijOpenenVanEenLyricToolStripMenuItem, Me.BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem, Me.OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem})
        Me.AanToolStripMenuItem.Name = "AanToolStripMenuItem"
        Me.AanToolStripMenuItem.Size = New System.Drawing.Size(165, 26)
        Me.AanToolStripMenuItem.Text = "Start timer"
        '
        'BijOpenenVanEenLyricToolStripMenuItem
        '
        Me.BijOpenenVanEenLyricToolStripMenuItem.Name = "BijOpenenVanEenLyricToolStripMenuItem"
        Me.BijOpenenVanEenLyricToolStripMenuItem.Size = New System.Drawing.Size(433, 26)
        Me.BijOpenenVanEenLyricToolStripMenuItem.Text = "Bij openen van een lyric"
        '
        'BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem
        '
        Me.BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.Name = "BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem"
        Me.BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.Size = New System.Drawing.Size(433, 26)
        Me.BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.Text = "Bij drukken op pedaal of toets"
        '
        'OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem
        '
        Me.OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.Name = "OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem"
        Me.OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.Size = New System.Drawing.Size(433, 26)
        Me.OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.Text = "Onmiddelijk scrollen na drukken op pedaal of toets"
        '
        'Mp3OfMidiToolStripMenuItem
        '
        Me.Mp3OfMidiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartenBijOpenenVanEenLyricToolStripMenuItem, Me.StartenNaDrukOpPedaalToolStripMenuItem, Me.IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem})
        Me.Mp3OfMidiToolStripMenuItem.Name = "Mp3OfMidiToolStripMenuItem"
        Me.Mp3OfMidiToolStripMenuItem.Size = New System.Drawing.Size(165, 26)
        Me.Mp3OfMidiToolStripMenuItem.Text = "Mp3 of Midi"
        '
        'StartenBijOpenenVanEenLyricToolStripMenuItem
        '
        Me.StartenBijOpenenVanEenLyricToolStripMenuItem.Name = "StartenBijOpenenVanEenLyricToolStripMenuItem"
        Me.StartenBijOpenenVanEenLyricToolStripMenuItem.Size = New System.Drawing.Size(604, 26)
        Me.StartenBijOpenenVanEenLyricToolStripMenuItem.Text = "Starten bij openen van een Lyric"
        '
        'StartenNaDrukOpPedaalToolStripMenuItem
        '
        Me.StartenNaDrukOpPedaalToolStripMenuItem.Name = "StartenNaDrukOpPedaalToolStripMenuItem"
        Me.StartenNaDrukOpPedaalToolStripMenuItem.Size = New System.Drawing.Size(604, 26)
        Me.StartenNaDrukOpPedaalToolStripMenuItem.Text = "Starten bij druk op pedaal"
        '
        'IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem
        '
        Me.IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.Name = "IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem"
        Me.IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.Size = New System.Drawing.Size(604, 26)
        Me.IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.Text = "Indien geen Mp3 of Midi onmiddelijk scrollen na drukken op pedaal of toets"
        '
        'AddTimeToolStripMenuItem
        '
        Me.AddTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddedDelayTimeToolStripMenuItem})
        Me.AddTimeToolStripMenuItem.Name = "AddTimeToolStripMenuItem"
        Me.AddTimeToolStripMenuItem.Size = New System.Drawing.Size(165, 26)
        Me.AddTimeToolStripMenuItem.Text = "Add time"
        '
        'AddedDelayTimeToolStripMenuItem
        '
        Me.AddedDelayTimeToolStripMenuItem.Name = "AddedDelayTimeToolStripMenuItem"
        Me.AddedDelayTimeToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.AddedDelayTimeToolStripMenuItem.Text = "AddedDelayTime"
        '
        'TimerToolStripMenuItem1
        '
        Me.TimerToolStripMenuItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TimerToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TimerToolStripMenuItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TimerToolStripMenuItem1.Name = "TimerToolStripMenuItem1"
        Me.TimerToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        Me.TimerToolStripMenuItem1.Size = New System.Drawing.Size(32, 29)
        Me.TimerToolStripMenuItem1.Text = "00"
        Me.TimerToolStripMenuItem1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'SecondenToolStripMenuItem
        '
        Me.SecondenToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SecondenToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SecondenToolStripMenuItem.Name = "SecondenToolStripMenuItem"
        Me.SecondenToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.SecondenToolStripMenuItem.Size = New System.Drawing.Size(82, 29)
        Me.SecondenToolStripMenuItem.Text = "Seconden"
        Me.SecondenToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TempoToolStripMenuItem
        '
        Me.TempoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem, Me.HuidigTempoOpslaanToolStripMenuItem, Me.AfspeelsnelheidToolStripMenuItem})
        Me.TempoToolStripMenuItem.Name = "TempoToolStripMenuItem"
        Me.TempoToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.TempoToolStripMenuItem.Size = New System.Drawing.Size(60, 29)
        Me.TempoToolStripMenuItem.Text = "Tempo"
        '
        'NieuwTempoVoorDezeLyricInstellenToolStripMenuItem
        '
        Me.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Name = "NieuwTempoVoorDezeLyricInstellenToolStripMenuItem"
        Me.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Size = New System.Drawing.Size(341, 26)
        Me.NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Text = "Nieuw tempo voor deze lyric instellen"
        '
        'HuidigTempoOpslaanToolStripMenuItem
        '
        Me.HuidigTempoOpslaanToolStripMenuItem.Name = "HuidigTempoOpslaanToolStripMenuItem"
        Me.HuidigTempoOpslaanToolStripMenuItem.Size = New System.Drawing.Size(341, 26)
        Me.HuidigTempoOpslaanToolStripMenuItem.Text = "Huidig tempo opslaan"
        '
        'AfspeelsnelheidToolStripMenuItem
        '
        Me.AfspeelsnelheidToolStripMenuItem.Name = "AfspeelsnelheidToolStripMenuItem"
        Me.AfspeelsnelheidToolStripMenuItem.Size = New System.Drawing.Size(341, 26)
        Me.AfspeelsnelheidToolStripMenuItem.Text = "Audio snelheid"
        '
        'TempoAandidingToolStripMenuItem1
        '
        Me.TempoAandidingToolStripMenuItem1.Name = "TempoAandidingToolStripMenuItem1"
        Me.TempoAandidingToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        Me.TempoAandidingToolStripMenuItem1.Size = New System.Drawing.Size(41, 29)
        Me.TempoAandidingToolStripMenuItem1.Text = "100"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScrollAudioAndSelectToolStripMenuItem, Me.StopRepeatingToolStripMenuItem, Me.SetPauseInBetweenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(70, 29)
        Me.ToolStripMenuItem1.Text = "Repeat"
        '
        'ScrollAudioAndSelectToolStripMenuItem
        '
        Me.ScrollAudioAndSelectToolStripMenuItem.Name = "ScrollAudioAndSelectToolStripMenuItem"
        Me.ScrollAudioAndSelectToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.ScrollAudioAndSelectToolStripMenuItem.Text = "Scroll audio and click begin and end point"
        '
        'StopRepeatingToolStripMenuItem
        '
        Me.StopRepeatingToolStripMenuItem.Name = "StopRepeatingToolStripMenuItem"
        Me.StopRepeatingToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.StopRepeatingToolStripMenuItem.Text = "Stop Repeating"
        '
        'SetPauseInBetweenToolStripMenuItem
        '
        Me.SetPauseInBetweenToolStripMenuItem.Name = "SetPauseInBetweenToolStripMenuItem"
        Me.SetPauseInBetweenToolStripMenuItem.Size = New System.Drawing.Size(369, 26)
        Me.SetPauseInBetweenToolStripMenuItem.Text = "Set pause in between"
        '
        'LinesStripMenuItem
        '
        Me.LinesStripMenuItem.Name = "LinesStripMenuItem"
        Me.LinesStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.LinesStripMenuItem.Size = New System.Drawing.Size(56, 29)
        Me.LinesStripMenuItem.Text = "Buffer"
        '
        'TeGaanToolStripMenuItem
        '
        Me.TeGaanToolStripMenuItem.Name = "TeGaanToolStripMenuItem"
        Me.TeGaanToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.TeGaanToolStripMenuItem.Size = New System.Drawing.Size(23, 29)
        Me.TeGaanToolStripMenuItem.Text = "0"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PlayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AudioToolStripMenuItem, Me.DrumBeatToolStripMenuItem})
        Me.PlayToolStripMenuItem.Image = CType(resources.GetObject("PlayToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PlayToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PlayToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(43, 29)
        Me.PlayToolStripMenuItem.Text = "Play"
        Me.PlayToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'AudioToolStripMenuItem
        '
        Me.AudioToolStripMenuItem.Name = "AudioToolStripMenuItem"
        Me.AudioToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.AudioToolStripMenuItem.Text = "Audio"
        '
        'DrumBeatToolStripMenuItem
        '
        Me.DrumBeatToolStripMenuItem.Name = "DrumBeatToolStripMenuItem"
        Me.DrumBeatToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.DrumBeatToolStripMenuItem.Text = "Drum Beat Loop"
        '
        'PauzeToolStripMenuItem
        '
        Me.PauzeToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PauzeToolStripMenuItem.Checked = True
        Me.PauzeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PauzeToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PauzeToolStripMenuItem.Image = CType(resources.GetObject("PauzeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PauzeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PauzeToolStripMenuItem.Name = "PauzeToolStripMenuItem"
        Me.PauzeToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.PauzeToolStripMenuItem.Size = New System.Drawing.Size(29, 29)
        Me.PauzeToolStripMenuItem.Text = "Pauze"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Checked = True
        Me.StopToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StopToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StopToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.StopToolStripMenuItem.Image = CType(resources.GetObject("StopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(29, 29)
        Me.StopToolStripMenuItem.Text = "Stop"
        Me.StopToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Label1"
        '
        'MetronoomBeats
        '
        Me.MetronoomBeats.Interval = 600
        '
        'Timer7
        '
        Me.Timer7.Enabled = True
        Me.Timer7.Interval = 40
        '
        'FadeDrumOut
        '
        Me.FadeDrumOut.Interval = 50
        '
        'AudioRepeat
        '
        Me.AudioRepeat.Interval = 500
        '
        'AudioPosition
        '
        Me.AudioPosition.Interval = 1000
        '
        'KeyPresstimer
        '
        Me.KeyPresstimer.Interval = 50
        '
        'MouseHideTimer
        '
        Me.MouseHideTimer.Interval = 2000
        '
        'Scroller
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1269, 454)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Scroller"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LyricsTextScroller"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
