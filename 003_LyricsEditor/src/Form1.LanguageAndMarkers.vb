' Localizes the editor's menus and labels and implements several line-oriented editing commands on
' RichTextBox1. TaalInstellen fills the shared mnu table with 59 texts, either from one of four
' built-in languages or from a UTF-8 language file, and then copies those texts onto menu items
' and labels. Other code also reads mnu for messages; MargeMaken, for example, shows mnu(54).
' MargeMaken indents lines by one space at a time, up to four. The color marker commands set the
' shared InvoerTeken field and then call KleurmerktekenInvoeren, which rewrites line endings
' through the clipboard and Paste, so those commands overwrite the clipboard.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the texts for menutaal. Any value other than the four built-in names is taken as the
    ''' path of a language file. Slots 0 to 58 mean the same thing in every table, so a language
    ''' file must list its texts in that order.
    ''' </summary>
    Private Sub TaalInstellen()
#Region "menutaal"
        ' Laden becomes True once the marker line has been seen. EmptyLineFound records any empty
        ' text read after the marker.
        Dim Laden As Boolean
        Dim EmptyLineFound As Boolean
        If menutaal <> "Nederlands" And menutaal <> "English" And menutaal <> "Français" And menutaal <> "Deutsch" Then
            ' When the path does not exist, nothing is read and none of the built-in tables below
            ' matches either. The controls then receive whatever mnu already holds.
            If File.Exists(menutaal) Then
                ' lynmbr is a Byte. The loop condition stops it at 59, which keeps it inside both
                ' the Byte range and the mnu slots 0 to 58.
                Dim lynmbr As Byte
                Dim lijn As String
                Dim sr As IO.StreamReader
                ' The language file is always decoded as UTF-8, whatever encoding it was saved in.
                sr = New IO.StreamReader(menutaal, System.Text.UTF8Encoding.UTF8)
                lijn = ""
                lynmbr = 0
                ' Errors between here and On Error GoTo 0 do not stop the loop. Execution
                ' continues with the statement after the one that failed.
                On Error Resume Next
                ' Each pass stores one text. A file with the marker followed by 70 lines fills
                ' mnu(0) to mnu(58) and leaves the rest unread. A file that ends after 30 texts
                ' stops at mnu(29) and leaves slots 30 to 58 unchanged, and this is not reported
                ' as an error.
                While sr.Peek <> -1 And lynmbr < 59
                    ' Runs only until the marker is found. Every line before it, and the marker
                    ' itself, is discarded. UCase makes the match ignore case, so <LyricsEditor>
                    ' also counts. Once Laden is True, this inner loop is skipped on all later
                    ' passes.
                    Do While Laden = False And sr.Peek <> -1
                        lijn = sr.ReadLine
                        If UCase(lijn) = "<LYRICSEDITOR>" Then
                            Laden = True
                        End If
                    Loop
                    ' The first line after the marker becomes mnu(0), the next becomes mnu(1), and
                    ' so on.
                    lijn = sr.ReadLine
                    mnu(lynmbr) = lijn
                    If lijn = "" Then
                        EmptyLineFound = True
                    End If
                    lynmbr = lynmbr + 1
                End While
                On Error GoTo 0
                sr.Close()
                ' A missing marker also ends up here. After the inner loop reaches the end,
                ' ReadLine returns Nothing, which compares equal to "" and sets EmptyLineFound. An
                ' empty line anywhere in the block is treated as an error in the same way.
                If Laden = False Or EmptyLineFound = True Then
                    MsgBox("Error found in " & menutaal, MsgBoxStyle.Critical)
                    ' Falling back to English lets the built-in English table below overwrite
                    ' every slot filled from the faulty file.
                    menutaal = "English"
                End If
            End If
        End If

        'Nederlandse tekst
        If menutaal = "Nederlands" Then
            ' Each built-in table assigns all 59 slots, so choosing one fully replaces texts left
            ' by an earlier call or by a partly read file.
            mnu(0) = "Bestand"
            mnu(1) = "Nieuw"
            mnu(2) = "Openen"
            mnu(3) = "Opslaan"
            mnu(4) = "Opslaan als"
            mnu(5) = "Heropenen"
            mnu(6) = "Afsluiten"
            mnu(7) = "Help"
            mnu(8) = "Bewerken"
            mnu(9) = "Kopieren"
            mnu(10) = "Plakken"
            mnu(11) = "Knippen"
            mnu(12) = "Alles Selecteren"
            mnu(13) = "Akkoordmerkteken invoegen"
            mnu(14) = "Tekstlijnmerkteken invoegen"
            mnu(15) = "Lettertype"
            mnu(16) = "Normaal"
            mnu(17) = "Vet"
            mnu(18) = "Maat"
            mnu(19) = "Foutcontrole"
            mnu(20) = "Reset foutcontrole"
            mnu(21) = "Bestand heropenen met codetabel"
            mnu(22) = "ASCII"
            mnu(23) = "Unicode"
            mnu(24) = "UTF-7"
            mnu(25) = "UTF-8"
            mnu(26) = "UTF-32"
            mnu(27) = "Bladeren"
            mnu(28) = "TextScroller"
            mnu(29) = "Lyrics bestand"
            mnu(30) = "Geen akkoordenlijnen gevonden"
            'nieuwe vertalingen
            mnu(31) = "Type de nieuwe Fontmaat"
            mnu(32) = "LyricsTextScroller.exe niet gevonden"
            mnu(33) = "Wijzingen opslaan?"
            mnu(34) = "lyricsBrowser.exe niet gevonden"
            mnu(35) = "Help-Nld.html niet gevonden"
            mnu(36) = "Bestandsnaam"
            mnu(37) = "Waarschuwing invoeren"
            mnu(38) = "Tweede kleur-merkteken invoeren"
            mnu(39) = "Dit is geen tekstlijn"
            mnu(40) = "Derde kleur-merkteken invoeren"
            mnu(41) = "Vierde kleur-merkteken invoeren"
            mnu(42) = "Marge aan linkerkant toevoegen"
            mnu(43) = "Vol"
            mnu(44) = "Tempo"
            mnu(45) = "Kan dit bestand niet lezen of bestand is in gebruik"
            mnu(46) = "Bestand niet gevonden"
            mnu(47) = "Marge aan selectie toevoegen"
            mnu(48) = "Alle bestanden"
            mnu(49) = "Bestand is geen lyrics bestand!"
            mnu(50) = "Open audio bestand"
            mnu(51) = "Sluit de audio speler"
            mnu(52) = "Verwijder kleur-merkteken"
            mnu(53) = "Ongedaan maken"
            mnu(54) = "Minstens 1 tekstlijn heeft reeds de maximale marge van 4 spaties"
            mnu(55) = "Geen tekstlijnen gevonden"
            mnu(56) = "Opslaan als lyrics bestand?"
            mnu(57) = "Titel onderlijnen"
            mnu(58) = "Akkoorden tussen haken converteren"

        End If

        'Engelse tekst
        If menutaal = "English" Then
            mnu(0) = "File"
            mnu(1) = "New"
            mnu(2) = "Open"
            mnu(3) = "Save"
            mnu(4) = "Save as"
            mnu(5) = "Reopen"
            mnu(6) = "Close"
            mnu(7) = "Help"
            mnu(8) = "Edit"
            mnu(9) = "Copy"
            mnu(10) = "Paste"
            mnu(11) = "Cut"
            mnu(12) = "Select all"
            mnu(13) = "Add a chord designator"
            mnu(14) = "Add a text designator"
            mnu(15) = "Font"
            mnu(16) = "Normal"
            mnu(17) = "Bold"
            mnu(18) = "Size"
            mnu(19) = "Error checking"
            mnu(20) = "Reset error checking"
            mnu(21) = "Reopen file using code page"
            mnu(22) = "ASCII"
            mnu(23) = "Unicode"
            mnu(24) = "UTF-7"
            mnu(25) = "UTF-8"
            mnu(26) = "UTF-32"
            mnu(27) = "Browser"
            mnu(28) = "TextScroller"
            mnu(29) = "Lyrics file"
            mnu(30) = "No chordlines found"
            'nieuwe vertalingen
            mnu(31) = "Type the new Fontsize"
            mnu(32) = "LyricsTextScroller.exe not found"
            mnu(33) = "Save changes?"
            mnu(34) = "lyricsBrowser.exe not found"
            mnu(35) = "Help-Eng.html not found"
            mnu(36) = "Filename"
            mnu(37) = "Add Alert"
            mnu(38) = "Add a second color designator"
            mnu(39) = "This is no text!"
            mnu(40) = "Add a third text color designator"
            mnu(41) = "Add a fourth text color designator"
            mnu(42) = "Add margin at left side"
            mnu(43) = "Vol"
            mnu(44) = "Tempo"
            mnu(45) = "Can't read this file or the file is in use"
            mnu(46) = "File not found"
            mnu(47) = "Add margin to selection"
            mnu(48) = "All Files"
            mnu(49) = "File is not a lyrics file!"
            mnu(50) = "Open audio file"
            mnu(51) = "Close the audio player"
            mnu(52) = "Remove color designator"
            mnu(53) = "Undo"
            mnu(54) = "At least one text line already has the maximum margin of 4 spaces"
            mnu(55) = "No text lines found"
            mnu(56) = "Save as lyrics file?"
            mnu(57) = "Underline title"
            mnu(58) = "Convert chords between brackets"

        End If

        'Franse tekst
        If menutaal = "Français" Then
            mnu(0) = "Fichier"
            mnu(1) = "Nouveau"
            mnu(2) = "Ouvrir"
            mnu(3) = "Enregistrer"
            mnu(4) = "Enregistrer sous"
            mnu(5) = "Rouvrir"
            mnu(6) = "fermer"
            mnu(7) = "Aide"
            mnu(8) = "Metre en forme"
            mnu(9) = "Copie"
            mnu(10) = "Coller"
            mnu(11) = "Couper"
            mnu(12) = "Sélectionner tout"
            mnu(13) = "Ajouter une marque de ligne d'accord"
            mnu(14) = "Ajouter une marque de ligne de texte"
            mnu(15) = "Police de caractère"
            mnu(16) = "Normal"
            mnu(17) = "Caractères gras"
            mnu(18) = "Taille"
            mnu(19) = "Vérification d'erreur"
            mnu(20) = "Reset vérification d'erreur"
            mnu(21) = "Rouvrez le fichier utilise la page de codes"
            mnu(22) = "ASCII"
            mnu(23) = "Unicode"
            mnu(24) = "UTF-7"
            mnu(25) = "UTF-8"
            mnu(26) = "UTF-32"
            mnu(27) = "Browser"
            mnu(28) = "TextScroller"
            mnu(29) = "fichier lyrique"
            mnu(30) = "Aucun accords trouvés"
            'nieuwe vertalingen
            mnu(31) = "Tapez le nouveau Fontsize"
            mnu(32) = "LyricsTextScroller.exe introuvable"
            mnu(33) = "Enregistrer les modifications?"
            mnu(34) = "Lyricsbrowser.exe introuvable"
            mnu(35) = "Help-Eng.html introuvable"
            mnu(36) = "nom de fichier"
            mnu(37) = "Ajouter une alerte"
            mnu(38) = "Ajouter un deuxième indicateur de la couleur du texte"
            mnu(39) = "Ce n'est pas un texte"
            mnu(40) = "Ajouter un troisième indicateur de couleur de texte"
            mnu(41) = "Ajouter un quatrième indicateur de couleur de texte"
            mnu(42) = "Ajouter marge à gauche"
            mnu(43) = "Vol"
            mnu(44) = "Rythme"
            mnu(45) = "Vous ne pouvez pas lire ce fichier ou le fichier est en cours d'utilisation"
            mnu(46) = "Fichier introuvable"
            mnu(47) = "Ajouter la marge de sélection"
            mnu(48) = "Tous les fichiers"
            mnu(49) = "Le fichier est no fichier lyrique!"
            mnu(50) = "Ouvrir fichier audio"
            mnu(51) = "Fermez le lecteur audio"
            mnu(52) = "Enlever la couleur désignateur"
            mnu(53) = "Annuler"
            mnu(54) = "Au moins une ligne de texte a déjà la marge maximum de 4 espaces"
            mnu(55) = "Aucune ligne de texte trouvé"
            mnu(56) = "Enregistrer en tant que fichier lyrique?"
            mnu(57) = "Titre souligné"
            mnu(58) = "Conversion des accords entre parenthèses"
        End If

        'Duitse tekst
        If menutaal = "Deutsch" Then
            mnu(0) = "Datei"
            mnu(1) = "Neu"
            mnu(2) = "Öffnen"
            mnu(3) = "Speichern"
            mnu(4) = "Speichern als"
            mnu(5) = "Neu öffnen"
            mnu(6) = "Exit"
            mnu(7) = "Hilfe"
            mnu(8) = "Bearbeiten"
            mnu(9) = "Kopieren"
            mnu(10) = "Paste"
            mnu(11) = "Clipping"
            mnu(12) = "Alle auswählen"
            mnu(13) = "Fügen Sie einen Akkord Bezeichner"
            mnu(14) = "Fügen Sie ein Textkennung"
            mnu(15) = "Font"
            mnu(16) = "Normal"
            mnu(17) = "Bold"
            mnu(18) = "Größe"
            mnu(19) = "Fehler bei der Prüfung"
            mnu(20) = "Reset Fehler bei der Prüfung"
            mnu(21) = "Datei erneut öffnen mit Code Seite"
            mnu(22) = "ASCII"
            mnu(23) = "Unicode"
            mnu(24) = "UTF-7"
            mnu(25) = "UTF-8"
            mnu(26) = "UTF-32"
            mnu(27) = "Browser"
            mnu(28) = "TextScroller"
            mnu(29) = "Lyrics Datei"
            mnu(30) = "Keine akkordlinien gefunden"
            'nieuwe vertalingen
            mnu(31) = "Geben Sie den neuen fontsize"
            mnu(32) = "LyricsTextScroller.exe nicht gefunden"
            mnu(33) = "Änderungen speichern?"
            mnu(34) = "lyricsBrowser.exe nicht gefunden"
            mnu(35) = "Help-Eng.html nicht gefunden"
            mnu(36) = "Datei name"
            mnu(37) = "Fügen Sie eine Warnung"
            mnu(38) = "Fügen Sie eine zweite Textfarbindikator"
            mnu(39) = "Dies ist kein text"
            mnu(40) = "Fügen Sie einen dritten Textfarbindikator"
            mnu(41) = "Fügen Sie einer vierten Textfarbindikator"
            mnu(42) = "In Spanne auf der linken Seite"
            mnu(43) = "Vol"
            mnu(44) = "Tempo"
            mnu(45) = "Diese Datei kann nicht lesen oder die Datei ist im Einsatz"
            mnu(46) = "Datei nicht gefunden"
            mnu(47) = "In Spanne Auswahl"
            mnu(48) = "Alle Dateien"
            mnu(49) = "Datei ist keine Lyrics-Datei!"
            mnu(50) = "Öffnen Sie Audio-Datei"
            mnu(51) = "Schließen Sie den Audio-Player"
            mnu(52) = "Entfernen Farbkennung"
            mnu(53) = "Rückgängig machen"
            mnu(54) = "Mindestens eine Textzeile schon die maximale Spanne von 4 Räumen"
            mnu(55) = "Keine Textzeilen  gefunden"
            mnu(56) = "Speichern als Lyrics-Datei?"
            mnu(57) = "Titel unterstreichen"
            mnu(58) = "Akkorde zwischen Klammern konvertieren"
        End If
        'New
        AkkoordenTussenHaakjesConverterenToolStripMenuItem1.Text = mnu(58)
        AkkoordenTussenHaakjesConverterenToolStripMenuItem.Text = mnu(58)

        'nieuwe vertalingen
        TitelOnderlijnenToolStripMenuItem.Text = mnu(57)
        TitelOnderlijnenToolStripMenuItem1.Text = mnu(57)
        MargeAanSelectieToevoegenToolStripMenuItem.Text = mnu(47)
        MargeAanSelectieToolStripMenuItem.Text = mnu(47)
        OngedaanMakenToolStripMenuItem1.Text = mnu(53)
        OngedaanMakenToolStripMenuItem.Text = mnu(53)

        KleurMarkeertekenVerwijderenToolStripMenuItem.Text = mnu(52)
        KleurMarkeertekenVerwijderenToolStripMenuItem1.Text = mnu(52)
        VolumeLabel.Text = mnu(43)
        TempoLabel.Text = mnu(44)

        OpenMp3ToolStripMenuItem.Text = mnu(50)
        OpenMp3ToolStripMenuItem1.Text = mnu(50)
        SluitMp3ToolStripMenuItem.Text = mnu(51)
        SluitMp3SpelerToolStripMenuItem.Text = mnu(51)
        MargeMakenToolStripMenuItem.Text = mnu(42)
        RuimteAanLinkerkantInvoegenToolStripMenuItem.Text = mnu(42)

        VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Text = mnu(41)
        VierdeKleurMarkeertekenInvoegenToolStripMenuItem.Text = mnu(41)

        DerdeKleurMarkeertekenInvoegenToolStripMenuItem.Text = mnu(40)
        DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Text = mnu(40)

        TweedeKleurMarkeertekenInvoerenToolStripMenuItem.Text = mnu(38)
        TweedeKleurToolStripMenuItem.Text = mnu(38)
        WaarschuwingInvoerenToolStripMenuItem1.Text = mnu(37)
        WaarschuwingInvoerenToolStripMenuItem.Text = mnu(37)

        ' Slot 36 becomes the text of TextBox2 rather than of a menu item.
        TextBox2.Text = mnu(36)
        BestandToolStripMenuItem.Text = mnu(0)
        NieuwToolStripMenuItem.Text = mnu(1)
        OpenenToolStripMenuItem.Text = mnu(2)
        OpslaanToolStripMenuItem.Text = mnu(3)
        OpslaanAlsToolStripMenuItem.Text = mnu(4)
        ResetToolStripMenuItem.Text = mnu(5)
        AfsluitenToolStripMenuItem.Text = mnu(6)
        HelpToolStripMenuItem.Text = mnu(7)
        BewerkenToolStripMenuItem.Text = mnu(8)
        KopierenToolStripMenuItem.Text = mnu(9)
        PlakkenToolStripMenuItem.Text = mnu(10)
        KnippenToolStripMenuItem.Text = mnu(11)
        AllesSelecterenToolStripMenuItem1.Text = mnu(12)
        AkkoordToolStripMenuItem.Text = mnu(13)
        TekstlijntekenInvoegenToolStripMenuItem1.Text = mnu(14)
        LettertypeToolStripMenuItem.Text = mnu(15)
        NormaalToolStripMenuItem.Text = mnu(16)
        VetToolStripMenuItem.Text = mnu(17)
        MaatToolStripMenuItem.Text = mnu(18)
        FoutcontroleToolStripMenuItem1.Text = mnu(19)
        ResetFoutcontroleToolStripMenuItem1.Text = mnu(20)
        OpenMetCodeTabel.Text = mnu(21)
        ASCIIToolStripMenuItem.Text = mnu(22)
        UnicodeToolStripMenuItem.Text = mnu(23)
        UTF7ToolStripMenuItem.Text = mnu(24)
        UTF8ToolStripMenuItem.Text = mnu(25)
        UTF32ToolStripMenuItem.Text = mnu(26)
        LyricsMapsToolStripMenuItem.Text = mnu(27)
        LeeslyricsToolStripMenuItem.Text = mnu(28)

        KopierenToolStripMenuItem1.Text = mnu(9)
        PlakkenToolStripMenuItem1.Text = mnu(10)
        KnippenToolStripMenuItem1.Text = mnu(11)
        AllesSelecterenToolStripMenuItem.Text = mnu(12)
        AkkoordtekenInvoegenToolStripMenuItem.Text = mnu(13)
        TekstlijntekenInvoegenToolStripMenuItem.Text = mnu(14)

        KopierenToolStripMenuItem1.Text = mnu(9)
        PlakkenToolStripMenuItem1.Text = mnu(10)
        KnippenToolStripMenuItem1.Text = mnu(11)
        AllesSelecterenToolStripMenuItem.Text = mnu(12)
        AkkoordtekenInvoegenToolStripMenuItem.Text = mnu(13)
        TekstlijntekenInvoegenToolStripMenuItem.Text = mnu(14)
#End Region
    End Sub
    ''' <summary>
    ''' Handles three Control shortcuts. e.Modifiers must equal Keys.Control alone, so combinations
    ''' such as Ctrl+Shift+A are not handled here.
    ''' </summary>
    Private Sub RichTextBox1_Keydown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.A Then
            ' Select all runs only when something is already selected. With an empty selection
            ' this handler does nothing for Ctrl+A.
            If RichTextBox1.SelectedText <> "" Then RichTextBox1.SelectAll()
        End If
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.C Then
            ' Clipboard.SetText throws on an empty string, and this guard keeps it from being
            ' called with one.
            If RichTextBox1.SelectedText <> "" Then Clipboard.SetText(RichTextBox1.SelectedText)
        End If
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.V Then
            ' SuppressKeyPress stops the RichTextBox from running its own paste, so Plakken alone
            ' handles Ctrl+V.
            e.SuppressKeyPress = True
            Plakken()
        End If
    End Sub
    Private Sub MargeMakenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MargeMakenToolStripMenuItem.Click
        ' Both margin menu items use this guard: when the box has no lines, nothing is changed.
        If RichTextBox1.Lines.Length = 0 Then
        Else
            MargeMaken()
        End If
    End Sub
    Private Sub RuimteAanLinkerkantInvoegenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RuimteAanLinkerkantInvoegenToolStripMenuItem.Click
        If RichTextBox1.Lines.Length = 0 Then
        Else
            MargeMaken()
        End If
    End Sub
    ''' <summary>
    ''' Adds one leading space to each qualifying line, so repeated use builds a margin of up to
    ''' four spaces. Every line is checked first, and the command aborts with mnu(54) before
    ''' touching the box. The box is then rebuilt from the EigenRegels snapshot, which is required
    ''' because Text is cleared before the lines are appended back.
    ''' </summary>
    Sub MargeMaken()
#Region "margeMaken"
        Dim EigenRegels(RichTextBox1.Lines.Length - 1) As String
        Dim tlnmbr As Integer
        Dim search As Boolean
        tlnmbr = RichTextBox1.Lines.Length - 1
        search = False
        For u = 0 To RichTextBox1.Lines.Length - 1
            EigenRegels(u) = RichTextBox1.Lines(u)
            search = False
            ' search ends True when the line holds any character other than a plain space. An
            ' empty or all-space line leaves it False.
            For elem = 0 To Len(EigenRegels(u)) - 1
                If EigenRegels(u)(elem) <> " " Then
                    search = True
                End If
            Next
            ' Aborts when a line with content starts with four spaces, has no run of five spaces
            ' and has no degree sign. For example, "    Hello" stops the command, while "     Am
            ' G" (five spaces in a row) and lines containing ° are not counted. Nothing has been
            ' changed yet at this point.
            If InStr(EigenRegels(u), "    ") = 1 And search = True And InStr(EigenRegels(u), "     ") = 0 And InStr(EigenRegels(u), "°") = 0 Then
                MsgBox(mnu(54))
                Exit Sub
            End If
        Next
        ' Paired with LockWindowUpdate(0) at the end. The rebuild between the two calls has no
        ' early exit, so both calls always run together.
        LockWindowUpdate(Me.Handle)
        RichTextBox1.Text = ""
        For u = 0 To tlnmbr
            search = False
            For elem = 0 To Len(EigenRegels(u)) - 1
                If EigenRegels(u)(elem) <> " " Then
                    search = True
                End If
            Next
            ' Every line except the last gets vbCrLf, so the rebuilt text keeps the same number of
            ' lines and gains no empty line at the end.
            If tlnmbr > u Then

                ' And binds tighter than Or. A space is therefore added when the line has content
                ' and a run of five spaces, or contains °, or starts with neither four spaces nor
                ' Tempo:, Wait»: or Rate»:. For example, "Hello" becomes " Hello", and an empty
                ' line becomes " " because InStr returns 0 for it. "Tempo:120" is kept as is, and
                ' "   Hi" becomes "    Hi", which the check above then blocks on the next run.
                If search = True And InStr(EigenRegels(u), "     ") > 0 Or InStr(EigenRegels(u), "°") > 0 Or InStr(EigenRegels(u), "    ") <> 1 And InStr(EigenRegels(u), "Tempo:") <> 1 And InStr(EigenRegels(u), "Wait»:") <> 1 And InStr(EigenRegels(u), "Rate»:") <> 1 Then
                    RichTextBox1.AppendText(" " & EigenRegels(u) + vbCrLf)
                Else
                    RichTextBox1.AppendText(EigenRegels(u) + vbCrLf)
                End If

            Else

                ' Same test as above, for the last line, which is appended without a line break.
                If search = True And InStr(EigenRegels(u), "     ") > 0 Or InStr(EigenRegels(u), "°") > 0 Or InStr(EigenRegels(u), "    ") <> 1 And InStr(EigenRegels(u), "Tempo:") <> 1 And InStr(EigenRegels(u), "Wait»:") <> 1 And InStr(EigenRegels(u), "Rate»:") <> 1 Then
                    RichTextBox1.AppendText(" " & EigenRegels(u))
                Else
                    RichTextBox1.AppendText(EigenRegels(u))
                End If

            End If

        Next
        LockWindowUpdate(0)
#End Region
    End Sub
    Private Sub WaarschuwingInvoerenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WaarschuwingInvoerenToolStripMenuItem.Click
#Region "Waarschuwing"
#Disable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
        ' Inserts "!!" at the caret by way of the clipboard, replacing any selected text. Whatever
        ' the clipboard held before is replaced by "!!".
        Clipboard.SetDataObject("!!")
#Enable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
        RichTextBox1.Paste()
#End Region
    End Sub
    Private Sub WaarschuwingInvoerenToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles WaarschuwingInvoerenToolStripMenuItem1.Click
#Region "Waarschuwing"
#Disable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
        Clipboard.SetDataObject("!!")
#Enable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
        RichTextBox1.Paste()
#End Region
    End Sub
    Private Sub TweedeKleurMarkeertekenInvoerenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TweedeKleurMarkeertekenInvoerenToolStripMenuItem.Click
#Region "invoerTweedeKleur"
        ' Each color handler only sets the shared InvoerTeken field and then calls
        ' KleurmerktekenInvoeren, which reads it, so the field must be set before the call.
        InvoerTeken = "*2"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub TweedeKleurToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TweedeKleurToolStripMenuItem.Click
#Region "invoerTweedeKleur"
        InvoerTeken = "*2"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DerdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Click
#Region "invoerDerdeKleur"
        InvoerTeken = "*3"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub DerdeKleurMarkeertekenInvoegenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DerdeKleurMarkeertekenInvoegenToolStripMenuItem.Click
#Region "invoerDerdeKleur"
        InvoerTeken = "*3"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VierdeTekstkleurMarkeertekenInvoerenToolStripMenuItem.Click
#Region "invoerVierdeKleur"
        InvoerTeken = "*4"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub VierdeKleurMarkeertekenInvoegenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VierdeKleurMarkeertekenInvoegenToolStripMenuItem.Click
#Region "invoerVierdeKleur"
        InvoerTeken = "*4"
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub KleurMarkeertekenVerwijderenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KleurMarkeertekenVerwijderenToolStripMenuItem.Click
#Region "invoerKleurVerwijderen"
        ' With an empty InvoerTeken, the same stripping of an existing marker runs, and the final
        ' paste uses the empty string.
        InvoerTeken = ""
        KleurmerktekenInvoeren()
#End Region
    End Sub
    Private Sub KleurMarkeertekenVerwijderenToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles KleurMarkeertekenVerwijderenToolStripMenuItem1.Click
#Region "invoerKleurVerwijderen"
        InvoerTeken = ""
        KleurmerktekenInvoeren()
#End Region
    End Sub
    ''' <summary>
    ''' Replaces the color marker at the end of each eligible line in the selected line range with
    ''' InvoerTeken. Lines are edited in place by selecting a range and pasting from the clipboard.
    ''' No pasted text contains a line break, so the line count stays the same and the line indices
    ''' remain valid as the loop moves on. On return, the clipboard holds the last text placed
    ''' there.
    ''' </summary>
    Sub KleurmerktekenInvoeren()
