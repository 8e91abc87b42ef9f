Imports System.IO
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

#Region "Metronome settings (Dialog2)"
    ''' <summary>
    ''' Readies the beat count from Tellen: MetronoomMaatdelen is the number of beats in a bar
    ''' (the slots that are not 0) and MetronoomTicks starts again at the first beat.
    ''' </summary>
    Friend Sub SetBeats()
        MetronoomMaatdelen = 0
        For i As Integer = 0 To 8
            If Tellen(i) > 0 Then MetronoomMaatdelen += 1
        Next
        MetronoomTicks = 0
    End Sub

    ''' <summary>
    ''' After Cancel, Dialog2 has copied LoadedMetronoom back into Tellen; the beat count follows.
    ''' </summary>
    Friend Sub ResetMetronoom()
        SetBeats()
    End Sub

    ''' <summary>
    ''' Dialog2's Test: Tellen and MetronoomBeats.Interval hold the dialog's pattern and tempo; the
    ''' timer starts again from the first beat.
    ''' </summary>
    Friend Sub TestBPM()
        SetBeats()
        MetronoomBeats.Stop()
        MetronoomBeats.Start()
    End Sub

    ''' <summary>
    ''' Dialog2's OK: its tempo and pattern become the loaded ones and are kept for the open lyric
    ''' in Metronoom.dat.
    ''' Metronoom.dat, in the style of AudioFiles.dat, holds two lines per lyric: the lyric's path,
    ''' then the tempo in BPM, a space and the nine slots of Tellen as digits, e.g.
    ''' "120 322200000" (3 first beat, 2 rest of the first group, 1 second group, 0 no beat).
    ''' A lyric's earlier pair is replaced; with DelMetronoomData it is only removed.
    ''' </summary>
    Friend Sub DialogInput()
        If Not DelMetronoomData Then MetronoomBeatsWaarde = Dialog2.BPMWaarde.Value
        Dim Beats As String = ""
        For i As Integer = 0 To 8
            LoadedMetronoom(i) = Tellen(i)
            Beats &= Tellen(i)
        Next
        SetBeats()
        If FileToOpen = "" Then Exit Sub
        Dim Writer As New StreamWriter(UserMap & "\Temp.$$$", False, System.Text.Encoding.UTF8)
        Dim Reader As New StreamReader(MetronoomDataFile, System.Text.Encoding.UTF8)
        Do While Reader.Peek > -1
            Dim LyrLine As String = Reader.ReadLine
            Dim DataLine As String = Reader.ReadLine
            If UCase(LyrLine) <> UCase(FileToOpen) Then
                Writer.WriteLine(LyrLine)
                Writer.WriteLine(DataLine)
            End If
        Loop
        Reader.Close()
        If Not DelMetronoomData Then Writer.WriteLine(FileToOpen) : Writer.WriteLine(MetronoomBeatsWaarde & " " & Beats)
        Writer.Close()
        File.Delete(MetronoomDataFile)
        File.Move(UserMap & "\Temp.$$$", MetronoomDataFile)
    End Sub
#End Region

End Class
