' Drives the folder and file list of the lyrics browser and sets the language of its menus. The
' folder combo box fills the list with the .lyr files of one folder, and Vernieuwen rebuilds that
' list after a change while keeping a sensible selection. Every list entry starts with Chr(160),
' so each action that turns an entry back into a path first strips that character and adds LastDir
' and ".lyr". The handlers share form-level state such as LastDir, FileToOpen, FavorFolder,
' FavorDir and the Mnu text table, which TaalInstellen must fill before any message or menu
' caption uses it.
Imports System.IO
Imports System.Text

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    Private Sub OpenMetReaderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMetReaderToolStripMenuItem.Click
        Try
            ' With nothing selected, SelectedIndex is -1 and reading that item throws, so the
            ' Catch below shows the "no file selected" text instead of the exception message.
            FileToOpen = LastDir & "\" & ListBox1.Items.Item(ListBox1.SelectedIndex).ToString & ".lyr"
            ' List entries carry a leading Chr(160), so it is removed here; otherwise the path
            ' would name a file that does not exist.
            FileToOpen = FileToOpen.Replace((Chr(160)), "")
            LyricsFilesOpener()
        Catch ex As Exception : MsgBox(If(ListBox1.SelectedIndex = -1, Mnu(17), ex.Message), MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub Vernieuwen()
        ' Suppresses redrawing of the form while the list is cleared and refilled, so it does not
        ' flicker; every path out of this method must call LockWindowUpdate(0) again.
        LockWindowUpdate(Me.Handle)
        Dim v As Integer = Nothing
        ' Remembers the old selection index so it can be restored when the last opened file is no
        ' longer in the folder.
        v = ListBox1.SelectedIndex
        ListBox1.Items.Clear()
        Dim thisdir As New DirectoryInfo(LastDir)
        Dim finfo As System.IO.FileInfo
        Try
            ' On Windows a three-letter pattern such as "*.lyr" also matches longer extensions
            ' like ".lyrx", so the extension check below keeps only exact .lyr files, in any
            ' letter case.
            For Each finfo In thisdir.GetFiles("*.lyr")
                If UCase(IO.Path.GetExtension(finfo.Name)) = ".LYR" Then
                    ListBox1.Items.Add(Chr(160) & Path.GetFileNameWithoutExtension(finfo.Name))
                End If
            Next
        Catch
            ' A folder that cannot be read still releases the lock before the error goes on.
            LockWindowUpdate(0)
            Throw
        End Try
        Try
            ' FindString matches the start of an entry without regard to case, so the name of the
            ' last opened file, with the same Chr(160) prefix, finds its entry again after a
            ' refresh.
            Dim i As Integer = ListBox1.FindString(Chr(160) & Path.GetFileNameWithoutExtension(FileToOpen))
            ' When that file is gone, the old index is kept if it still fits, and otherwise the
            ' last entry is chosen: for example, an old index of 5 with 3 entries left selects
            ' index 2. An empty list ends with index -1, which clears the selection.
            If i = -1 Then
                If ListBox1.Items.Count > v Then
                    ListBox1.SelectedIndex = v
                Else
                    ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                End If
            Else
                ListBox1.SelectedIndex = i
            End If
        Catch
        End Try
        ' The count is stored for other code and shown in the menu caption after every refresh.
        NumberOfItems = ListBox1.Items.Count
        AantalBestandenInDezeMapToolStripMenuItem.Text = Mnu(1) & "    " & ListBox1.Items.Count
        Me.Update()
        LockWindowUpdate(0)
    End Sub

    Private Sub BestandWissenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BestandWissenToolStripMenuItem.Click
        Wissen()
    End Sub

    Private Sub Wissen()
        ' The first check and the existence test use only the first selected entry. The delete
        ' loop below then handles every selected entry.
        If ListBox1.SelectedIndex = -1 Then MsgBox(Mnu(17), MsgBoxStyle.Critical) : Exit Sub
        FileToOpen = LastDir & "\" & ListBox1.Items.Item(ListBox1.SelectedIndex).ToString & ".lyr"
        FileToOpen = FileToOpen.Replace((Chr(160)), "")
        If File.Exists(FileToOpen) = False Then
            MsgBox(FileToOpen & vbCrLf & Mnu(23), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The MsgBox result fits in a Byte because Yes and No are small values, and it is compared
        ' with vbYes below.
        Dim Antwoord As Byte
        Dim Bestandsnaam As String = ""

        Dim ListBoxHuidigenummer As Integer = ListBox1.SelectedItems.Count - 1
        ' Multi-select mode asks one shared question for all selected files instead of the
        ' single-file question.
        If MultiSelect = False Then
            ' Bestandsnaam is still empty here, so the single-file prompt starts with a blank
            ' line.
            Antwoord = MsgBox(Bestandsnaam & vbCrLf & Mnu(24), MsgBoxStyle.YesNo)
        Else
            Antwoord = MsgBox(Mnu(53), MsgBoxStyle.YesNo)
        End If

        Try
            ' Walks the selected entries from the highest position down to 0. The entries stay in
            ' the list until Vernieuwen runs after the loop.
            For ListBoxHuidigenummer = ListBoxHuidigenummer To 0 Step -1
                Bestandsnaam = ListBox1.SelectedItems.Item(ListBoxHuidigenummer).ToString
                Bestandsnaam = Bestandsnaam.Replace((Chr(160)), "")
                ' An entry stripped to an empty name, which comes from a file named only ".lyr",
                ' is skipped without a path being built.
                If Bestandsnaam <> "" Then
                    Bestandsnaam = LastDir + "\" + Bestandsnaam + ".lyr"

                    ' A "No" answer leaves the method at the first named entry, so nothing is
                    ' deleted and the audio cleanup and list refresh do not run.
                    If Antwoord <> vbYes Then Exit Sub
                    If Antwoord = vbYes Then If File.Exists(Bestandsnaam) = True Then Kill(Bestandsnaam)
                End If
            Next

        Catch ex As Exception
            ' A failed delete stops the loop, so later entries stay on disk, but the code still
            ' continues to the cleanup and refresh below.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Runs after the deletions and before the list is rebuilt, so the refreshed list and the
        ' audio state both reflect the files that were removed.
        AudioCleaner()
        Vernieuwen()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        LockWindowUpdate(Me.Handle)
        Try
            ListBox1.Items.Clear()
            LastDir = ComboBox1.SelectedItem
            ' The favorites folder appears in the combo box under its translated display name, so
            ' that name is mapped back to the real FavorFolder path before the disk is read.
            If LastDir = Mnu(16) Then LastDir = FavorFolder
            Dim thisdir As New DirectoryInfo(LastDir)
            Dim finfo As System.IO.FileInfo
            For Each finfo In thisdir.GetFiles("*.lyr")
                If UCase(IO.Path.GetExtension(finfo.Name)) = ".LYR" Then
                    ListBox1.Items.Add(Chr(160) & Path.GetFileNameWithoutExtension(finfo.Name))
                End If
            Next
            SaveFile = False
            ' And binds tighter than Or, so this reads as (any other folder with fewer than 6
            ' files) Or (the Examples folder, compared without regard to case, with fewer than 21
            ' files). For example, Examples with 20 files sets SaveFile, while another folder with
            ' 6 files does not.
            If ComboBox1.SelectedItem <> Examples And ListBox1.Items.Count < 6 Or UCase(ComboBox1.SelectedItem) = UCase(Examples) And ListBox1.Items.Count < 21 Then SaveFile = True

            ' The first call, made while the program starts, only fills the list; writing the ini
            ' and restoring the saved selection happen only on later folder changes, because
            ' ProgramStarted is set at the end of this method.
            If ProgramStarted = True Then
                IniMainData = "<SelectedFolder>"
                Inidata1 = ComboBox1.SelectedIndex.ToString
                If ListBox1.Items.Count = 0 Then
                    ' An empty folder stores its full path, while a folder with files stores "*"
                    ' in the second ini field.
                    Inidata2 = LastDir
                Else
                    Inidata2 = "*"
                End If
                Inidata3 = ""
                WriteIniFile()
                ' Adding to favorites from the favorites folder itself is not offered, so the menu
                ' item is hidden there.
                If LastDir = FavorFolder Then
                    ToevoegenAanFavorietenToolStripMenuItem.Visible = False
                Else
                    ToevoegenAanFavorietenToolStripMenuItem.Visible = True
                End If
                ListBox1.Focus()
                ' de laatst gebruikte map en bestand opzoeken
                For Count = 0 To ComboBox1.Items.Count - 1
                    ' The saved arrays are searched for an entry that belongs to this combo box
                    ' index; if several match, the last one wins for both the selected file and
                    ' the scroll position.
                    If ComboboxSelectedFolder(Count) = ComboBox1.SelectedIndex Then
                        ListBox1.SelectedIndex = ComboboxSelectedFile(Count)
                        ListBox1.TopIndex = ComboboxSelectedTopindex(Count)
                    End If
                Next
                ' The Count test always passes, so an empty list gets index 0, which throws; the
                ' empty Catch then skips the CommandText assignment, while the steps after End Try
                ' still run.
                If ListBox1.SelectedIndex = -1 And ListBox1.Items.Count > -1 Then ListBox1.SelectedIndex = 0
                CommandText = ListBox1.SelectedItem.ToString
            End If
        Catch
        End Try
        ProgramStarted = True
        NumberOfItems = ListBox1.Items.Count
        AantalBestandenInDezeMapToolStripMenuItem.Text = Mnu(1) & "    " & ListBox1.Items.Count
        Me.Update()
        LockWindowUpdate(0)
        ' The search window title follows the chosen folder, and that window is taken out of
        ' topmost mode so it does not cover the browser.
        ZoekenVenster.Text = ZoekenVenster.Mnu(0) & " : " & ComboBox1.SelectedItem
        ZoekenVenster.TopMost = False
    End Sub

    Private Sub ToevoegenAanFavorietenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToevoegenAanFavorietenToolStripMenuItem.Click
        toevoegenaanfavorieten()
    End Sub

    Public Sub toevoegenaanfavorieten()
        ' ListBox1.Text is empty when no entry is selected, so this stands for a selection check.
        If ListBox1.Text = "" Then
            MsgBox(Mnu(17), MsgBoxStyle.Critical)
            Exit Sub
        End If
        'map favorieten maken indien de map niet bestaat
        If Directory.Exists(FavorFolder) = False Then Directory.CreateDirectory(FavorFolder)

        Dim Bestandsnaam As String
        ' Adding the favorited file
        For Count = 0 To ListBox1.SelectedItems.Count - 1
            ' Each selected entry becomes a bare file name; the Chr(160) prefix is removed after
            ' ".lyr" is added, which gives the same result.
            Bestandsnaam = ListBox1.SelectedItems.Item(Count).ToString & ".lyr"
            Bestandsnaam = Bestandsnaam.Replace((Chr(160)), "")
            ' Files are copied only when they exist and the current folder is not already the
            ' favorites folder. An existing copy in favorites is deleted first, because File.Copy
            ' without the overwrite flag would throw.
            If File.Exists(LastDir & "\" & Bestandsnaam) And LastDir <> FavorFolder Then
                If File.Exists(FavorFolder & "\" & Bestandsnaam) Then File.Delete(FavorFolder & "\" & Bestandsnaam)
                File.Copy(LastDir & "\" & Bestandsnaam, FavorFolder & "\" & Bestandsnaam)
                ' These two shared fields carry the source and target paths to
                ' AudioKoppelingKopieren, so they must be set before that call.
                FileToCopy = LastDir & "\" & Bestandsnaam
                FiletoCopyTo = FavorFolder & "\" & Bestandsnaam
                AudioKoppelingKopieren()
            End If
        Next
        Dim Bestaat As Boolean = False
        ' Checks whether the translated favorites name is already a combo box entry, so that it is
        ' added only once.
        For Count = 0 To ComboBox1.Items.Count - 1
            Dim Checkitem As String = ComboBox1.Items(Count).ToString
            If FavorDir = Checkitem Then Bestaat = True
        Next
        'Combobox controleren of de favorietenmap bestaat
        If Bestaat = False Then ComboBox1.Items.Add(FavorDir)

        ' Rewrites Maps.ini in the user folder from scratch as UTF-8, one folder per line in combo
        ' box order; a failure here is not caught and propagates out of this method.
        Dim myFileStream2 As System.IO.StreamWriter = New System.IO.StreamWriter(UserPath + "\Maps.ini", False, System.Text.Encoding.UTF8)
        For M = 0 To ComboBox1.Items.Count - 1
            ' The display name of the favorites entry is written as the real FavorFolder path, so
            ' the file holds only paths and no translated name.
            If ComboBox1.Items(M).ToString = FavorDir Then
                myFileStream2.WriteLine(FavorFolder)
            Else
                myFileStream2.WriteLine(ComboBox1.Items(M).ToString)
            End If
        Next
        myFileStream2.Close()
        ListBox1.Focus()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Only Dutch has its own help file. Every other language, including French and German,
        ' falls through to the English file.
        If MenuTaal = "Nederlands" Then
            If File.Exists(Application.StartupPath & "\Help\Help-Nld.chm") Then
                ' Process.Start hands the .chm file to the program Windows has associated with it.
                System.Diagnostics.Process.Start(Application.StartupPath & "\Help\Help-Nld.chm")
                Exit Sub
            Else
                MsgBox(Mnu(43))
                Exit Sub
            End If
        End If
        If File.Exists(Application.StartupPath & "\Help\Help-Eng.chm") Then
            System.Diagnostics.Process.Start(Application.StartupPath & "\Help\Help-Eng.chm")
        Else
            MsgBox(Mnu(43))
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared Mnu table for Dutch, English, French or German and then copies the entries
    ''' to the menu captions. If MenuTaal matches none of these, the earlier Mnu values stay and are
    ''' applied again.
    ''' </summary>
    Public Sub TaalInstellen()

        If MenuTaal = "Nederlands" Then
            Mnu(0) = "Map"
            Mnu(1) = "Aantal bestanden in deze map:"
            Mnu(2) = "Instellingen"
            Mnu(3) = "Aantal kolommen"
            Mnu(4) = "Lettertype"
            Mnu(5) = "Kleuren"
            Mnu(6) = "Standaard achtergrondkleur"
            Mnu(7) = "Help"
            Mnu(8) = "Editor"
            Mnu(9) = "TextScroller"
            Mnu(10) = "Mappenlijst"
            Mnu(11) = "Open met editor"
            Mnu(12) = "Open met TextScroller"
            Mnu(13) = "Verwijderen"
            Mnu(14) = "Naam van bestand wijzigen"
            Mnu(15) = "Toevoegen aan favorieten"
            Mnu(16) = "Mijn Favorieten"
            Mnu(17) = "Geen bestand geselecteerd"
            Mnu(18) = "Wijzig de naam van het bestand naar"
            Mnu(19) = "Selecteer een map"
            Mnu(20) = "Type het gewenste aantal kolommen"
            Mnu(21) = "Aantal kolommen"
            Mnu(22) = "Dit lettertype kan niet geladen worden"
            Mnu(23) = "niet gevonden"
            Mnu(24) = "Bestand verwijderen?"
            Mnu(25) = "Taal"
            Mnu(26) = "Map Languages niet gevonden!"
            Mnu(27) = "Installeer LyricsTextScroller opnieuw"
            Mnu(28) = "BestandsExtentie is geen .Lng"
            Mnu(29) = "Selecteer een taalbestand"
            Mnu(30) = "Zoeken"
            Mnu(31) = "Bestand bestaat reeds, bestand overschrijven?"
            Mnu(32) = "Map verwijderen uit de lijst"
            Mnu(33) = "Opslaan als"
            Mnu(34) = "Kopieren"
            Mnu(35) = "Plakken"
            Mnu(36) = "Deze tekens zijn niet toegelaten in bestandsnamen"
            Mnu(37) = "Bewerken"
            Mnu(38) = "Selectie behouden"
            Mnu(39) = "Aan"
            Mnu(40) = "Uit"
            Mnu(41) = "Bestand kopieren naar"
            Mnu(42) = "Versie"
            Mnu(43) = "Help-Nld.chm niet gevonden"
            Mnu(44) = "Achterground"
            Mnu(45) = "Kiezen"
            Mnu(46) = "Nieuwe map maken"
            Mnu(47) = "Map maken op schijf of onderliggende map:"
            Mnu(48) = "Naam van de nieuwe map:"
            Mnu(49) = "Bladeren"
            Mnu(50) = "Map toevoegen"
            Mnu(51) = "Het veld naam voor nieuwe map is leeg!"
            Mnu(52) = "Geen stationletter opgegeven!"
            Mnu(53) = "Alle geselecteerde bestanden verwijderen?"
            Mnu(54) = "Een bestand met deze naam bestaat reeds!"
            Mnu(55) = "Bestanden kopieren naar"
            Mnu(56) = "Knippen"
            Mnu(57) = "Alles Selecteren"
            Mnu(58) = "Ja"
            Mnu(59) = "Geen"
            Mnu(60) = "Alles"
            Mnu(61) = "Anuleren"
            Mnu(62) = "Nee"
            Mnu(63) = "Verplaatsen naar"
            Mnu(64) = "Lyrics Text Scoller afsluiten"
        End If
        If MenuTaal = "English" Then
            Mnu(0) = "Folder"
            Mnu(1) = "Number of files in this folder:"
            Mnu(2) = "Settings"
            Mnu(3) = "Number of columns"
            Mnu(4) = "Font"
            Mnu(5) = "Colors"
            Mnu(6) = "Default BackColor"
            Mnu(7) = "Help"
            Mnu(8) = "Editor"
            Mnu(9) = "TextScroller"
            Mnu(10) = "Folder list"
            Mnu(11) = "Open with editor"
            Mnu(12) = "Open with TextScroller"
            Mnu(13) = "Delete"
            Mnu(14) = "Rename the file"
            Mnu(15) = "Add to favorites"
            ' The English favorites name uses Chr(160) in place of a normal space, the same
            ' character that starts every file entry.
            Mnu(16) = "My" & Chr(160) & "Favorites"
            Mnu(17) = "No file selected"
            Mnu(18) = "Rename the file to"
            Mnu(19) = "Select a folder"
            Mnu(20) = "Type the new number of columns"
            Mnu(21) = "Number of columns"
            Mnu(22) = "This font is not usable for this program"
            Mnu(23) = "not found"
            Mnu(24) = "Delete file?"
            Mnu(25) = "Language"
            Mnu(26) = "Languages folder not found!"
            Mnu(27) = "Reinstall LyricsTextScroller"
            Mnu(28) = "FileExtention is not .Lng"
            Mnu(29) = "Select a language file"
            Mnu(30) = "Search"
            Mnu(31) = "File already exists, overwrite?"
            Mnu(32) = "Remove folder from the list"
            Mnu(33) = "Save as"
            Mnu(34) = "Copy"
            Mnu(35) = "Paste"
            Mnu(36) = "These characters are not allowed in filenames"
            Mnu(37) = "Edit"
            Mnu(38) = "Keep selection"
            Mnu(39) = "On"
            Mnu(40) = "Off"
            Mnu(41) = "Copy file to"
            Mnu(42) = "Version"
            Mnu(43) = "Help-Eng.chm not found"
            Mnu(44) = "BackColor"
            Mnu(45) = "Chose"
            Mnu(46) = "Create new folder"
            Mnu(47) = "Make a folder right on the harddisk or make it a subfolder of this folder:"
            Mnu(48) = "New folder name:"
            Mnu(49) = "Browse"
            Mnu(50) = "Add folder"
            Mnu(51) = "The folder text field is empty!"
            Mnu(52) = "No drive letter is given!"
            Mnu(53) = "Delete all selected files?"
            Mnu(54) = "A file with this name already exists!"
            Mnu(55) = "Copy files to"
            Mnu(56) = "Cut"
            Mnu(57) = "Select all"
            Mnu(58) = "Yes"
            Mnu(59) = "None"
            Mnu(60) = "All"
            Mnu(61) = "Cancel"
            Mnu(62) = "No"
            Mnu(63) = "Move to"
            Mnu(64) = "Close Lyrics Text Scoller"
        End If
        If MenuTaal = "Français" Then
            Mnu(0) = "Dossier"
            Mnu(1) = "Nombre de fichiers dans ce dossier:"
            Mnu(2) = "Preferences"
            Mnu(3) = "Nombre de colonnes"
            Mnu(4) = "Font"
            Mnu(5) = "Couleurs"
            Mnu(6) = "Couleur d'arrière-plan par défaut"
            Mnu(7) = "Page-guide"
            Mnu(8) = "Editeur"
            Mnu(9) = "TextScroller"
            Mnu(10) = "Liste des dossiers"
            Mnu(11) = "Ouvrir avec éditeur"
            Mnu(12) = "Ouvrir avec TextScroller"
            Mnu(13) = "Supprimer"
            Mnu(14) = "Renommez le fichier"
            Mnu(15) = "Ajouter aux favoris"
            Mnu(16) = "Mes Favoris"
            Mnu(17) = "Aucun fichier n'a été sélectionné"
            Mnu(18) = "Renommez le fichier"
            Mnu(19) = "Sélectionnez un dossier"
            Mnu(20) = "Tapez le nouveau numéro de colonnes"
            Mnu(21) = "Nombre de colonnes"
            Mnu(22) = "Cette police n'est pas utilisable pour ce programme"
            Mnu(23) = "Introuvable"
            Mnu(24) = "Supprimer le fichier?"
            Mnu(25) = "langue"
            Mnu(26) = "Dossier Languages introuvable!"
            Mnu(27) = "Réinstallez LyricsTextScroller"
            Mnu(28) = "FileExtention est pas .Lng"
            Mnu(29) = "Sélectionnez un fichier de langue"
            Mnu(30) = "Chercher"
            Mnu(31) = "Fichier existe déjà, voulez-vous écraser ces données"
            Mnu(32) = "Supprimer le dossier de la liste"
            Mnu(33) = "Sauvez le dossier As"
            Mnu(34) = "Copiez le dossier"
            Mnu(35) = "Coller le fichier"
            Mnu(36) = "On ne permet pas ces signes dans les noms du fichier"
            Mnu(37) = "Edit"
            Mnu(38) = "Garder la sélection"
            Mnu(39) = "Activée"
            Mnu(40) = "Désactivée"
            Mnu(41) = "Copiez le fichier dans"
            Mnu(42) = "Version"
            ' The French and German "help not found" texts name the English help file, because the
            ' Help handler opens Help-Eng.chm for every language other than Dutch.
            Mnu(43) = "Help-Eng.chm Introuvable"
            Mnu(44) = "Couleur de fond"
            Mnu(45) = "Choisir"
            Mnu(46) = "Créer un nouveau dossier"
            Mnu(47) = "Faire un droit de dossier sur le disque dur, ou en faire un sous-dossier de ce dossier:"
            Mnu(48) = "Nouveau nom de dossier:"
            Mnu(49) = "Naviguez"
            Mnu(50) = "Ajouter un dossier"
            Mnu(51) = "Le champ de texte de dossier est vide!"
            Mnu(52) = "Aucune lettre de lecteur est donné!"
            Mnu(53) = "Supprimer tous les fichiers sélectionnés?"
            Mnu(54) = "Un fichier portant ce nom existe déjà!"
            Mnu(55) = "Copiez les fichiers dans"
            Mnu(56) = "Couper"
            Mnu(57) = "Tout sélectionner"
            Mnu(58) = "Oui"
            Mnu(59) = "Aucun"
            Mnu(60) = "Tout"
            Mnu(61) = "Annuler"
            Mnu(62) = "Non"
            Mnu(63) = "Déplacer dans"
            Mnu(64) = "Fermer Lyrics Text Scoller"
        End If
        If MenuTaal = "Deutsch" Then
            Mnu(0) = "Ordner"
            Mnu(1) = "Anzahl der Dateien in diesem Ordner:"
            Mnu(2) = "Einstellungen"
            Mnu(3) = "Anzahl der Spalten"
            Mnu(4) = "Font"
            Mnu(5) = "Farben"
            Mnu(6) = "Standard Hintergrundfarbe"
            Mnu(7) = "Hilfe"
            Mnu(8) = "Editor"
            Mnu(9) = "TextScroller"
            Mnu(10) = "Ordnerliste"
            Mnu(11) = "Öffnen mit Editor"
            Mnu(12) = "Öffnen mit TextScroller"
            Mnu(13) = "Löschen"
            Mnu(14) = "Name der Datei ändern"
            Mnu(15) = "Zu Favoriten hinzufügen"
            Mnu(16) = "Meine Favoriten"
            Mnu(17) = "Keine Datei ausgewählt"
            Mnu(18) = "Ändern Sie den Namen der Datei zu"
            Mnu(19) = "Wählen Sie einen Ordner"
            Mnu(20) = "Geben Sie die gewünschte Anzahl von Spalten"
            Mnu(21) = "Anzahl der Spalten"
            Mnu(22) = "Diese Schrift kann nicht verwendet werden"
            Mnu(23) = "nicht gefunden"
            Mnu(24) = "Datei löschen?"
            Mnu(25) = "Sprache"
            Mnu(26) = "Ordner Languages nicht gefunden!"
            Mnu(27) = "Re-installieren LyricsTextScroller"
            Mnu(28) = "Fileextention ist nicht .Lng"
            Mnu(29) = "Sprache Datei öffnen"
            Mnu(30) = "Suche"
            Mnu(31) = "Datei ist bereits vorhanden, überschreiben?"
            Mnu(32) = "Entfernen Sie Ordner aus der Liste aus"
            Mnu(33) = "Speichern Sie wie"
            Mnu(34) = "Datei kopieren"
            Mnu(35) = "Pastendatei"
            Mnu(36) = "Diese Zeichen werden nicht in den Dateinamen erlaubt"
            Mnu(37) = "Edit-Datei"
            Mnu(38) = "Selektion behalten"
            Mnu(39) = "Auf"
            Mnu(40) = "Aus"
            Mnu(41) = "Kopieren Sie die Datei in"
            Mnu(42) = "Version"
            Mnu(43) = "Help-Eng.chm nicht gefunden"
            Mnu(44) = "Hintergrund"
            Mnu(45) = "Wählen"
            Mnu(46) = "Neuen Ordner erstellen"
            Mnu(47) = "Machen Sie einen Ordner direkt auf der Festplatte  oder machen es einen Unterordner dieses Ordners:"
            Mnu(48) = "Neuer Ordnername:"
            Mnu(49) = "Blättern"
            Mnu(50) = "Hinzufügen eines Ordners"
            Mnu(51) = "Der Ordner Textfeld ist leer!"
            Mnu(52) = "Kein Laufwerksbuchstaben gegeben!"
            Mnu(53) = "Alle ausgewählten Dateien löschen?"
            Mnu(54) = "Eine Datei mit diesem Namen existiert bereits!"
            Mnu(55) = "Dateien kopieren nach"
            Mnu(56) = "Schneiden"
            Mnu(57) = "Wählen Sie Alle"
            Mnu(58) = "Ja"
            Mnu(59) = "Keiner"
            Mnu(60) = "Alle"
            Mnu(61) = "Abbrechen"
            Mnu(62) = "Nein"
            Mnu(63) = "Verschieben nach"
            Mnu(64) = "Lyrics Text Scoller schließen"
        End If

        BladerenToolStripMenuItem1.Text = Mnu(49)
        BladerenToolStripMenuItem2.Text = Mnu(49)
        BestandVerplaatsenNaarToolStripMenuItem.Text = Mnu(63)
        BestandVerplaatsenNaarToolStripMenuItem1.Text = Mnu(63)
        AllesSelecterenToolStripMenuItem.Text = Mnu(57)
        AllesSelecterenToolStripMenuItem1.Text = Mnu(57)
        KnippenToolStripMenuItem1.Text = Mnu(56)
        KnippenToolStripMenuItem.Text = Mnu(56)
        MapVerwijderenUitDeLijstToolStripMenuItem1.Text = Mnu(32)
        ' The file count is put into the caption again, because the count caption is rebuilt from
        ' Mnu(1).
        AantalBestandenInDezeMapToolStripMenuItem.Text = Mnu(1) & "    " & ListBox1.Items.Count
        OpenMapToolStripMenuItem.Text = Mnu(50)
        MaakNieweMapToolStripMenuItem.Text = Mnu(46)
        LettertypeKleur.Text = Mnu(4)
        AchtergrondToolStripMenuItem.Text = Mnu(44)
        AchtergrondkleurToolStripMenuItem.Text = Mnu(45)
        VersieToolStripMenuItem.Text = Mnu(42)
        ' Some captions share one entry, for example Mnu(19) here and on ToolStripMenuItem2, and
        ' Mnu(33) on both the Save-as item and the copy-to-other-folder item.
        BladerenToolStripMenuItem.Text = Mnu(19)
        BestandKopierenNaarMenuItem.Text = Mnu(41)
        BestandKopierenNaarToolStripMenuItem.Text = Mnu(41)
        ToolStripMenuItem2.Text = Mnu(19)
        UitToolStripMenuItem.Text = Mnu(40)
        AanToolStripMenuItem.Text = Mnu(39)
        SelecteerBijStartHetLaatstGeopendBestandToolStripMenuItem.Text = Mnu(38)
        BestandPlakkenToolStripMenuItem1.Text = Mnu(35)
        BestandKopierenToolStripMenuItem1.Text = Mnu(34)
        OpslaanAlsToolStripMenuItem.Text = Mnu(33)
        ZoekenToolStripMenuItem2.Text = Mnu(30)
        ToevoegenAanFavorietenToolStripMenuItem1.Text = Mnu(15)
        NaamWijzigenToolStripMenuItem.Text = Mnu(14)
        BestandWissenToolStripMenuItem1.Text = Mnu(13)
        BewerkenToolStripMenuItem.Text = Mnu(37)
        ZoekenToolStripMenuItem1.Text = Mnu(30)
        BestandKopierenToolStripMenuItem.Text = Mnu(34)
        BestandPlakkenToolStripMenuItem.Text = Mnu(35)
        KopierenNaarAndereMapToolStripMenuItem.Text = Mnu(33)

        MapToolStripMenuItem.Text = Mnu(0)
        InstellingenToolStripMenuItem.Text = Mnu(2)
        AantalKolommenToolStripMenuItem.Text = Mnu(3)
        LettertypeToolStripMenuItem.Text = Mnu(4)
        KleurToolStripMenuItem.Text = Mnu(5)
        StandaardAchergrondKleurToolStripMenuItem.Text = Mnu(6)
        HelpToolStripMenuItem.Text = Mnu(7)
        EditorToolStripMenuItem.Text = Mnu(8)
        ReaderToolStripMenuItem.Text = Mnu(9)
        Label1.Text = Mnu(10)
        OpenMetEditorToolStripMenuItem.Text = Mnu(11)
        OpenMetReaderToolStripMenuItem.Text = Mnu(12)
        BestandWissenToolStripMenuItem.Text = Mnu(13)
        HernoemenToolStripMenuItem.Text = Mnu(14)
        ToevoegenAanFavorietenToolStripMenuItem.Text = Mnu(15)
        ' FavorDir takes the translated favorites name, which the folder handler compares with the
        ' combo box entry and the Maps.ini writer compares with each entry; it must therefore be
        ' set before those run.
        FavorDir = Mnu(16)
        TaalToolStripMenuItem.Text = Mnu(25)
        ZoekenToolStripMenuItem.Text = Mnu(30)
        MapVerwijderenUitDeLijstToolStripMenuItem.Text = Mnu(32)
        AfsluitenToolStripMenuItem.Text = Mnu(64)
    End Sub
    ''' <summary>
    ''' Renaming is done in Hernoemen; this handler only forwards the menu click.
    ''' </summary>
    Private Sub HernoemenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HernoemenToolStripMenuItem.Click
        Hernoemen()
    End Sub
End Class