#Region "kleurTekenInvoeren"
        ' An empty box skips everything, including the clipboard writes.
        If RichTextBox1.Text.Length > 0 Then
            Dim einde As Integer
            Dim start As Integer
            ' The last line of the range is the one holding the last selected character, or the
            ' caret's line when nothing is selected. The first line of the range is the caret's line.
            einde = RichTextBox1.GetLineFromCharIndex(RichTextBox1.SelectionStart + Math.Max(RichTextBox1.SelectionLength - 1, 0))
            start = RichTextBox1.GetLineFromCharIndex(RichTextBox1.GetFirstCharIndexOfCurrentLine())
            ' Setting SelectionStart on a RichTextBox keeps the current SelectionLength. Clearing
            ' the length here and after each replacement makes the final paste at the line end
            ' insert text rather than overwrite it.
            RichTextBox1.SelectionLength = 0
            Clipboard.SetDataObject(InvoerTeken)

            For u = 0 To RichTextBox1.Lines.Length - 1
                ' A line qualifies when it lies between start and einde and has no run of five
                ' spaces or contains a non-breaking space, ChrW(160). It must also not be blank
                ' after trimming trailing spaces, and must not start with Tempo:, Wait»: or
                ' Rate»:. For example, "Am     G" is skipped unless it also holds a non-breaking
                ' space.
                If u >= start And u <= einde And (InStr(RichTextBox1.Lines(u), "     ") = 0 Or InStr(RichTextBox1.Lines(u), ChrW(160)) > 0) And Len(RichTextBox1.Lines(u).TrimEnd(" ")) > 0 _
                    And InStr(RichTextBox1.Lines(u), "Tempo:") <> 1 And InStr(RichTextBox1.Lines(u), "Wait»:") <> 1 And InStr(RichTextBox1.Lines(u), "Rate»:") <> 1 Then

                    ' Strips a two-character marker: when the next-to-last character is *, the
                    ' last two characters are removed, so "Hello*2" becomes "Hello". This applies
                    ' whatever the last character is. The Len > 1 test keeps Mid from being called
                    ' with start 0, which would throw.
                    If Len(RichTextBox1.Lines(u)) > 1 AndAlso Mid(RichTextBox1.Lines(u), Len(RichTextBox1.Lines(u)) - 1, 1) = "*" Then
