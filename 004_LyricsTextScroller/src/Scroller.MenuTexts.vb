Imports System.IO
Imports System.Drawing.Printing
Imports System.Threading
Imports System.ComponentModel
Imports System.Management

Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Mnu table and MsgEnd for the language named in MenuTaal, then copies those texts
    ''' onto the menu items and sets the window title from Instrument. It writes to menu controls,
    ''' so it can only run once they exist. Mnu must hold at least 165 entries, because 164 is the
    ''' highest index written here; indexes 0 and 1 are never set. MenuTaal, Instrument and
    ''' GeneralSpeed are read only at call time, so run this again after any of them changes.
    ''' </summary>
    Private Sub TaalInstellen()
        ' The four language checks are separate If blocks, each comparing MenuTaal against one
        ' exact name, including the accented "Français". If MenuTaal matches none of them, no
        ' block runs and Mnu and MsgEnd keep what they already held. The captions below are then
        ' filled from those existing entries. Every index must mean the same text in all four
        ' blocks, because the captions below use fixed indexes. A new text therefore needs the
        ' same index added to every block.
        If MenuTaal = "Nederlands" Then
            ' ChrW(160) is the non-breaking space. Joining the words with it keeps the end marker
            ' together as one run that does not wrap between words.
            MsgEnd = "Einde" + (ChrW(160)) + "lyric"
            ' Index 2 labels BestandToolStripMenuItem. Indexes 2 to 34 are mostly short captions.
            ' Several of them feed more than one menu item in the caption section further down, so
            ' a change here can show in more than one place.
            Mnu(2) = "Bestand"
            ' Indexes 3, 4 and 5 label OpenenToolStripMenuItem, SluitenToolStripMenuItem and
            ' ProgrammaAfsluitenToolStripMenuItem. They are assigned together near the end of the
            ' caption section, after the File menu heading.
            Mnu(3) = "Openen"
            Mnu(4) = "Sluiten"
            Mnu(5) = "LyricsTextScroller afsluiten"
            ' Index 6 labels ZoekenToolStripMenuItem only. Index 7 labels HelpToolStripMenuItem,
            ' and index 8 labels VersieToolStripMenuItem1.
            Mnu(6) = "Zoeken"
            Mnu(7) = "Help"
            Mnu(8) = "Versie"
            ' Index 9 is read twice: by InstellingenToolStripMenuItem and by
            ' AndereToolStripMenuItem. Renaming this entry therefore renames both menus at once.
            Mnu(9) = "Instellingen"
            ' Index 10 labels KleurenToolStripMenuItem, the heading above the colour items.
            Mnu(10) = "Kleuren"
            ' Index 11 is read by three captions: KleurAchtergroundToolStripMenuItem,
            ' AchtergrondToolStripMenuItem and AchtergrondEndToolStripMenuItem. All three always
            ' read alike.
            Mnu(11) = "AchtergrondKleur"
            ' Index 12 is read by three captions as well: KleurVoorgroundToolStripMenuItem,
            ' TekstToolStripMenuItem and VoorgroundWaarschuwingToolStripMenuItem. The last one
            ' therefore reads the same as the plain text-colour item.
            Mnu(12) = "TekstKleur"
            Mnu(13) = "Waarschuwing"
            ' Index 13 labels WaarschuwingToolStripMenuItem and nothing else.
            Mnu(14) = "TekstKleur waarschuwingsteken"
            ' Index 14 is filled in every language block, but no caption in this method reads it.
            Mnu(15) = "Standaardkleuren opnieuw instellen"
            ' Index 15 labels StandaardkleurenToolStripMenuItem.
            Mnu(16) = "Lettertype"
            ' Index 16 is read six times. FontInstellenToolStripMenuItem takes it unchanged, and
            ' the five LettertypeN items take it with a space and a digit appended. In Dutch that
            ' gives "Lettertype 5" down to "Lettertype 1".
            Mnu(17) = "Taal"
            ' Index 17 labels TaalToolStripMenuItem, and index 18 labels
            ' AltijdOpDeVoorgrondToolStripMenuItem. The Aan1 and Uit1 pair under that item uses 71
            ' and 20.
            Mnu(18) = "LyricsTextScroller altijd op voorgrond"
            Mnu(19) = "Start timer"
            ' Index 19 is read by exactly one caption, AanToolStripMenuItem.
            Mnu(20) = "Uit"
            ' Index 20 is the most widely read entry. Ten items named Uit or Off take it:
            ' UitToolStripMenuItem and Uit1 to Uit7, plus OffToolStripMenuItem and
            ' OffToolStripMenuItem1. Its partner, index 71, is read by eight items.
            Mnu(21) = "Open lyric"
            ' Index 21 is only stored. The open command's caption comes from index 3 instead.
            Mnu(22) = "Editor"
            ' Index 22 labels EditorToolStripMenuItem, and index 23 labels
            ' BrowserToolStripMenuItem.
            Mnu(23) = "Browser"
            Mnu(24) = "Vertraagde start"
            ' Indexes 24 to 27 form the delayed-start group. They go to
            ' VertraagdeStartToolStripMenuItem, BijOpenenVanEenLyricToolStripMenuItem,
            ' BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem and
            ' SecondenToolStripMenuItem, in that order.
            Mnu(25) = "Bij openen van een lyric"
            Mnu(26) = "Bij drukken op het pedaal of toets"
            Mnu(27) = "Seconden"
            Mnu(28) = "Tempo"
            ' Index 28 labels TempoToolStripMenuItem, and index 29 labels
            ' VerwijderMetronoomdataVanDitBestandToolStripMenuItem.
            Mnu(29) = "Verwijder de metronoomdata van dit bestand"
            Mnu(30) = "getransponeerd"
            ' Index 30 is only stored; no caption here reads it.
            Mnu(31) = "Nieuw tempo voor deze lyric instellen"
            ' Index 31 labels NieuwTempoVoorDezeLyricInstellenToolStripMenuItem, and index 32
            ' labels PlayToolStripMenuItem.
            Mnu(32) = "Play"
            ' Index 33 labels FadeOutSpeedToolStripMenuItem, which is the first caption assigned
            ' after KeyboardToolStripMenuItem.
            Mnu(33) = "Fade out snelheid"
            ' Index 34 labels no menu item. It becomes FadeMsgEnd with one ordinary space on each
            ' side, so the 10-character English "Fading out" ends up as a 12-character string.
            Mnu(34) = "Fading out"
            ' The entries from here up to index 66 are mostly message texts. Of 35 to 66, only 45,
            ' 46 and 48 are placed on menus by this method; the rest are only stored in Mnu.
            Mnu(35) = "Foutieve inhoud gevonden in de lyric of het bestand is enkel tekst!"
            Mnu(36) = "De editor starten?"
            Mnu(37) = "LyricsEditor.exe niet gevonden"
            Mnu(38) = "Geen Lyric-bestand geopend"
            Mnu(39) = "Kan het tempo niet opslaan"
            Mnu(40) = "Geef relatieve snelheid in %"
            Mnu(41) = "Snelheid"
            Mnu(42) = "Opgegeven snelheid ligt buiten het bereik"
            Mnu(43) = "Ongeldig bestand"
            Mnu(44) = "LyricsTextScroller-help niet gevonden"
            ' Index 45 labels VerbergenToolStripMenuItem.
            Mnu(45) = "Verbergen"
            ' Index 46 is read by three captions: DefaultColorToolStripMenuItem,
            ' StandaardKleurToolStripMenuItem and StandaardKleurToolStripMenuItem1.
            Mnu(46) = "Standaard kleur"
            Mnu(47) = "Open Audio-bestand"
            ' Index 48 labels Mp3bestandOntkoppelen, which is assigned among the File menu
            ' captions.
            Mnu(48) = "Audio-bestand van deze lyric ontkoppelen"
            Mnu(49) = "Het bestand controleren met LyricsEditor?"
            Mnu(50) = "Geef de maat voor het lettertype"
            Mnu(51) = "Waarde ligt buiten het bereik"
            ' A non-breaking space between "Minimum" and "=" keeps the two together on one line if
            ' the message wraps.
            Mnu(52) = "Minimum" + (ChrW(160)) + "= 14 Maximum = 28"
            Mnu(53) = "Deze lijn is te lang of het lettertype te groot om op het scherm te passen"
            Mnu(54) = "Bestandsextentie is geen .lyr."
            Mnu(55) = "Er is reeds een licentie gevonden"
            Mnu(56) = "Wil je een andere licentie invoeren?"
            Mnu(57) = "Niet geregistreerd"
            Mnu(58) = "Geregistreerd aan"
            Mnu(59) = "LanguageFolder niet gevonden, installeer LyricsTextScroller opnieuw"
            Mnu(60) = "Open taalbestand"
            Mnu(61) = "Alle instellingen worden aangepast naar standaard instellingen"
            Mnu(62) = "Doorgaan?"
            Mnu(63) = "De bestandextentie is geen  .Lng"
            Mnu(64) = "Programma wordt afgesloten, Bij volgende start van LyricsTextScroller worden de default-instelingen van kracht"
            ' The limits 25 and 250 here, like 14 and 28 in Mnu(52), are plain text. This method
            ' checks no value against them, so changing the text does not change any range.
            Mnu(65) = "Minimum = 25 maximum = 250"
            ' Index 66 is only stored. From 67 onward the entries are mostly captions again,
            ' interleaved with stored-only messages.
            Mnu(66) = "was reeds ontkoppeld"
            ' Indexes 67, 68 and 69 label Mp3OfMidiToolStripMenuItem,
            ' StartenBijOpenenVanEenLyricToolStripMenuItem and
            ' StartenNaDrukOpPedaalToolStripMenuItem. In the caption section they are assigned in
            ' the order 67, 69, 68.
            Mnu(67) = "Wanneer een Mp3 of Midi gekoppeld is"
            Mnu(68) = "Start timer en Audio bij openen van een lyric"
            Mnu(69) = "Start timer en Audio bij druk op pedaal of toets"
            ' Indexes 70 and 72 are only stored. Index 71 between them labels the eight Aan and On
            ' items.
            Mnu(70) = "Reset"
            Mnu(71) = "Aan"
            Mnu(72) = "ReStart"
            ' Index 73 labels OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem. Index
            ' 74 labels the item whose name begins with IndienGeenMp3OfMidi, and index 75 labels
            ' StartScrollerToolStripMenuItem.
            Mnu(73) = "Onmiddelijk scrollen na drukken op pedaal of toets"
            Mnu(74) = "Indien geen Audio-bestand gekoppeld onmiddelijk scrollen na drukken op pedaal of toets"
            Mnu(75) = "Start / Stop"
            ' Index 76 labels MaatToolStripMenuItem. The chord-picture size item,
            ' MaatToolStripMenuItem1, takes index 85 instead.
            Mnu(76) = "Maat"
            ' Indexes 77 and 78 are each read by five items. The Cursief and Normaal pairs carry
            ' no suffix or the suffixes 1, 2, 4 and 5.
            Mnu(77) = "Cursief"
            Mnu(78) = "Normaal"
            ' Index 79 labels SelecteerGeopendBestandInDeBrowserToolStripMenuItem.
            Mnu(79) = "Selecteer laatst geopend bestand ook in de browser"
            ' Index 80 is read by two captions, KeyChangeToolStripMenuItem and
            ' KeyChanToolStripMenuItem.
            Mnu(80) = "Transponeren"
            ' Index 81 is read by ColorToolStripMenuItem, AnderToolStripMenuItem and
            ' KleurInstellenToolStripMenuItem. Index 82 labels OtherToolStripMenuItem1 only.
            Mnu(81) = "Kleur instellen"
            Mnu(82) = "Andere"
            ' Index 83 is only stored.
            Mnu(83) = "niet gevonden"
            ' Index 84 labels ZelfdeAlsHoofdschermToolStripMenuItem, and index 85 labels
            ' MaatToolStripMenuItem1.
            Mnu(84) = "Zelfde als hoofdscherm"
            Mnu(85) = "Akkoorden beeldhoogte"
            ' Index 86 labels AfbeeldingenToolStripMenuItem, and index 87 labels
            ' ChordPictureMakerToolStripMenuItem. The text at index 88 repeats the words of index
            ' 87, so the two should be kept in step when either is edited.
            Mnu(86) = "Afbeeldingen"
            Mnu(87) = "Akkoordafbeelding maken"
            ' This text holds a line break, so it shows on two lines. The run of spaces after
            ' "klik op" sets off the menu name that follows it.
            Mnu(88) = "Geen afbeeldingen beschikbaar" + ControlChars.NewLine + "klik op     Akkoordafbeelding maken of importeer afbeeldingen"
            ' Indexes 89 and 90 are only stored. Index 91 labels
            ' AfbeeldingenImporterenToolStripMenuItem, and index 92 labels
            ' AfbeeldingenExporterenToolStripMenuItem.
            Mnu(89) = "Bestand bestaat reeds, overschrijven?"
            Mnu(90) = "Afbeeldingen geëxporteerd naar"
            Mnu(91) = "Afbeeldingen importeren"
            Mnu(92) = "Afbeeldingen exporteren"
            Mnu(93) = "Afbeeldingen exporteren naar"
            Mnu(94) = "Er zijn geen afbeeldingen beschikbaar"
            ' Index 95 is the only entry from 93 to 97 that reaches a caption:
            ' InstellingBehoudenToolStripMenuItem takes it.
            Mnu(95) = "Alle bestanden"
            Mnu(96) = "Afbeeldingen importeren als akkoorden voor"
            Mnu(97) = "Bestand in gebruik"
            ' Index 98 labels BestandOpslaanToolStripMenuItem.
            Mnu(98) = "Bestand opslaan als"
            Mnu(99) = "Er werden verbonden akkoorden gevonden in het getransponeerde bestand"
            ' Indexes 100, 101 and 102 label WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem,
            ' KleurAkkoordenToolStripMenuItem and KleurAchtergrondAfbeeldingenToolStripMenuItem.
            ' The Aan4 and Uit4 pair sits beside them.
            Mnu(100) = "Waarschuwing voor verbonden akkoorden"
            Mnu(101) = "Kleur van akkoorden"
            Mnu(102) = "Kleur achtergrond afbeeldingen"
            ' Index 103 is only stored. AddTimeToolStripMenuItem takes the longer text at index
            ' 104.
            Mnu(103) = "Toevoegen of aftellen"
            Mnu(104) = "Extra seconden toevoegen of aftellen van de vertraagde start"
            Mnu(105) = "Alle bestaande bestanden overslaan?"
            Mnu(106) = "Titel te lang voor het lettertype"
            Mnu(107) = "De maat van het lettertype wordt gereduceerd"
            ' Index 108 labels OpgeslagenAfbeeldingenToolStripMenuItem. The next entry, 109,
            ' labels StopToolStripMenuItem1, and 110 is only stored.
            Mnu(108) = "Opgeslagen afbeeldingen"
            Mnu(109) = "Reset lyric"
            Mnu(110) = "Geef de waarde voor het transponeren"
            ' Index 111 is the only entry combined with a live value. The caption appends " =   "
            ' and the current GeneralSpeed to it.
            Mnu(111) = "Algemene scrollsnelheid in %"
            ' Indexes 112 to 114 label the second, third and fourth text-colour items. They are
            ' assigned in reverse order, 114 first, which has no effect on the result.
            Mnu(112) = "Tweede tekstkleur"
            Mnu(113) = "Derde tekstkleur"
            Mnu(114) = "Vierde tekstkleur"
            ' Indexes 115 to 122 each label one instrument item. Index 117 goes to
            ' Banjo4StringToolStripMenuItem, and index 116 goes to Banjo5StringToolStripMenuItem.
            Mnu(115) = "Gitaar"
            Mnu(116) = "Banjo (5-Snarig)"
            Mnu(117) = "Banjo"
            Mnu(118) = "Ukelele"
            Mnu(119) = "Mandoline"
            ' Index 120 labels InstrumentToolStripMenuItem.
            Mnu(120) = "Instrument"
            Mnu(121) = "Bouzouki"
            Mnu(122) = "Mandola"
            ' Index 123 labels InstellingeWissenToolStripMenuItem.
            Mnu(123) = "Enkel het geopende bestand transponeren"
            ' Indexes 124 to 126 label OpenVolgendeToolStripMenuItem, OpenVorigeToolStripMenuItem
            ' and OpenWillekeurigLyricToolStripMenuItem.
            Mnu(124) = "Open volgende lyric"
            Mnu(125) = "Open vorige lyric"
            Mnu(126) = "Open willekeurige lyric"
            ' Index 127 labels EindmarkeringToolStripMenuItem. The end-marker text itself is
            ' MsgEnd, which is set separately at the top of each block.
            Mnu(127) = "Einde lyric"
            Mnu(128) = "De bestandsnaam bevat ongeldige tekens"
            ' Index 129 labels AfspeelsnelheidToolStripMenuItem. Index 130 is only stored, and
            ' index 131 labels MetronoomToolStripMenuItem1.
            Mnu(129) = "Audio afspeelsnelheid"
            Mnu(130) = "Drumsnelheid"
            Mnu(131) = "Metronoom"
            ' Index 132 labels ToolStripMenuItem1. Its generic name leaves this index as the only
            ' link between that item and its text. Indexes 133 to 135 label the three repeat items
            ' that follow it.
            Mnu(132) = "Herhalen"
            Mnu(133) = "Door audio scrollen en begin en eindpunt vastleggen"
            Mnu(134) = "Stop herhalen"
            Mnu(135) = "Pauze tussen herhaling instellen"
            ' Indexes 136 to 140 are only stored.
            Mnu(136) = "Startpunt opgeslagen"
            Mnu(137) = "Eindpunt opgeslagen"
            Mnu(138) = "Er is een akkoordenlijn met te veel spaties gevonden"
            Mnu(139) = "Deze lijn kan niet gesplitst worden en wordt niet correct weergegeven"
            Mnu(140) = "Reduceer de maat van de tekst of wis een aantal spaties"
            ' Index 141 labels SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem, and
            ' index 142 labels HuidigTempoOpslaanToolStripMenuItem.
            Mnu(141) = "Snelheidscorrectie terwijl scrollen wordt gepauzeerd of versneld"
            Mnu(142) = "Huidig tempo opslaan"
            ' Indexes 143 and 144 are only stored.
            Mnu(143) = "Er zijn meer dan 25 akkoordafbeeldingen gevonden"
            Mnu(144) = "Maximaal 25 afbeeldingen kunnen worden weergegeven"
            ' Index 145 feeds the Keyboard menu item in every language. The same word is also
            ' hard-coded in the Keyboard title case.
            Mnu(145) = "Keyboard"
            ' Index 146 labels KruisAkkoordenCorrectieToolStripMenuItem. Index 147 is read twice:
            ' by TextOnlyToolStripMenuItem and by the "TextOnly" title case.
            Mnu(146) = "Vervang ongewone # akkoorden door b akkoorden"
            Mnu(147) = "Enkel tekst"
            ' Indexes 148 to 150 are only stored. Index 151 labels DefaultFolderToolStripMenuItem,
            ' and index 152 labels SelectFolderToolStripMenuItem.
            Mnu(148) = "Proberen te starten in de modus Enkel tekst"
            Mnu(149) = "Afbeeldingenmap is succesvol verplaatst naar"
            Mnu(150) = "Afbeeldingenmap naar andere locatie verplaatsen?"
            Mnu(151) = "Standaardmap"
            Mnu(152) = "Selecteer een map"
            ' Indexes 153 to 155 are only stored.
            Mnu(153) = "Wil je de afbeeldingsmap verplaatsen naar"
            Mnu(154) = "Het wijzigen van de map met afbeeldingen is gestopt"
            Mnu(155) = "Verwerken akkoorden voor"
            ' Indexes 156 to 160 (yes, no, all, none, cancel) are only stored in Mnu; no caption
            ' in this method takes them.
            Mnu(156) = "Ja"
            Mnu(157) = "Nee"
            Mnu(158) = "Alles"
            Mnu(159) = "Geen"
            Mnu(160) = "Anuleren"
            ' Index 161 labels PictureFolderToolStripMenuItem. Indexes 162 and 163 after it are
            ' only stored.
            Mnu(161) = "Afbeeldingenmap"
            Mnu(162) = "De geselecteerde map wordt gebruikt door LyricsTextScroller"
            Mnu(163) = "Afbeeldingenmap op standaarlocatie instellen?"
            ' Index 164 labels VerbergCursorToolStripMenuItem and is also the highest index any
            ' caption here reads.
            Mnu(164) = "Verberg cursor"
        End If
        ' The English block writes every index from 2 to 164 exactly once, as each of the other
        ' blocks does. A language with a missing entry would keep whatever Mnu held at that index
        ' before the call.
        If MenuTaal = "English" Then
            ' The three words are joined by two non-breaking spaces, so the whole marker stays on
            ' one line.
            MsgEnd = "End" + (ChrW(160)) + "of" + (ChrW(160)) + "Lyric"
            Mnu(2) = "File"
            Mnu(3) = "Open"
            Mnu(4) = "Close"
            Mnu(5) = "Exit LyricsTextScroller"
            Mnu(6) = "Search"
            Mnu(7) = "Help"
            Mnu(8) = "Version"
            Mnu(9) = "Settings"
            Mnu(10) = "Colors"
            Mnu(11) = "Backcolor"
            Mnu(12) = "Textcolor"
            Mnu(13) = "Alert"
            Mnu(14) = "Alert TextColor"
            Mnu(15) = "Reset to the fefault colors"
            Mnu(16) = "Font"
            Mnu(17) = "Language"
            Mnu(18) = "LyricsTextScroller always on top"
            Mnu(19) = "Start timer"
            Mnu(20) = "Off"
            Mnu(21) = "Open Lyric"
            Mnu(22) = "Editor"
            Mnu(23) = "Browser"
            Mnu(24) = "Delayed start"
            Mnu(25) = "When a lyric is being opened"
            Mnu(26) = "When pedal or key is pressed"
            Mnu(27) = "Seconds"
            Mnu(28) = "Tempo"
            Mnu(29) = "Remove the metronome data from this file"
            Mnu(30) = "transponed"
            Mnu(31) = "Set new tempo for this lyric"
            Mnu(32) = "Play"
            Mnu(33) = "Fade out speed"
            Mnu(34) = "Fading out"
            Mnu(35) = "There is an error found in this lyric or it is a text only file!"
            Mnu(36) = "Start the Editor?"
            Mnu(37) = "LyricsEditor.exe not found?"
            Mnu(38) = "No lyric has been opened"
            Mnu(39) = "Tempo cannot be saved"
            Mnu(40) = "Type the speed in %"
            Mnu(41) = "Speed"
            Mnu(42) = "The given speed is out of range"
            Mnu(43) = "Invalid file"
            Mnu(44) = "LyricsTextScroller-help not found"
            Mnu(45) = "Hidden"
            Mnu(46) = "Default color"
            Mnu(47) = "Open Audio File"
            Mnu(48) = "Delete the link to the Audio file"
            Mnu(49) = "Check the file with LyricsEditor?"
            Mnu(50) = "Type te new font size"
            Mnu(51) = "Size out of reach"
            ' Here, and in the French and German blocks, index 52 uses ordinary spaces throughout.
            ' Only the Dutch text joins "Minimum" to "=" with a non-breaking space.
            Mnu(52) = "MinimumSize = 14 Maximum = 28"
            Mnu(53) = "This line is too long or the fontsize too big to fit on the screen"
            Mnu(54) = "The file-extention is not .lyr"
            Mnu(55) = "The program is already licensed"
            Mnu(56) = "Do you want to inport another license?"
            Mnu(57) = "Not registered"
            Mnu(58) = "Registered to"
            Mnu(59) = "No Language folder found, please reinstall LyricsTextScroller"
            Mnu(60) = "Open languagefile"
            Mnu(61) = "All setting will be restored to the standard settings"
            Mnu(62) = "Are you sure?"
            Mnu(63) = "The File-extention must be  .Lng"
            Mnu(64) = "Program wil be closed, at next LyricsTextScroller-start the defaultsettings are set"
            ' Index 65 holds the same text in all four languages.
            Mnu(65) = "Minimum = 25 maximum = 250"
            Mnu(66) = "has already been unlinked"
            Mnu(67) = "When an Audio file is linked"
            Mnu(68) = "Start timer and audio when a lyric is opened"
            Mnu(69) = "When pedal or key is pressed"
            Mnu(70) = "Reset"
            Mnu(71) = "On"
            Mnu(72) = "ReStart"
            Mnu(73) = "Scroll immediately after pressing the pedal or a key"
            Mnu(74) = "If no Audio Scroll immediately after pressing the pedal or a key"
            Mnu(75) = "Start / Stop"
            Mnu(76) = "FontSize"
            Mnu(77) = "Italic"
            Mnu(78) = "Normal"
            Mnu(79) = "Select last opened file also in the browser"
            Mnu(80) = "Transpose"
            Mnu(81) = "Set color"
            Mnu(82) = "Other"
            Mnu(83) = "not found"
            Mnu(84) = "Same as the main screen"
            Mnu(85) = "Chords picture height"
            Mnu(86) = "Chord pictures"
            Mnu(87) = "Make a chord picture"
            ' Same layout as the other languages: two lines, with extra spaces setting off the
            ' quoted menu name.
            Mnu(88) = "No images available" + ControlChars.NewLine + "Click     Make a chord picture or import pictures"
            Mnu(89) = "File already exists, overwrite?"
            Mnu(90) = "Images exported to"
            Mnu(91) = "Import images"
            Mnu(92) = "Export images"
            Mnu(93) = "Export images to"
            Mnu(94) = "There are no images available"
            Mnu(95) = "All files"
            Mnu(96) = "Import the pictures as chords for"
            Mnu(97) = "File in use"
            Mnu(98) = "Save file as"
            Mnu(99) = "Connected chords were found in the transposed file"
            Mnu(100) = "Warning for connected chords"
            Mnu(101) = "Chords color"
            Mnu(102) = "Background color pictures"
            Mnu(103) = "Add or subtract"
            Mnu(104) = "Add or subtract some time from the delayed time"
            Mnu(105) = "Skip all existing files?"
            Mnu(106) = "Title too long for the used font size"
            Mnu(107) = "The size of the font is reduced"
            Mnu(108) = "Saved pictures"
            Mnu(109) = "Reset lyric"
            Mnu(110) = "Enter the value for the key change"
            Mnu(111) = "General scrolling speed in %"
            Mnu(112) = "Second text color"
            Mnu(113) = "Third text color"
            Mnu(114) = "Fourth text color"
            ' Keep these instrument names short enough to read in the window title, because the
            ' title shows them after "LyricsTextScroller - ".
            Mnu(115) = "Guitar"
            ' With Instrument set to "Banjo_5-Str", English gives the title "LyricsTextScroller -
            ' Banjo (5-Strings)".
            Mnu(116) = "Banjo (5-Strings)"
            Mnu(117) = "Banjo"
            Mnu(118) = "Ukulele"
            Mnu(119) = "Mandolin"
            Mnu(120) = "Instrument"
            Mnu(121) = "Bouzouki"
            Mnu(122) = "Mandola"
            Mnu(123) = "Transpose only the opened file"
            Mnu(124) = "Open next lyric"
            Mnu(125) = "Open previous lyric"
            Mnu(126) = "Open random lyric"
            Mnu(127) = "End of lyric"
            Mnu(128) = "File name contains invalid characters"
            Mnu(129) = "Audio playback speed"
            Mnu(130) = "Drum Speed"
            Mnu(131) = "Metronome"
            Mnu(132) = "Repeat"
            Mnu(133) = "Scroll audio and set start and end point"
            Mnu(134) = "Stop repeating"
            Mnu(135) = "Set the pause in between"
            Mnu(136) = "Start point set"
            Mnu(137) = "End point set"
            Mnu(138) = "A chord line containing too many spaces is found"
            Mnu(139) = "This line can't be splitted and wil not be shown correctly"
            Mnu(140) = "Reduce the font size or delete some spaces into the line of chords"
            Mnu(141) = "Speed correction while scrolling is paused or accelerated"
            Mnu(142) = "Save current tempo"
            Mnu(143) = "More than 25 chord pictures are found"
            Mnu(144) = "Maximum 25 images can be displayed"
            ' In English, Dutch and German, index 145 is the word "Keyboard", the same word the
            ' Keyboard title case uses.
            Mnu(145) = "Keyboard"
            Mnu(146) = "Replace unusual # chords by b chords"
            Mnu(147) = "Text only"
            Mnu(148) = "Trying to start in Text only mode"
            Mnu(149) = "Picture folder succesfull moved to"
            Mnu(150) = "Change picture folder to other location?"
            Mnu(151) = "Default folder"
            Mnu(152) = "Select a folder"
            Mnu(153) = "Do you want to change the picture folder to"
            Mnu(154) = "Changing picture folder has been stopped"
            Mnu(155) = "Processing chords of"
            Mnu(156) = "Yes"
            Mnu(157) = "No"
            Mnu(158) = "All"
            Mnu(159) = "None"
            Mnu(160) = "Cancel"
            Mnu(161) = "Picture folder"
            Mnu(162) = "The selected folder is used by LyricsTextScroller"
            Mnu(163) = "Set image map to default location?"
            Mnu(164) = "Hide cursor"
        End If
        If MenuTaal = "Français" Then
            ' This marker is 12 characters long before padding and 14 after, the same length as
            ' the English one.
            MsgEnd = "Fin" + (ChrW(160)) + "du" + (ChrW(160)) + "lyric"
            Mnu(2) = "Fichier"
            Mnu(3) = "Ouvrir"
            Mnu(4) = "Fermer le Lyric"
            Mnu(5) = "Quitter LyricsTextScroller"
            Mnu(6) = "Chercher"
            Mnu(7) = "Aide"
            Mnu(8) = "Version"
            Mnu(9) = "Preferences"
            Mnu(10) = "Couleurs"
            Mnu(11) = "Fond"
            Mnu(12) = "Texte"
            Mnu(13) = "Prévenir"
            Mnu(14) = "Fonte du prevenir"
            Mnu(15) = "Réinitialiser les couleurs standard"
            Mnu(16) = "Police"
            Mnu(17) = "Langue"
            Mnu(18) = "LyricsTextScroller toujours sur le dessus"
            Mnu(19) = "Commencez la minuterie"
            Mnu(20) = "Désactiver"
            Mnu(21) = "Sélectionner un fichier lyric"
            Mnu(22) = "Éditeur"
            Mnu(23) = "Browser"
            Mnu(24) = "Retard de démarrage"
            Mnu(25) = "Lors de l'ouverture d'un lyric"
            Mnu(26) = "Lorsque la pédale ou touche est enfoncé"
            Mnu(27) = "Secondes"
            Mnu(28) = "Rythme"
            Mnu(29) = "Retirer les données métronome de ce fichier"
            Mnu(30) = "transposée"
            Mnu(31) = "Nouveau rythme défini pour cette lyric"
            Mnu(32) = "Play"
            Mnu(33) = "Fade out vitesse"
            Mnu(34) = "Fade out"
            Mnu(35) = "Contenu incorrectes trouvées dans lyric que ce soit un seul fichier texte!"
            Mnu(36) = "Démarrage de l'éditeur?"
            Mnu(37) = "LyricsEditor.exe introuvable"
            Mnu(38) = "Aucun Lyric-fichier ouvert"
            Mnu(39) = "Ne pas enregistrer le rythme"
            Mnu(40) = "Spécifiez vitesse relative en %"
            Mnu(41) = "Vitesse"
            Mnu(42) = "Vitesse spécifiée est hors plage"
            Mnu(43) = "Fichier non valide"
            Mnu(44) = "LyricsTextScroller-help introuvable"
            Mnu(45) = "Caché"
            Mnu(46) = "Couleur par défaut"
            Mnu(47) = "Ouvrir audiofile"
            Mnu(48) = "Supprimer le lien vers le fichier audio"
            Mnu(49) = "Vérifiez le fichier avec LyricsEditor?"
            Mnu(50) = "Indiquez la taille de la police"
            Mnu(51) = "La valeur n'est pas correcte"
            Mnu(52) = "Minimum = 14 Maximum = 28"
            Mnu(53) = "Cette ligne est trop longue ou  la taille de la police est trop gros pour tenir sur l'écrane"
            Mnu(54) = "Fileextention est pas lyr"
            Mnu(55) = "Il y a déjà trouvé une licence"
            Mnu(56) = "Vous souhaitez entrer un autre licence?"
            Mnu(57) = "Non enregistré"
            Mnu(58) = "Enregistré à"
            Mnu(59) = "Dossier Languages introuvable, installer à nouveau LyricsTextScroller"
            Mnu(60) = "Ouvrir fichier de langue"
            Mnu(61) = "Tous les paramètres seront restaurées sur les paramètres par défaut"
            Mnu(62) = "Continuer?"
            Mnu(63) = "Fileextention est pas Lng"
            Mnu(64) = "Programme sera terminé, à la suite du démarrage LyricsTextScroller est avec les paramètres par défaut"
            Mnu(65) = "Minimum = 25 maximum = 250"
            Mnu(66) = "avait déjà été décroché"
            Mnu(67) = "Quand un fichier mp3 ou midi liée"
            Mnu(68) = "Lancement d'une temporisation et Mp3 / Midi lorsqu'un lyrique est ouvert"
            Mnu(69) = "Lancement d'une temporisation et MP3 / Midi lorsque la pédale ou la touche est pressée"
            Mnu(70) = "Reset"
            Mnu(71) = "Activer"
            Mnu(72) = "ReStart"
            Mnu(73) = "Faites défiler juste après appuyer sur la pédale ou une touche"
            Mnu(74) = "Si aucun Audio Démarrer immédiatement après avoir appuyé sur la pédale ou une touche"
            Mnu(75) = "Démarrer / Arrêter"
            Mnu(76) = "Taille de police"
            Mnu(77) = "Police italique"
            Mnu(78) = "Normal"
            Mnu(79) = "Dernier dossier ouvert choisi aussi dans le navigateur"
            Mnu(80) = "Transposer"
            Mnu(81) = "Définition de la couleur"
            Mnu(82) = "Autre"
            Mnu(83) = "introuvable"
            Mnu(84) = "Même que l'écran principal"
            Mnu(85) = "Accords hauteur de l'image"
            Mnu(86) = "Image accords"
            Mnu(87) = "Faire une image de la corde"
            Mnu(88) = "Aucune image disponible" + ControlChars.NewLine + "Cliquez sur    Faire une image de la corde ou importer des images"
            Mnu(89) = "Fichier existe déjà, écraser?"
            Mnu(90) = "Images exportées vers"
            Mnu(91) = "Importation d'images"
            Mnu(92) = "Exportation d'images"
            Mnu(93) = "Importer des images vers"
            Mnu(94) = "Il n'y a pas d'images disponibles"
            Mnu(95) = "Tous les fichiers"
            Mnu(96) = "Importer les photos que les accords pour"
            Mnu(97) = "Déposer dans l'utilisation"
            Mnu(98) = "Enregistrer le fichier comme"
            Mnu(99) = "Connecté accords ont été trouvés après transposer le fichier"
            Mnu(100) = "Avertissement pour les accords connexes"
            Mnu(101) = "Couleur des accords"
            Mnu(102) = "Photo couleur de fond"
            Mnu(103) = "Ajouter ou soustraire"
            Mnu(104) = "Ajouter ou soustraire un certain temps à partir du moment retardé"
            Mnu(105) = "Ignorer tous les fichiers existants?"
            Mnu(106) = "Titel trop long pour la taille de la police utilisée"
            Mnu(107) = "La taille de la police de caractères est réduite"
            Mnu(108) = "Images enregistrées"
            Mnu(109) = "Réinitialiser lyrique"
            Mnu(110) = "Entrez la valeur de la clé de changement"
            Mnu(111) = "Vitesse de défilement général en %"
            Mnu(112) = "Deuxième couleur du texte"
            Mnu(113) = "Troisième couleur du texte"
            Mnu(114) = "Quatrième couleur du texte"
            ' With Instrument set to "Guitar" and French selected, the title becomes
            ' "LyricsTextScroller - Guitare". The case key stays English, but the displayed name
            ' is French.
            Mnu(115) = "Guitare"
            Mnu(116) = "Banjo (5-Cordes)"
            Mnu(117) = "Banjo"
            Mnu(118) = "Ukulélé"
            Mnu(119) = "Mandoline"
            Mnu(120) = "Instrument"
            Mnu(121) = "Bouzouki"
            Mnu(122) = "Mandola"
            Mnu(123) = "Transposer seulement le fichier ouvert"
            Mnu(124) = "Ouvert lyrique prochaine"
            Mnu(125) = "Ouvert lyrique précédente"
            Mnu(126) = "Ouvrir un lyrique aléatoire"
            Mnu(127) = "Fin de lyrique"
            Mnu(128) = "Le nom du fichier contient des caractères non valides"
            Mnu(129) = "Vitesse de lecture audio"
            Mnu(130) = "Vitesse du tambour"
            Mnu(131) = "Métronome"
            Mnu(132) = "Répéter"
            Mnu(133) = "Début audio et réglez défilement et le point final"
            Mnu(134) = "Arrêtez de répéter"
            Mnu(135) = "Réglez la pause entre les deux"
            Mnu(136) = "Point de départ est fixé"
            Mnu(137) = "Point final est fixé"
            Mnu(138) = "Une ligne de corde contenant trop nombreux espaces se trouve"
            Mnu(139) = "Cette ligne ne peut pas être en fente et non wil être affichée correctement"
            Mnu(140) = "Réduire la taille de la police ou de supprimer certains espaces dans la ligne des accords"
            Mnu(141) = "Correction de vitesse pendant le défilement est en pause ou accélérée"
            Mnu(142) = "Enregistrement rythme actuel"
            Mnu(143) = "Plus de 25 images d'accords sont trouvées"
            Mnu(144) = "Maximum 25 images peuvent être affichées"
            ' Only the French block translates index 145. In French, KeyboardToolStripMenuItem
            ' reads "Clavier" while the Keyboard title case still shows "Keyboard".
            Mnu(145) = "Clavier"
            Mnu(146) = "Remplacer les # accords inhabituels par des accords b"
            Mnu(147) = "Seul texte"
            Mnu(148) = "Essayer de commencer en mode Seul texte"
            Mnu(149) = "Dossier d'image succesfull déplacé à"
            Mnu(150) = "Changer le dossier de l'image à un autre endroit?"
            Mnu(151) = "Dossier par défaut"
            Mnu(152) = "Sélectionnez un dossier"
            Mnu(153) = "Voulez-vous changer le dossier d'image en"
            Mnu(154) = "Le changement du dossier d'image a été arrêté"
            Mnu(155) = "Traitement des accords de"
            Mnu(156) = "Oui"
            Mnu(157) = "Non"
            Mnu(158) = "Tous"
            Mnu(159) = "Aucun"
            Mnu(160) = "Annuler"
            Mnu(161) = "Dossier d'images"
            Mnu(162) = "Le dossier sélectionné est utilisé par LyricsTextScroller"
            Mnu(163) = "Définir la carte d'image à l'emplacement par défaut?"
            Mnu(164) = "Cacher le curseur"
        End If
        If MenuTaal = "Deutsch" Then
            ' This marker joins its words with an ordinary space, unlike the other three
            ' languages, so it is the only one that can wrap between its words.
            MsgEnd = "Ende Lyric"
            ' German entries go to the same captions through the same indexes; only the words
            ' differ. After padding, "Ende Lyric" grows from 10 characters to 12.
            Mnu(2) = "Datei"
            Mnu(3) = "Öffnen"
            Mnu(4) = "Schließen"
            Mnu(5) = "Ausfahrt LyricsTextScroller"
            Mnu(6) = "Suche"
            Mnu(7) = "Hilfe"
            Mnu(8) = "Version"
            Mnu(9) = "Einstellungen"
            Mnu(10) = "Farben"
            Mnu(11) = "Hintergrundfarbe"
            Mnu(12) = "TextFarbe"
            Mnu(13) = "Warnung"
            Mnu(14) = "Zurücksetzen auf Standardfarben"
            Mnu(15) = "StandardFarben"
            Mnu(16) = "Text"
            Mnu(17) = "Sprache"
            Mnu(18) = "LyricsTextScroller immer oben"
            Mnu(19) = "Start timer"
            Mnu(20) = "Nicht aktivieren"
            Mnu(21) = "Open lyric"
            Mnu(22) = "Editor"
            Mnu(23) = "Browser"
            Mnu(24) = "Verzögerte start"
            Mnu(25) = "Beim Öffnen einer Lyric"
            Mnu(26) = "Durch drücken des dedals oder schlüssel"
            Mnu(27) = "Sekunden"
            Mnu(28) = "Tempo"
            Mnu(29) = "Entfernen Sie die Metronom-Daten aus dieser Datei"
            Mnu(30) = "transponierte"
            Mnu(31) = "Neue tempo, das für diese lyric"
            Mnu(32) = "Play"
            Mnu(33) = "Ausblenden Geschwindigkeit"
            Mnu(34) = "Ausblenden"
            Mnu(35) = "Falsche Angaben im Lyric ob es sich um eine einzelne Textdatei handelt!"
            Mnu(36) = "Editor starten?"
            Mnu(37) = "LyricsEditor.exe nicht gefunden"
            Mnu(38) = "Keine lyric-datei geöffnet"
            Mnu(39) = "Speichern sie nicht die geschwindigkeit"
            Mnu(40) = "Geben Sie relative geschwindigkeit in %"
            Mnu(41) = "Geschwindigkeit"
            Mnu(42) = "Angegebenen geschwindigkeit liegt außerhalb des zulässigen bereichs"
            Mnu(43) = "Ungültige Datei"
            Mnu(44) = "LyricsTextScroller-help nicht gefunden"
            Mnu(45) = "Versteckt"
            Mnu(46) = "Standardfarbe"
            Mnu(47) = "Öffnen Sie Audio-Datei"
            Mnu(48) = "Löschen Sie den Link zu der Audiodatei"
            Mnu(49) = "Überprüfen Sie die Datei mit LyricsEditor?"
            Mnu(50) = "Geben Sie die größe der schrift"
            Mnu(51) = "Wert liegt außerhalb des zulässigen bereichs"
            Mnu(52) = "Minimum = 14 Maximum = 28"
            Mnu(53) = "Diese Zeile ist zu lang oder die Schriftgröße ist zu groß, um auf dem Bildschirm angezeigt"
            Mnu(54) = "Endet in keine .lyr"
            Mnu(55) = "Es gibt bereits eine lizenz gefunden"
            Mnu(56) = "Sie werden möchten geben Sie eine weitere lizenz?"
            Mnu(57) = "Nicht registriert"
            Mnu(58) = "Registriert für"
            Mnu(59) = "Ordner Languages nicht gefunden, LyricsTextScroller erneut installieren"
            Mnu(60) = "Sprache Datei öffnen"
            Mnu(61) = "Alle die Standard Einstellungen werden zurückgesetzt"
            Mnu(62) = "Sind Sie sicher?"
            Mnu(63) = "Die bestandextentie ist keine .LNG"
            Mnu(64) = "Programm wird beendet, beim nächsten Start von LyricsTextScroller sind die Standardeinstellungen werden verwendet"
            Mnu(65) = "Minimum = 25 maximum = 250"
            Mnu(66) = "bereits ausgehängt"
            Mnu(67) = "Wenn ein Audio-Datei verbunden"
            Mnu(68) = "Timer und Audio starten wenn eine Lyric ist geöffnet"
            Mnu(69) = "Timer und Audio starten wenn das Pedal oder die Taste gedrückt wird"
            Mnu(70) = "Reset"
            Mnu(71) = "Aktivieren"
            Mnu(72) = "ReStart"
            Mnu(73) = "Rolle sofort nach dem Drücken des Pedals oder der Taste"
            Mnu(74) = "Wenn kein Audio Scroll Unmittelbar nach Betätigen des Pedals oder eine Taste"
            Mnu(75) = "Start / Stoppen"
            Mnu(76) = "Schriftgröße"
            Mnu(77) = "Kursive"
            Mnu(78) = "Normal"
            Mnu(79) = "Wählen Sie zuletzt geöffnete Datei auch im Browser vor"
            Mnu(80) = "Transponieren"
            Mnu(81) = "Farbeinstellung"
            Mnu(82) = "Andere"
            Mnu(83) = "nicht gefunden"
            Mnu(84) = "Gleich wie der Hauptbildschirm"
            Mnu(85) = "Akkorde Bildhöhe"
            Mnu(86) = "Bilder"
            Mnu(87) = "Machen Sie einen Akkord Bild"
            Mnu(88) = "Noch keine Bilder vorhanden" + ControlChars.NewLine + "Klicken Sie   Machen Sie einen Akkord Bild oder Bilder importieren"
            Mnu(89) = "Datei existiert bereits, überschreiben?"
            Mnu(90) = "Bilder, die exportiert"
            Mnu(91) = "Importieren von Bildern"
            Mnu(92) = "Exportieren von Bildern"
            Mnu(93) = "Importieren Sie Bilder in"
            Mnu(94) = "Es sind keine Bilder verfügbar"
            Mnu(95) = "Alle Dateien"
            Mnu(96) = "Importieren Sie die Bilder als Akkorde für"
            Mnu(97) = "Datei in Gebrauch"
            Mnu(98) = "Datei speichern unter"
            Mnu(99) = "Bezogene Vereinbarungen nach transponieren der Datei gefunden"
            Mnu(100) = "Warnung für angeschlossene Akkorde"
            Mnu(101) = "Akkorde Farbe"
            Mnu(102) = "Bildhintergrundfarbe"
            Mnu(103) = "Addieren oder subtrahieren"
            Mnu(104) = "Addieren oder subtrahieren einige Zeit von der Verzögerungszeit"
            Mnu(105) = "Überspringen alle vorhandenen Dateien?"
            Mnu(106) = "Titel zu lang für die verwendete Schriftgröße"
            Mnu(107) = "Die Größe der Schrift wird reduziert"
            Mnu(108) = "Gespeicherte Bilder"
            Mnu(109) = "Reset lyric"
            Mnu(110) = "Geben Sie den Wert für die Änderung des Schlüssels"
            Mnu(111) = "Allmän rullning hastighet i %"
            Mnu(112) = "Zweite Textfarbe"
            Mnu(113) = "Dritte Textfarbe"
            Mnu(114) = "Vierten Textfarbe"
            Mnu(115) = "Gitarre"
            Mnu(116) = "Banjo (5-Strings)"
            Mnu(117) = "Banjo"
            Mnu(118) = "Ukulele"
            Mnu(119) = "Mandoline"
            ' Only this block gives index 120 a word other than "Instrument". It changes
            ' InstrumentToolStripMenuItem, not the window title.
            Mnu(120) = "Musikinstrument"
            Mnu(121) = "Bouzouki"
            Mnu(122) = "Mandola"
            Mnu(123) = "Transponierung nur die geöffnete Datei"
            Mnu(124) = "Offene nächsten Lyrik"
            Mnu(125) = "Offene früheren Lyrik"
            Mnu(126) = "Offnen Zufalls Lyrik"
            Mnu(127) = "Ende lyrische"
            Mnu(128) = "Dateiname enthält ungültige Zeichen"
            Mnu(129) = "Audio Wiedergabegeschwindigkeit"
            Mnu(130) = "Trommel-Geschwindigkeit"
            Mnu(131) = "Metronom"
            Mnu(132) = "Wiederholen"
            Mnu(133) = "Blättern Sie Audio- und eingestellt Start- und Endpunkt"
            Mnu(134) = "Stoppen Sie zu wiederholen"
            Mnu(135) = "Stellen Sie die Pause zwischendurch"
            Mnu(136) = "Startpunkt gesetzt wird"
            Mnu(137) = "Endpunkt gesetzt ist"
            Mnu(138) = "Eine Sehnenlinie enthält zu viele Räume gefunden"
            Mnu(139) = "Diese Zeile kann nicht aufgeteilt werden und wil nicht korrekt angezeigt werden"
            Mnu(140) = "Reduzieren Sie die Schriftgröße oder löschen Sie einige Bereiche in der Linie der Akkorde"
            Mnu(141) = "Geschwindigkeitskorrektur beim Scrollen angehalten oder beschleunigt"
            Mnu(142) = "Spar derzeitige Tempo"
            Mnu(143) = "Mehr als 25 Akkordbilder gefunden"
            Mnu(144) = "Maximal 25 Bilder können angezeigt werden"
            Mnu(145) = "Keyboard"
            Mnu(146) = "Ersetzen Sie ungewöhnliche # Akkorde durch b Akkorde"
            Mnu(147) = "Nur Text"
            Mnu(148) = "Versuche, im Nur Text-Modus zu starten"
            Mnu(149) = "Der Bildordner wurde erfolgreich verschoben"
            Mnu(150) = "Bildordner an anderer Stelle ändern?"
            Mnu(151) = "Standardordner"
            Mnu(152) = "Wählen Sie einen Ordner"
            Mnu(153) = "Möchten Sie den Bildordner zu"
            Mnu(154) = "Wechselnde Bilderordner wurde gestoppt"
            Mnu(155) = "Verarbeitung von Akkorden von"
            Mnu(156) = "Ja"
            Mnu(157) = "Nein"
            Mnu(158) = "Alles"
            Mnu(159) = "Keine"
            Mnu(160) = "Abbrechen"
            Mnu(161) = "Bilderordner"
            Mnu(162) = "Der ausgewählte Ordner wird von LyricsTextScroller verwendet"
            Mnu(163) = "Bild-Map auf den Standardspeicherort setzen?"
            Mnu(164) = "Cursor verstecken"
        End If

        ' Puts one non-breaking space on each side of whatever MsgEnd holds at this point. For
        ' example, the English marker grows from 12 characters to 14. The result has exactly one
        ' pair only when a language block has just reassigned MsgEnd. If no block ran, the padding
        ' is added to the previous value.
        MsgEnd = (ChrW(160)) + MsgEnd + (ChrW(160))

        ' From here on, every caption takes a fixed Mnu index. Many items share one index, for
        ' example every on/off pair uses 71 and 20. A change to one of those texts therefore shows
        ' on all the items that use it.
        KeyboardToolStripMenuItem.Text = Mnu(145)

        ' The caption assignments from here down are independent. Each reads one Mnu entry filled
        ' above and writes one Text property, and none reads another caption, so their order has
        ' no effect and a second call simply overwrites the first.
        FadeOutSpeedToolStripMenuItem.Text = Mnu(33)
        AanToolStripMenuItem6.Text = Mnu(71)
        UitToolStripMenuItem6.Text = Mnu(20)

        ' This item takes index 164, the highest one written in the language blocks.
        VerbergCursorToolStripMenuItem.Text = Mnu(164)

        ' The three folder items take 161, 152 and 151. The stored-only folder messages 149, 150
        ' and 153 to 163 are not used here.
        PictureFolderToolStripMenuItem.Text = Mnu(161)
        SelectFolderToolStripMenuItem.Text = Mnu(152)
        DefaultFolderToolStripMenuItem.Text = Mnu(151)

        ' TextOnlyToolStripMenuItem and the "TextOnly" title case both read index 147.
        TextOnlyToolStripMenuItem.Text = Mnu(147)

        AanToolStripMenuItem5.Text = Mnu(71)
        UitToolStripMenuItem5.Text = Mnu(20)
        KruisAkkoordenCorrectieToolStripMenuItem.Text = Mnu(146)

        ' Index 81 also feeds AnderToolStripMenuItem and KleurInstellenToolStripMenuItem. Index 46
        ' also feeds both StandaardKleur items assigned a few lines below.
        ColorToolStripMenuItem.Text = Mnu(81)
        DefaultColorToolStripMenuItem.Text = Mnu(46)

        ' ZoekenToolStripMenuItem takes index 6 and is the only item that does.
        ZoekenToolStripMenuItem.Text = Mnu(6)


        ' GeneralSpeed is written into the caption at call time, so the menu keeps showing the old
        ' number until this method runs again. CStr formats the number with the current culture;
        ' for example, 100 in English gives "General scrolling speed in % =   100".
        AlgemeneSnelheidToolStripMenuItem.Text = Mnu(111) + " =   " + CStr(GeneralSpeed)

        ' Index 45 labels only VerbergenToolStripMenuItem. Index 46, assigned just below, goes to
        ' both StandaardKleur items as well as DefaultColorToolStripMenuItem.
        VerbergenToolStripMenuItem.Text = Mnu(45)
        StandaardKleurToolStripMenuItem.Text = Mnu(46)
        StandaardKleurToolStripMenuItem1.Text = Mnu(46)


        ' The tempo-saving item, the speed-correction item and their On and Off pair take 142,
        ' 141, 71 and 20.
        HuidigTempoOpslaanToolStripMenuItem.Text = Mnu(142)
        SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem.Text = Mnu(141)
        OnToolStripMenuItem.Text = Mnu(71)
        OffToolStripMenuItem1.Text = Mnu(20)


        ' This generically named item takes index 132. The three repeat items after it take 133 to
        ' 135.
        ToolStripMenuItem1.Text = Mnu(132)
        ScrollAudioAndSelectToolStripMenuItem.Text = Mnu(133)
        StopRepeatingToolStripMenuItem.Text = Mnu(134)
        SetPauseInBetweenToolStripMenuItem.Text = Mnu(135)

        ' FadeMsgEnd is padded with ordinary spaces, not with ChrW(160) as MsgEnd is.
        FadeMsgEnd = " " + Mnu(34) + " "
        VerwijderMetronoomdataVanDitBestandToolStripMenuItem.Text = Mnu(29)
        ' AndereToolStripMenuItem takes index 9, the same entry as InstellingenToolStripMenuItem
        ' further down.
        AndereToolStripMenuItem.Text = Mnu(9)
        ' The metronome item takes 131, with the Uit7 and Aan7 pair below it using 20 and 71.
        MetronoomToolStripMenuItem1.Text = Mnu(131)
        UitToolStripMenuItem7.Text = Mnu(20)
        AanToolStripMenuItem7.Text = Mnu(71)
        AfspeelsnelheidToolStripMenuItem.Text = Mnu(129)


        ' Only the menu caption comes from 127. The marker text shown at the end comes from
        ' MsgEnd.
        EindmarkeringToolStripMenuItem.Text = Mnu(127)

        ' The main backcolor item and the end-marker backcolor item share index 11, so they always
        ' read alike.
        AchtergrondToolStripMenuItem.Text = Mnu(11)
        AchtergrondEndToolStripMenuItem.Text = Mnu(11)

        ' TekstToolStripMenuItem shares index 12 with KleurVoorgroundToolStripMenuItem and
        ' VoorgroundWaarschuwingToolStripMenuItem.
        TekstToolStripMenuItem.Text = Mnu(12)

        ' The next, previous and random items take 124, 125 and 126 in that order.
        OpenVolgendeToolStripMenuItem.Text = Mnu(124)
        OpenVorigeToolStripMenuItem.Text = Mnu(125)
        OpenWillekeurigLyricToolStripMenuItem.Text = Mnu(126)

        ' Each instrument item takes one index from 115 to 122. Banjo4StringToolStripMenuItem
        ' takes 117, whose English text is plain "Banjo".
        GitaarToolStripMenuItem.Text = Mnu(115)
        Banjo5StringToolStripMenuItem.Text = Mnu(116)
        Banjo4StringToolStripMenuItem.Text = Mnu(117)
        UkeleleToolStripMenuItem.Text = Mnu(118)
        MandolineToolStripMenuItem.Text = Mnu(119)
        BouzoukiToolStripMenuItem.Text = Mnu(121)
        MandolaToolStripMenuItem.Text = Mnu(122)
        InstrumentToolStripMenuItem.Text = Mnu(120)

        ' These items differ only by the number appended to the translated word. In English this
        ' gives "Font 5" down to "Font 1".
        Lettertype5ToolStripMenuItem.Text = Mnu(16) + " 5"
        Lettertype4ToolStripMenuItem.Text = Mnu(16) + " 4"
        Lettertype3ToolStripMenuItem.Text = Mnu(16) + " 3"
        Lettertype2ToolStripMenuItem.Text = Mnu(16) + " 2"
        Lettertype1ToolStripMenuItem.Text = Mnu(16) + " 1"

        ' StopToolStripMenuItem1 here takes 109. It is a different item from
        ' StopToolStripMenuItem, which is hidden further down.
        VierdeTekstkleurToolStripMenuItem.Text = Mnu(114)
        DerdeTekstkleurToolStripMenuItem.Text = Mnu(113)
        TweedeKleurVoorTToolStripMenuItem.Text = Mnu(112)
        StopToolStripMenuItem1.Text = Mnu(109)
        OpgeslagenAfbeeldingenToolStripMenuItem.Text = Mnu(108)

        ' AddTimeToolStripMenuItem takes the long text at 104; the short text at 103 is only
        ' stored.
        AddTimeToolStripMenuItem.Text = Mnu(104)

        ' The chord colour, picture background and connected-chord warning items take 101, 102 and
        ' 100. The Aan4 and Uit4 pair that follows uses 71 and 20.
        KleurAkkoordenToolStripMenuItem.Text = Mnu(101)
        KleurAchtergrondAfbeeldingenToolStripMenuItem.Text = Mnu(102)
        WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem.Text = Mnu(100)
        AanToolStripMenuItem4.Text = Mnu(71)
        UitToolStripMenuItem4.Text = Mnu(20)
        BestandOpslaanToolStripMenuItem.Text = Mnu(98)

        ' InstellingeWissenToolStripMenuItem takes 123, InstellingBehoudenToolStripMenuItem takes
        ' 95 and KeyChangeToolStripMenuItem takes 80. Index 80 is read again by
        ' KeyChanToolStripMenuItem below.
        InstellingeWissenToolStripMenuItem.Text = Mnu(123)
        InstellingBehoudenToolStripMenuItem.Text = Mnu(95)
        KeyChangeToolStripMenuItem.Text = Mnu(80)


        ' The export and import items take 92 and 91, followed by the Uit3 and Aan3 pair.
        AfbeeldingenExporterenToolStripMenuItem.Text = Mnu(92)
        AfbeeldingenImporterenToolStripMenuItem.Text = Mnu(91)
        UitToolStripMenuItem3.Text = Mnu(20)
        AanToolStripMenuItem3.Text = Mnu(71)
        AfbeeldingenToolStripMenuItem.Text = Mnu(86) ' ChordpicturesmenuItem
        ChordPictureMakerToolStripMenuItem.Text = Mnu(87) 'Chordpicturemakermenuitem
        ' Both chord-picture size captions come from index 85, which names the height of the
        ' picture area.
        MaatToolStripMenuItem1.Text = Mnu(85) 'Maat van de picturebox

        ' These four items take 84, 81, 82 and 20. AnderToolStripMenuItem shares 81 with
        ' ColorToolStripMenuItem and KleurInstellenToolStripMenuItem.
        ZelfdeAlsHoofdschermToolStripMenuItem.Text = Mnu(84)
        AnderToolStripMenuItem.Text = Mnu(81)
        OtherToolStripMenuItem1.Text = Mnu(82)
        OffToolStripMenuItem.Text = Mnu(20)

        ' This group reuses 81, 20, 80, 79, 71 and 20, and ends with MaatToolStripMenuItem on
        ' index 76.
        KleurInstellenToolStripMenuItem.Text = Mnu(81)
        UitToolStripMenuItem2.Text = Mnu(20)
        KeyChanToolStripMenuItem.Text = Mnu(80)
        SelecteerGeopendBestandInDeBrowserToolStripMenuItem.Text = Mnu(79)
        AanToolStripMenuItem2.Text = Mnu(71)
        UitToolStripMenuItem.Text = Mnu(20)
        MaatToolStripMenuItem.Text = Mnu(76)

        ' Five Cursief and Normaal pairs take 77 and 78. Their suffixes are none, 1, 2, 4 and 5,
        ' so a new pair must also be added here by name.
        CursiefToolStripMenuItem.Text = Mnu(77)
        NormaalToolStripMenuItem.Text = Mnu(78)
        CursiefToolStripMenuItem1.Text = Mnu(77)
        NormaalToolStripMenuItem1.Text = Mnu(78)
        CursiefToolStripMenuItem2.Text = Mnu(77)
        NormaalToolStripMenuItem2.Text = Mnu(78)
        CursiefToolStripMenuItem4.Text = Mnu(77)
        NormaalToolStripMenuItem4.Text = Mnu(78)
        CursiefToolStripMenuItem5.Text = Mnu(77)
        NormaalToolStripMenuItem5.Text = Mnu(78)

        ' The start and stop item and the two immediate-scroll items take 75, 74 and 73.
        StartScrollerToolStripMenuItem.Text = Mnu(75)
        IndienGeenMp3OfMidiOnmiddelijkScrollenNaDrukkenOpPedaalOfToetsToolStripMenuItem.Text = Mnu(74)
        OnmiddelijkScrollenInaDrukkenOpPedaalOfToetsToolStripMenuItem.Text = Mnu(73)

        ' The audio-linked heading takes 67. The two audio start options take 69 and 68, in the
        ' order they are assigned here.
        Mp3OfMidiToolStripMenuItem.Text = Mnu(67)
        StartenNaDrukOpPedaalToolStripMenuItem.Text = Mnu(69)
        StartenBijOpenenVanEenLyricToolStripMenuItem.Text = Mnu(68)


        ' The File menu heading and its open, close and exit items take 2 to 5.
        ' Mp3bestandOntkoppelen, placed among them, takes 48.
        BestandToolStripMenuItem.Text = Mnu(2)
        OpenenToolStripMenuItem.Text = Mnu(3)
        SluitenToolStripMenuItem.Text = Mnu(4)
        ProgrammaAfsluitenToolStripMenuItem.Text = Mnu(5)
        Mp3bestandOntkoppelen.Text = Mnu(48)
        HelpToolStripMenuItem.Text = Mnu(7)
        VersieToolStripMenuItem1.Text = Mnu(8)
        InstellingenToolStripMenuItem.Text = Mnu(9)
        KleurenToolStripMenuItem.Text = Mnu(10)
        ' The colour items take 11, 12, 13, 12 and 15. Index 14 is skipped, so
        ' VoorgroundWaarschuwingToolStripMenuItem reads the same as
        ' KleurVoorgroundToolStripMenuItem.
        KleurAchtergroundToolStripMenuItem.Text = Mnu(11)
        KleurVoorgroundToolStripMenuItem.Text = Mnu(12)
        WaarschuwingToolStripMenuItem.Text = Mnu(13)
        VoorgroundWaarschuwingToolStripMenuItem.Text = Mnu(12)
        StandaardkleurenToolStripMenuItem.Text = Mnu(15)
        ' This caption is index 16 with no digit, unlike the five numbered Lettertype items.
        FontInstellenToolStripMenuItem.Text = Mnu(16)
        TaalToolStripMenuItem.Text = Mnu(17)
        AltijdOpDeVoorgrondToolStripMenuItem.Text = Mnu(18)
        ' This Aan1 and Uit1 pair sits with the always-on-top item and takes 71 and 20.
        AanToolStripMenuItem1.Text = Mnu(71)
        UitToolStripMenuItem1.Text = Mnu(20)
        EditorToolStripMenuItem.Text = Mnu(22)
        BrowserToolStripMenuItem.Text = Mnu(23)
        ' The delayed-start item and its three sub-items take 24 to 27 in order.
        VertraagdeStartToolStripMenuItem.Text = Mnu(24)
        BijOpenenVanEenLyricToolStripMenuItem.Text = Mnu(25)
        BijDrukkenOpPedaalOfPijtjestoetsomlaagToolStripMenuItem.Text = Mnu(26)
        SecondenToolStripMenuItem.Text = Mnu(27)
        ' TempoToolStripMenuItem, NieuwTempoVoorDezeLyricInstellenToolStripMenuItem and
        ' PlayToolStripMenuItem take 28, 31 and 32. Index 30 sits between them and is only stored.
        TempoToolStripMenuItem.Text = Mnu(28)
        NieuwTempoVoorDezeLyricInstellenToolStripMenuItem.Text = Mnu(31)
        PlayToolStripMenuItem.Text = Mnu(32)
        ' AanToolStripMenuItem takes index 19 ("Start timer"), not 71 like the other Aan items.
        AanToolStripMenuItem.Text = Mnu(19)

        ' These four lines show and then hide both items. Only the last two assignments decide the
        ' result, so both items are always hidden after this method runs.
        StopToolStripMenuItem.Visible = True
        PauzeToolStripMenuItem.Visible = True
        StopToolStripMenuItem.Visible = False
        PauzeToolStripMenuItem.Visible = False


        ' Instrument holds fixed keys that are never translated; only the displayed name comes
        ' from Mnu. A value must match one of these cases exactly to change the title.
        Select Case Instrument
            ' Indexes 115 to 122 feed both the instrument menu items and this title, so editing
            ' one of those texts changes both places. Index 120 is the menu heading, not an
            ' instrument, and has no case here.
            Case "Guitar"
                ' With English selected this gives "LyricsTextScroller - Guitar"; with Dutch it
                ' gives "LyricsTextScroller - Gitaar".
                Text = "LyricsTextScroller - " + Mnu(115)
            Case "Banjo_5-Str"
                ' This key is "Banjo_5-Str", not the menu text. The title is built from index 116.
                Text = "LyricsTextScroller - " + Mnu(116)
            Case "Banjo"
                ' Select Case compares whole strings. "Banjo" matches only this case, and
                ' "Banjo_5-Str" reaches only the case above.
                Text = "LyricsTextScroller - " + Mnu(117)
            Case "Ukulele"
                Text = "LyricsTextScroller - " + Mnu(118)
            Case "Mandolin"
                Text = "LyricsTextScroller - " + Mnu(119)
            Case "Mandola"
                ' Mandola is listed before Bouzouki with 122 then 121. Because every case value is
                ' distinct, the order of the cases does not change which one runs.
                Text = "LyricsTextScroller - " + Mnu(122)
            Case "Bouzouki"
                Text = "LyricsTextScroller - " + Mnu(121)
            ' This title uses the literal word "Keyboard" rather than Mnu(145), so it stays the
            ' same in every language. KeyboardToolStripMenuItem does take Mnu(145).
            Case "Keyboard"
                Text = "LyricsTextScroller - Keyboard"
            ' Uses the same Mnu(147) text as TextOnlyToolStripMenuItem, so the title and that menu
            ' item always read alike.
            Case "TextOnly"
                Text = "LyricsTextScroller - " + Mnu(147)
            ' Any other Instrument value, including an empty one, leaves the window title
            ' unchanged.
            Case Else
        End Select

    End Sub

End Class
