' Splits one lyric line and its chord line, both held at index n of the Regels and Chords arrays,
' into at most five display rows no wider than NumberOfChars. It breaks only at columns where both
' lines have a space, so each chord stays above its syllable. A trailing color marker is taken off
' the lyric and put back on every piece except the last. Continuation pieces are indented and
' written into the slots after n. The shared index n is moved to the last piece written, and
' DoubledLines, NumberOfFirstSplittedLines and sometimes Addlines grow with it. A line needing
' more than four rows is shown in a message instead of being split.
Partial Public Class Scroller
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Reads and writes Regels and Chords at n up to n+4, overwriting whatever those following
    ''' slots held. The arrays therefore need room up to n+4 when the four-row path cuts again.
    ''' </summary>
    Private Sub Splitsen()

        Dim Regels As String
        Dim Chords As String
        Dim aantalregels As Byte
        Dim aantalakkoorden As Byte
        ' The indent is NrOfSpaces spaces and goes in front of every continuation piece of both
        ' lyric and chords, so their columns stay aligned; zero spaces gives no indent.
        Dim c As String = ""
        For nn As Integer = 1 To NrOfSpaces
            c = c + " "
        Next

        ' StringColor is reset on each call so a marker found on an earlier line is not appended
        ' to this line's pieces.
        StringColor = ""

        ' Nothing is split, and n is left unchanged, unless both the chord line and the lyric line
        ' are non-empty.
        If Me.Chords(n) = "" Then Exit Sub
        If Me.Regels(n) = "" Then Exit Sub

        Me.Regels(n) = Me.Regels(n).TrimEnd(" "c)
        Me.Chords(n) = Me.Chords(n).TrimEnd(" "c)

        ' A lyric made only of spaces passes the check above but becomes empty after trimming; it
        ' is replaced by a four-character filler of spaces and non-breaking spaces.
        If (Len(Me.Chords(n)) > 0) And Me.Regels(n) = "" Then
            Me.Regels(n) = Me.Regels(n) & " " & ChrW(&HA0) & " " & ChrW(&HA0)
        End If


        ' An all-space chord line becomes one space, so the lengths and Mid calls below always see
        ' at least one character.
        If Len(Me.Chords(n)) = 0 Then Me.Chords(n) = " "

        ' Strips one color marker from the lyric end, for example "Hello*" gives StringColor "*"
        ' and "Hello", and "Hello*3" gives "*3" and "Hello".
        If Me.Regels(n).Length > 1 Then

            If Mid(Me.Regels(n), Me.Regels(n).Length, 1) = "*" Then
                StringColor = "*"
                Me.Regels(n) = Strings.Left(Me.Regels(n), Me.Regels(n).Length - 1)
            End If

            If Me.Regels(n).Length > 1 AndAlso ((Mid(Me.Regels(n), Me.Regels(n).Length - 1, 2) = "*4") Or (Mid(Me.Regels(n), Me.Regels(n).Length - 1, 2) = "*3") Or (Mid(Me.Regels(n), Me.Regels(n).Length - 1, 2) = "*2")) Then
                StringColor = Mid(Me.Regels(n), Me.Regels(n).Length - 1, 2)
                Me.Regels(n) = Strings.Left(Me.Regels(n), Me.Regels(n).Length - 2)
            End If

        End If

        Regels = Me.Regels(n)
        Chords = Me.Chords(n)

        ' Rows needed are rounded up, for example a width of 40 and a 95-character lyric gives
        ' 2.375, so 3 rows; exactly 40 characters gives 1.
        aantalregels = CByte(Math.Ceiling(CDbl(Len(Regels)) / CDbl(NumberOfChars)))
        aantalakkoorden = CByte(Math.Ceiling(CDbl(Len(Chords)) / CDbl(NumberOfChars)))

        ' Lines where both lyric and chords fit in one row are left untouched.
        If (aantalregels >= 2) Or (aantalakkoorden >= 2) Then

            ' More than four rows is refused: TopMost is cleared so the message box is not hidden
            ' behind the form, the mouse is shown, the line is displayed, and the method leaves
            ' without splitting or moving n.
            If aantalakkoorden > 4 Then
                Me.TopMost = False
                SetMouseVisible()
                MsgBox(Mnu(53) & vbCrLf & vbCrLf & Me.Chords(n))
                VerbergCursor = Mvisible
                Exit Sub
            End If

            If aantalregels > 4 Then
                Me.TopMost = False
                SetMouseVisible()
                MsgBox(Mnu(53) & vbCrLf & vbCrLf & Me.Regels(n))
                VerbergCursor = Mvisible
                Exit Sub
            End If

            Dim lastlinewascut As Boolean = False
            Dim ChordsCutAgain As Boolean = False

            ' Pads the chords to the lyric length so both can be scanned by the same column. For
            ' example, 50 lyric and 45 chord characters get 4 spaces and then a non-breaking
            ' space. That last column is never a break point.
            If Len(Me.Chords(n)) < Len(Me.Regels(n)) Then
                For i As Integer = 1 To Len(Me.Regels(n)) - Len(Me.Chords(n)) - 1
                    Chords = Chords.Insert(Len(Chords), " ")
                Next
                Chords = Chords.Insert(Len(Chords), ChrW(&HA0))
            End If

            ' A shorter lyric is padded only with non-breaking spaces, so no break point can fall
            ' past the end of the real lyric text.
            If Len(Me.Regels(n)) < Len(Me.Chords(n)) Then
                For i As Integer = 1 To Len(Me.Chords(n)) - Len(Me.Regels(n)) - 1
                    Regels = Regels.Insert(Len(Regels), ChrW(&HA0))
                Next
                Regels = Regels.Insert(Len(Regels), ChrW(&HA0))
            End If

            If aantalakkoorden > aantalregels Then
                lastlinewascut = True
            End If

            ' Always true here: if the lyric fits one row, the outer test means the chords need
            ' two or more rows and therefore more than the lyric.
            If (aantalregels >= 2) OrElse (lastlinewascut = True) Then

                ' The break positions are cleared because a scan that finds no shared space leaves
                ' its position at 0. For example, a LastSpace of 0 makes the first piece empty and
                ' sends the whole text to the next row.
                LastSpace = 0
                LastSpace2 = 0
                LastSpace3 = 0
                LastSpace4 = 0

                ' The first matching block wins. A line where either part needs two rows takes
                ' this path even if the other part needs three, and the cut below supplies the
                ' third row.
                If (aantalregels = 2) Or (aantalakkoorden = 2) Or ((lastlinewascut = True) And (aantalregels = 2)) Then

                    ' Addlines counts one per extra row, but only while TextCheck is set and n is
                    ' within LinesBeforeStart+5.
                    If (TextCheck = True) And (n <= LinesBeforeStart + 5) Then Addlines += 1

                    ' LastSpace becomes the rightmost column within NumberOfChars where lyric and
                    ' chords both hold a space; for example, a width of 10 with shared spaces at
                    ' 4, 8 and 13 gives 8.
                    For h As Integer = 1 To Len(Regels)
                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h <= NumberOfChars Then LastSpace = CByte(h)
                    Next

                    ' The lyric piece is trimmed and gets the marker, while the chord piece is not
                    ' trimmed so chord columns above the lyric stay in place.
                    Me.Regels(n) = Mid(Regels, 1, LastSpace).TrimEnd(" "c) & StringColor
                    Me.Chords(n) = Mid(Chords, 1, LastSpace)

                    ' The remainder goes to slot n+1 behind the indent and, being the last piece,
                    ' gets no marker.
                    Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, Len(Regels) - LastSpace).TrimEnd(" "c)
                    NumberOfFirstSplittedLines += 1

                    Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, Len(Chords) - LastSpace)


                    ' If the chord remainder, indent included, reaches the width, the text is cut
                    ' again into three rows. LastSpace2 is the rightmost shared space at most
                    ' NumberOfChars past LastSpace, and the scan stops one column before the end.
                    If Len(Me.Chords(n + 1)) >= NumberOfChars Then

                        ChordsCutAgain = True

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace <= NumberOfChars Then LastSpace2 = CUShort(h)
                        Next

                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, Len(Chords) - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, Len(Regels) - LastSpace2).TrimEnd(" "c)
                        NumberOfFirstSplittedLines += 1


                        ' n and DoubledLines both count the extra row produced by this second cut.
                        n += 1
                        DoubledLines += 1

                        ' After n moved, Chords(n+1) is the third piece; if it is still too wide a
                        ' warning is shown, but the split is kept.
                        If Len(Me.Chords(n + 1)) > NumberOfChars Then
                            SetMouseVisible()
                            MsgBox(Mnu(138) & vbCrLf & Mnu(139) & vbCrLf & Mnu(140))
                            VerbergCursor = Mvisible
                        End If

                    End If

                    ' Same three-row cut, triggered by a too-wide lyric remainder when the chords
                    ' did not already force it.
                    If (ChordsCutAgain = False) And (Len(Me.Regels(n + 1)) >= NumberOfChars) Then

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace <= NumberOfChars Then LastSpace2 = CUShort(h)
                        Next

                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, Len(Chords) - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, Len(Regels) - LastSpace2).TrimEnd(" "c)
                        NumberOfFirstSplittedLines += 1

                        n += 1
                        DoubledLines += 1
                    End If

                    ' n ends on the last piece written, n+1, or n+2 after a second cut.
                    n += 1
                    DoubledLines += 1

                    Exit Sub

                End If

                If (aantalregels = 3) Or (aantalakkoorden = 3) Or ((aantalregels = 3) And (lastlinewascut = True)) Then

                    If (TextCheck = True) And (n <= LinesBeforeStart + 5) Then Addlines += 2

                    ' One pass finds both breaks: LastSpace settles once h passes NumberOfChars,
                    ' and LastSpace2 keeps the rightmost shared space within NumberOfChars after
                    ' it. For example, a width of 10 with shared spaces at 4, 8, 15 and 19 gives 8
                    ' and 15, since 19 is 11 past 8.
                    For h As Integer = 1 To Len(Regels)
                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h <= NumberOfChars Then LastSpace = CByte(h)
                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace <= NumberOfChars Then LastSpace2 = CUShort(h)
                    Next

                    Me.Regels(n) = Mid(Regels, 1, LastSpace).TrimEnd(" "c) & StringColor
                    Me.Chords(n) = Mid(Chords, 1, LastSpace)
                    Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                    Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                    NumberOfFirstSplittedLines += 1

                    Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, Len(Regels) - LastSpace2).TrimEnd(" "c)
                    Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, Len(Chords) - LastSpace2)

                    NumberOfFirstSplittedLines += 1

                    DoubledLines += 2

                    ' A third chord piece reaching the width makes four rows. LastSpace3 uses a
                    ' strict less-than, so a break exactly NumberOfChars past LastSpace2 is not
                    ' taken.
                    If Len(Me.Chords(n + 2)) >= NumberOfChars Then

                        ChordsCutAgain = True

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace2 < NumberOfChars Then LastSpace3 = CUShort(h)
                        Next

                        ' Row n+1 is rewritten with the same values, and row n+2 now carries the
                        ' marker because it is no longer the last piece.
                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, LastSpace3 - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, LastSpace3 - LastSpace2).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 3) = c & Mid(Chords, LastSpace3 + 1, Len(Chords) - LastSpace3)
                        Me.Regels(n + 3) = c & Mid(Regels, LastSpace3 + 1, Len(Regels) - LastSpace3).TrimEnd(" "c)

                        NumberOfFirstSplittedLines += 1

                        n += 1
                        DoubledLines += 1

                        If Len(Me.Chords(n + 2)) > NumberOfChars Then
                            SetMouseVisible()
                            MsgBox(Mnu(138) & vbCrLf & Mnu(139) & vbCrLf & Mnu(140))
                            VerbergCursor = Mvisible
                        End If

                    End If

                    If (ChordsCutAgain = False) And (Len(Me.Regels(n + 2)) >= NumberOfChars) Then

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace2 < NumberOfChars Then LastSpace3 = CUShort(h)
                        Next

                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        NumberOfFirstSplittedLines += 1

                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, LastSpace3 - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, LastSpace3 - LastSpace2).TrimEnd(" "c) & StringColor
                        NumberOfFirstSplittedLines += 1

                        Me.Chords(n + 3) = c & Mid(Chords, LastSpace3 + 1, Len(Chords) - LastSpace3)
                        Me.Regels(n + 3) = c & Mid(Regels, LastSpace3 + 1, Len(Regels) - LastSpace3).TrimEnd(" "c)
                        NumberOfFirstSplittedLines += 1

                        n += 1
                        DoubledLines += 1

                    End If

                    ' n ends on the last piece written, n+2, or n+3 after a second cut.
                    n += 2
                    DoubledLines += 2

                    Exit Sub

                End If

                ' Reached only when neither part needs two or three rows and neither needs more
                ' than four, so one of them needs exactly four.
                If (aantalregels = 4) Or (aantalakkoorden = 4) Or ((aantalregels = 4) And (lastlinewascut = True)) Then

                    If (TextCheck = True) And (n <= LinesBeforeStart + 5) Then Addlines += 3

                    ' Same single pass as the three-row path, with LastSpace3 chained onto
                    ' LastSpace2 in the same way.
                    For h As Integer = 1 To Len(Regels)

                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h <= NumberOfChars Then LastSpace = CByte(h)
                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace <= NumberOfChars Then LastSpace2 = CUShort(h)
                        If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace2 <= NumberOfChars Then LastSpace3 = CUShort(h)

                    Next

                    Me.Regels(n) = Mid(Regels, 1, LastSpace).TrimEnd(" "c) & StringColor
                    Me.Chords(n) = Mid(Chords, 1, LastSpace)

                    Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                    Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                    NumberOfFirstSplittedLines += 1

                    Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, LastSpace3 - LastSpace2).TrimEnd(" "c) & StringColor
                    Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, LastSpace3 - LastSpace2)
                    NumberOfFirstSplittedLines += 1

                    Me.Regels(n + 3) = c & Mid(Regels, LastSpace3 + 1, Len(Regels) - LastSpace3).TrimEnd(" "c)
                    Me.Chords(n + 3) = c & Mid(Chords, LastSpace3 + 1, Len(Chords) - LastSpace3)
                    NumberOfFirstSplittedLines += 1

                    ' A fourth chord piece reaching the width cuts the line into five rows, the
                    ' most this method produces.
                    If Len(Me.Chords(n + 3)) >= NumberOfChars Then

                        ChordsCutAgain = True

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace3 <= NumberOfChars Then LastSpace4 = CUShort(h)
                        Next

                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, LastSpace3 - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, LastSpace3 - LastSpace2).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 3) = c & Mid(Chords, LastSpace3 + 1, LastSpace4 - LastSpace3)
                        Me.Regels(n + 3) = c & Mid(Regels, LastSpace3 + 1, LastSpace4 - LastSpace3).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 4) = c & Mid(Chords, LastSpace4 + 1, Len(Chords) - LastSpace4)
                        Me.Regels(n + 4) = c & Mid(Regels, LastSpace4 + 1, Len(Regels) - LastSpace4).TrimEnd(" "c)

                        NumberOfFirstSplittedLines += 1

                        ' If the fifth row is still too wide, the whole line is shown in the
                        ' message and the method leaves. Rows n to n+4 are already written, and n
                        ' is not advanced.
                        If Len(Me.Regels(n + 4)) > NumberOfChars Then
                            Me.TopMost = False
                            SetMouseVisible()
                            MsgBox(Mnu(53) & vbCrLf & vbCrLf & Regels)
                            VerbergCursor = Mvisible
                            Exit Sub
                        End If

                        If Len(Me.Chords(n + 4)) > NumberOfChars Then
                            Me.Topmost = False
                            SetMouseVisible()
                            MsgBox(Mnu(53) & vbCrLf & vbCrLf & Chords)
                            VerbergCursor = Mvisible
                            Exit Sub
                        End If

                        n += 1
                        DoubledLines += 1

                        If Len(Me.Chords(n + 3)) > NumberOfChars Then

                            SetMouseVisible()
                            MsgBox(Mnu(138) & vbCrLf & Mnu(139) & vbCrLf & Mnu(140))
                            VerbergCursor = Mvisible

                        End If

                    End If

                    If (ChordsCutAgain = False) And (Len(Me.Regels(n + 3)) >= NumberOfChars) Then

                        For h As Integer = 1 To Len(Chords) - 1
                            If Mid(Regels, h, 1) = " " And Mid(Chords, h, 1) = " " And h - LastSpace3 <= NumberOfChars Then LastSpace4 = CUShort(h)
                        Next

                        Me.Chords(n + 1) = c & Mid(Chords, LastSpace + 1, LastSpace2 - LastSpace)
                        Me.Regels(n + 1) = c & Mid(Regels, LastSpace + 1, LastSpace2 - LastSpace).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 2) = c & Mid(Chords, LastSpace2 + 1, LastSpace3 - LastSpace2)
                        Me.Regels(n + 2) = c & Mid(Regels, LastSpace2 + 1, LastSpace3 - LastSpace2).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 3) = c & Mid(Chords, LastSpace3 + 1, LastSpace4 - LastSpace3)
                        Me.Regels(n + 3) = c & Mid(Regels, LastSpace3 + 1, LastSpace4 - LastSpace3).TrimEnd(" "c) & StringColor
                        Me.Chords(n + 4) = c & Mid(Chords, LastSpace4 + 1, Len(Chords) - LastSpace4)
                        Me.Regels(n + 4) = c & Mid(Regels, LastSpace4 + 1, Len(Regels) - LastSpace4).TrimEnd(" "c)

                        NumberOfFirstSplittedLines += 1

                        If Len(Me.Regels(n + 4)) > NumberOfChars Then
                            Me.Topmost = False
                            SetMouseVisible()
                            MsgBox(Mnu(53) & vbCrLf & vbCrLf & Regels)
                            VerbergCursor = Mvisible
                            Exit Sub
                        End If

                        If Len(Me.Chords(n + 4)) > NumberOfChars Then
                            Me.Topmost = False
                            SetMouseVisible()
                            MsgBox(Mnu(53) & vbCrLf & vbCrLf & Chords)
                            VerbergCursor = Mvisible
                            Exit Sub
                        End If

                        n += 1
                        DoubledLines += 1

                    End If

                End If

                ' Only the four-row path gets here, since the two- and three-row paths leave
                ' earlier; n ends on row n+3, or n+4 after a second cut.
                n += 3
                DoubledLines += 3

            End If

        End If

    End Sub

#End Region

End Class