#Disable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                        Clipboard.SetDataObject(Mid(RichTextBox1.Lines(u), 1, Len(RichTextBox1.Lines(u)) - 2))
#Enable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                        ' Selects the whole line and pastes the shortened text over it.
                        RichTextBox1.SelectionStart = RichTextBox1.GetFirstCharIndexFromLine(u)
                        RichTextBox1.SelectionLength = Len(RichTextBox1.Lines(u))
                        RichTextBox1.Paste()
                        RichTextBox1.SelectionLength = 0
                    End If
                    ' Then removes a bare trailing *, so "Hello*" becomes "Hello". The line is
                    ' read again, so "Hello**2" first loses "*2" and then the remaining "*".
                    If Mid(RichTextBox1.Lines(u), Len(RichTextBox1.Lines(u)), 1) = "*" Then
#Disable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                        Clipboard.SetDataObject(Mid(RichTextBox1.Lines(u), 1, Len(RichTextBox1.Lines(u)) - 1))
#Enable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                        RichTextBox1.SelectionStart = RichTextBox1.GetFirstCharIndexFromLine(u)
                        RichTextBox1.SelectionLength = Len(RichTextBox1.Lines(u))
                        RichTextBox1.Paste()
                        RichTextBox1.SelectionLength = 0
                    End If

#Disable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                    ' After a replacement the clipboard held the stripped line, so the marker is
                    ' put back before each insertion.
                    Clipboard.SetDataObject(InvoerTeken)
#Enable Warning BC42016 ' Implicit conversie van 'String' naar 'Object'.
                    ' The marker goes right after the last character of the line, so "Hello*2"
                    ' with InvoerTeken "*3" ends as "Hello*3".
                    RichTextBox1.SelectionStart = RichTextBox1.GetFirstCharIndexFromLine(u) + Len(RichTextBox1.Lines(u))
                    RichTextBox1.Paste()
                End If

            Next
        End If

#End Region
    End Sub
End Class
