Imports System.IO
Imports System.Text

''' <summary>
''' The search window: finds lyrics (.lyr) in one folder by name or by a word of their text, and
''' opens the one chosen.
''' </summary>
Public Class ZoekenVenster

    ''' <summary>
    ''' The folder to search. Empty means the folder open in the Browser.
    ''' </summary>
    Friend CommandText As String = ""
    ''' <summary>
    ''' Set by the Scroller: a found lyric opens in the Scroller, not through the Browser.
    ''' </summary>
    Friend FromZoeken As Boolean = False
    Friend Mnu(7) As String
    ''' <summary>
    ''' The full paths of the lyrics in ListBox1, in the same order.
    ''' </summary>
    Private Gevonden As New List(Of String)

    ''' <summary>
    ''' A built-in language name or the path of a language file; fills Mnu and the texts.
    ''' </summary>
    Friend WriteOnly Property CommandMenuTaal As String
        Set(value As String)
            Dim FoundZoekenLanguage As Boolean = False
            Dim FoundEmptyLine As Boolean = False
            ' A language file holds the eight texts on the lines after "<ZOEKENVENSTER>"; a file
            ' without them, or with an empty line among them, gives English.
            If File.Exists(value) Then
                Using objReader As New StreamReader(value, Encoding.UTF8)
                    While objReader.Peek() <> -1 And Not FoundZoekenLanguage
                        If UCase(objReader.ReadLine) = "<ZOEKENVENSTER>" Then FoundZoekenLanguage = True
                    End While
                    For Scheiding = 0 To 7
                        If FoundZoekenLanguage Then Mnu(Scheiding) = objReader.ReadLine
                        If Mnu(Scheiding) = "" Then FoundEmptyLine = True
                    Next
                End Using
            End If
            If Not FoundZoekenLanguage Or FoundEmptyLine Then
                Select Case value
                    Case "Nederlands"
                        Mnu(0) = "Zoeken in map"
                        Mnu(1) = "Zoeken naar:"
                        Mnu(2) = "Op naam"
                        Mnu(3) = "In de tekst"
                        Mnu(4) = "Zoeken"
                        Mnu(5) = "Openen"
                        Mnu(6) = "Sluiten"
                        Mnu(7) = "Niets gevonden"
                    Case "Français"
                        Mnu(0) = "Chercher dans le dossier"
                        Mnu(1) = "Chercher:"
                        Mnu(2) = "Par nom"
                        Mnu(3) = "Dans le texte"
                        Mnu(4) = "Chercher"
                        Mnu(5) = "Ouvrir"
                        Mnu(6) = "Fermer"
                        Mnu(7) = "Rien trouvé"
                    Case "Deutsch"
                        Mnu(0) = "Suche im Ordner"
                        Mnu(1) = "Suchen nach:"
                        Mnu(2) = "Nach Name"
                        Mnu(3) = "Im Text"
                        Mnu(4) = "Suche"
                        Mnu(5) = "Öffnen"
                        Mnu(6) = "Schließen"
                        Mnu(7) = "Nichts gefunden"
                    Case Else
                        Mnu(0) = "Search in folder"
                        Mnu(1) = "Search for:"
                        Mnu(2) = "By name"
                        Mnu(3) = "In the text"
                        Mnu(4) = "Search"
                        Mnu(5) = "Open"
                        Mnu(6) = "Close"
                        Mnu(7) = "Nothing found"
                End Select
            End If
            Label1.Text = Mnu(1)
            RadioButton1.Text = Mnu(2)
            RadioButton2.Text = Mnu(3)
            Zoek_Button.Text = Mnu(4)
            Open_Button.Text = Mnu(5)
            Cancel_Button.Text = Mnu(6)
        End Set
    End Property

    Private Sub ZoekenVenster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CommandText = "" Then CommandText = Browser.LastDir
        Me.Text = Mnu(0) & " : " & CommandText
        TextBox1.Select()
    End Sub

    Private Sub Zoek_Button_Click(sender As System.Object, e As System.EventArgs) Handles Zoek_Button.Click
        ListBox1.Items.Clear()
        Gevonden.Clear()
        If Not Directory.Exists(CommandText) Then
            MsgBox(CommandText & vbCrLf & Mnu(7), MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim Bestanden As String() = Directory.GetFiles(CommandText, "*.lyr")
        Array.Sort(Bestanden)
        For Each Bestand In Bestanden
            ' By name the word is looked for in the file name, else in the whole text; case is
            ' ignored.
            Dim Inhoud As String = Path.GetFileNameWithoutExtension(Bestand)
            If RadioButton2.Checked Then Inhoud = File.ReadAllText(Bestand, Encoding.UTF8)
            If InStr(Inhoud, TextBox1.Text, CompareMethod.Text) > 0 Then
                Gevonden.Add(Bestand)
                ListBox1.Items.Add(Path.GetFileNameWithoutExtension(Bestand))
            End If
        Next
        If ListBox1.Items.Count = 0 Then
            MsgBox(Mnu(7))
        Else
            ListBox1.SelectedIndex = 0
            ListBox1.Select()
        End If
    End Sub

    Private Sub Open_Button_Click(sender As System.Object, e As System.EventArgs) Handles Open_Button.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim Lyric As String = Gevonden(ListBox1.SelectedIndex)
        If FromZoeken Then
            Scroller.FileToOpen = Lyric
            Scroller.OpenLyr()
            Me.Close()
        Else
            ' The Browser selects the lyric by its list text (led by a non-breaking space) and
            ' opens it as its own menu does; that closes this window.
            Browser.CommandText = ChrW(&HA0) & Path.GetFileNameWithoutExtension(Lyric)
            Browser.Setindex()
            Browser.OpenMetReaderToolStripMenuItem.PerformClick()
        End If
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Open_Button.PerformClick()
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then Open_Button.PerformClick()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then Zoek_Button.PerformClick() : e.SuppressKeyPress = True
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
