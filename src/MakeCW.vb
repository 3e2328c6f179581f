' Loads word and clue lists from a text file into Wrds, builds a crossword on the shared BD grid,
' and paints it into Main1.picGrid. GetWords parses DataFileName according to FileFormat and must
' have filled Wrds and TotNumWords before MakeXWord runs. MakeXWord sizes the grid, places a first
' word across the middle with FirstWord, and lets FindWords alternate PutVer and PutHor until
' neither can add a word. FitVer and FitHor look for a legal spot that crosses existing letters,
' PutWordVer and PutWordHor write the word into BD and mark the entry Used, and PutNumbers numbers
' the start cells. All steps share module-level variables such as Index, Cnt, Fit, R, C, Word and
' Clue, and grid rows count upward: row 1 is drawn at the bottom, and a vertical word runs from
' its start row toward row 1.
Imports System.IO
Imports System.Windows
Imports System.Windows.Forms
Imports Crossword_Creator_2.GlobalVars
Module MakeCW

    Public Sub GetWords()
        ' Each block below closes DataFileName and reopens it to read from the start. The counting
        ' passes only enforce limits and keep none of the content.
        Dim MyStream As StreamReader = New StreamReader(DataFileName)
        ' When Cancel is set, nothing is read, and TotNumWords keeps its earlier value for the
        ' checks at the end of the method.
        If Not Cancel Then
            If FileFormat = 1 Or FileFormat = 2 Or FileFormat = 3 Then
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine() ' get words from each line of file and assign to a variable
                    Cnt = Cnt + 1
                Loop
                ' Formats 1, 2 and 3 take a word and its clue from two consecutive lines, so an
                ' odd count would leave the last pair without its second line. Such a file is
                ' refused with TotNumWords set to 0, which the caller sees as no words loaded.
                If (Cnt Mod 2) = 1 Then
                    MsgBox("There is an odd number of lines in your file. The puzzle will not be created." & vbCrLf & vbCrLf & "Hay un numero impar de lineas en su fichero. El crucigrama no estara creado.")
                    TotNumWords = 0
                    MyStream.Close()
                    Exit Sub
                End If
            End If

            If FileFormat = 1 Or FileFormat = 2 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine()
                    Cnt = Cnt + 1
                Loop
                ' The limit is tested on the raw line count, while the message halves it because
                ' two lines make one entry: 3,000 lines are reported as 1500.
                If Cnt > 1000000 Then
                    MsgBox("Number of words must be limited to 150,000. You have " & (Cnt / 2).ToString("F0") & "." & vbCrLf & vbCrLf & "Numero maxima de palabras: 150,000. Usted tiene " & (Cnt / 2).ToString("F0") & ".")
                    TotNumWords = 0
                    MyStream.Close()
                    Exit Sub
                End If
            End If

            ' Formats 4, 5 and 7 hold at most one entry per line, so each line counts once against
            ' the limit.
            If FileFormat = 4 Or FileFormat = 5 Or FileFormat = 7 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine()
                    Cnt = Cnt + 1
                Loop
                If Cnt > 500000 Then
                    MsgBox("Number of words must be limited to 150,000. You have " & (Cnt / 2).ToString("F0") & "." & vbCrLf & vbCrLf & "Numero maxima de palabras: 150,000. Usted tiene " & (Cnt / 2).ToString("F0") & ".")
                    TotNumWords = 0
                    MyStream.Close()
                    Exit Sub
                End If
            End If

            ' Each line adds 2 here because every accepted item is stored in both directions, so
            ' 250,001 lines give 500,002 and exceed the limit.
            If FileFormat = 3 Or FileFormat = 6 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine()
                    Cnt = Cnt + 2
                Loop
                If Cnt > 500000 Then
                    MsgBox("Number of words must be limited to 150,000. You have " & (Cnt / 2).ToString("F0") & "." & vbCrLf & vbCrLf & "Numero maxima de palabras: 150,000. Usted tiene " & (Cnt / 2).ToString("F0") & ".")
                    TotNumWords = 0
                    MyStream.Close()
                    Exit Sub
                End If
            End If

            ' Format 1 has the word on the first line of each pair and its clue on the second.
            ' Both are trimmed, and a pair with either line empty is skipped without taking a
            ' slot.
            If FileFormat = 1 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine().TrimEnd.TrimStart
                    String2 = MyStream.ReadLine().TrimEnd.TrimStart
                    ' create a list with words

                    If String1 <> "" And String2 <> "" Then
                        ' Every character of the raw word must appear in AlphaCharsPH. A single
                        ' character outside it rejects the whole pair through A23 before Cnt
                        ' advances, so Wrds stays packed from index 1 with no gaps.
                        LetIn = True
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                        Next
                        If LetIn = False Then GoTo A23
                        ' Cnt is the 1-based slot in Wrds for this entry and, after the loop, the
                        ' number of entries stored.
                        Cnt = Cnt + 1
                        String1ToWord = ""
                        Cnt2 = 1
                        For I As Integer = 0 To String1.Length - 1
                            ' Characters in AlphaCharsXP are kept, uppercased. A space or hyphen
                            ' is dropped and counts a word break, and any other character is
                            ' dropped silently. If its characters pass AlphaCharsPH, "ice-cream
                            ' cone" gives Word "ICECREAMCONE" and NWords " (3 words)".
                            If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                        Next
                        ' NWords gets a display suffix only for answers of more than one word; a
                        ' single word leaves it empty.
                        If Cnt2 > 1 Then
                            String3 = " (" & Cnt2.ToString & " words)"
                        Else
                            String3 = ""
                        End If
                        Wrds(Cnt).NWords = String3
                        Wrds(Cnt).Word = String1ToWord
                        ' The clue's first character is uppercased and the rest copied unchanged,
                        ' so "frozen dessert" becomes "Frozen dessert". String2 is non-empty here,
                        ' so Substring(0, 1) always has a character. Used is cleared so PutVer and
                        ' PutHor can choose the entry.
                        Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                        For J As Integer = 1 To String2.Length - 1
                            Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                        Next
                        Wrds(Cnt).Used = False

                    End If
A23:
                Loop
                TotNumWords = Cnt
            End If

            ' Format 2 is format 1 with the order swapped: the clue line comes first and the word
            ' line second. Filtering and storage are the same, and rejected pairs skip through
            ' A24.
            If FileFormat = 2 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String2 = MyStream.ReadLine().TrimEnd.TrimStart
                    String1 = MyStream.ReadLine().TrimEnd.TrimStart

                    ' create a list with words
                    If String1 <> "" And String2 <> "" Then
                        LetIn = True
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                        Next
                        If LetIn = False Then GoTo A24
                        Cnt = Cnt + 1
                        String1ToWord = ""
                        Cnt2 = 1
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                        Next
                        If Cnt2 > 1 Then
                            String3 = " (" & Cnt2.ToString & " words)"
                        Else
                            String3 = ""
                        End If
                        Wrds(Cnt).NWords = String3
                        Wrds(Cnt).Word = String1ToWord
                        Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                        For J As Integer = 1 To String2.Length - 1
                            Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                        Next
                        Wrds(Cnt).Used = False

                    End If
A24:
                Loop
                TotNumWords = Cnt
            End If

            ' Format 3 reads pairs like format 1 but stores each pair twice: first with the first
            ' line as word and the second as clue, then with the two swapped. The clue text must
            ' therefore also pass AlphaCharsPH to become an entry, and each half is accepted or
            ' dropped on its own.
            If FileFormat = 3 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine().TrimEnd.TrimStart
                    String2 = MyStream.ReadLine().TrimEnd.TrimStart
                    ' create a list with words
                    If String1 <> "" And String2 <> "" Then
                        LetIn = True
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                        Next
                        ' The empty Then branch means a rejected first half adds nothing, while
                        ' the reversed half below is still tried.
                        If LetIn = False Then
                        Else
                            Cnt = Cnt + 1
                            String1ToWord = ""
                            Cnt2 = 1
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                            Next
                            If Cnt2 > 1 Then
                                String3 = " (" & Cnt2.ToString & " words)"
                            Else
                                String3 = ""
                            End If
                            Wrds(Cnt).NWords = String3
                            Wrds(Cnt).Word = String1ToWord
                            Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                            For J As Integer = 1 To String2.Length - 1
                                Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                            Next
                            Wrds(Cnt).Used = False
                        End If

                        ' Cnt is advanced before the check and taken back on rejection, so a
                        ' dropped reversed half leaves no gap. Example: the pair "dog" / "a pet"
                        ' gives DOG with clue "A pet", then, if AlphaCharsPH accepts its letters
                        ' and the space, APET with suffix " (2 words)" and clue "Dog".
                        Cnt = Cnt + 1
                        String4 = String1
                        String1 = String2
                        String2 = String4
                        LetIn = True
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                        Next
                        If LetIn = False Then
                            Cnt = Cnt - 1
                        Else
                            String1ToWord = ""
                            Cnt2 = 1
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                            Next
                            If Cnt2 > 1 Then
                                String3 = " (" & Cnt2.ToString & " words)"
                            Else
                                String3 = ""
                            End If
                            Wrds(Cnt).NWords = String3
                            Wrds(Cnt).Word = String1ToWord
                            Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                            For J As Integer = 1 To String2.Length - 1
                                Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                            Next
                            Wrds(Cnt).Used = False
                        End If

                    End If
                Loop
                TotNumWords = Cnt
            End If

            ' Format 4 has one entry per line: the word before the first occurrence of Sep and the
            ' clue after it, each trimmed again. With a separator of "=", "cat = feline pet" gives
            ' word "cat" and clue "feline pet".
            If FileFormat = 4 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String4 = MyStream.ReadLine.TrimEnd.TrimStart
                    ' create a list with words
                    If String4.Contains(Sep) Then
                        I = String4.IndexOf(Sep)
                        String1 = String4.Substring(0, I).Trim
                        String2 = String4.Substring(I + Sep.Length, String4.Length - (I + Sep.Length)).Trim

                        If String1 <> "" And String2 <> "" Then
                            LetIn = True
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                            Next
                            If LetIn = False Then GoTo A27
                            Cnt = Cnt + 1
                            String1ToWord = ""
                            Cnt2 = 1
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                            Next
                            If Cnt2 > 1 Then
                                String3 = " (" & Cnt2.ToString & " words)"
                            Else
                                String3 = ""
                            End If
                            Wrds(Cnt).NWords = String3
                            Wrds(Cnt).Word = String1ToWord
                            Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                            For J As Integer = 1 To String2.Length - 1
                                Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                            Next
                            Wrds(Cnt).Used = False
                        End If
                    End If
A27:
                Loop
                TotNumWords = Cnt
            End If

            ' Format 5 splits lines as format 4 does, but the clue comes before Sep and the word
            ' after it.
            If FileFormat = 5 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String4 = MyStream.ReadLine.TrimEnd.TrimStart
                    ' create a list with words
                    If String4.Contains(Sep) Then
                        I = String4.IndexOf(Sep)
                        String2 = String4.Substring(0, I).Trim
                        String1 = String4.Substring(I + Sep.Length, String4.Length - (I + Sep.Length)).Trim

                        If String1 <> "" And String2 <> "" Then
                            LetIn = True
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                            Next
                            If LetIn = False Then GoTo A26
                            Cnt = Cnt + 1
                            String1ToWord = ""
                            Cnt2 = 1
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                            Next
                            If Cnt2 > 1 Then
                                String3 = " (" & Cnt2.ToString & " words)"
                            Else
                                String3 = ""
                            End If
                            Wrds(Cnt).NWords = String3
                            Wrds(Cnt).Word = String1ToWord
                            Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                            For J As Integer = 1 To String2.Length - 1
                                Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                            Next
                            Wrds(Cnt).Used = False
                        End If
                    End If

A26:
                Loop
                TotNumWords = Cnt
            End If

            ' Format 6 splits each line like format 4 and, like format 3, adds both directions:
            ' the left side as word with the right as clue, then the right side as word with the
            ' left as clue. Each direction passes or fails AlphaCharsPH on its own.
            If FileFormat = 6 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String4 = MyStream.ReadLine.TrimEnd.TrimStart
                    ' create a list with words
                    If String4.Contains(Sep) Then
                        I = String4.IndexOf(Sep)
                        String1 = String4.Substring(0, I).Trim
                        String2 = String4.Substring(I + Sep.Length, String4.Length - (I + Sep.Length)).Trim

                        If String1 <> "" And String2 <> "" Then
                            LetIn = True
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                            Next
                            ' A rejected first direction only skips storage here; the swap below
                            ' still runs and the second direction is tried.
                            If LetIn = False Then
                            Else
                                Cnt = Cnt + 1
                                String1ToWord = ""
                                Cnt2 = 1
                                For I As Integer = 0 To String1.Length - 1
                                    If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                                Next
                                If Cnt2 > 1 Then
                                    String3 = " (" & Cnt2.ToString & " words)"
                                Else
                                    String3 = ""
                                End If
                                Wrds(Cnt).NWords = String3
                                Wrds(Cnt).Word = String1ToWord
                                Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                                For J As Integer = 1 To String2.Length - 1
                                    Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                                Next
                                Wrds(Cnt).Used = False
                            End If

                            ' The swap reuses String4, which held the raw line and is not needed
                            ' any more.
                            String4 = String1
                            String1 = String2
                            String2 = String4
                            LetIn = True
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                            Next
                            ' Here Cnt advances only after the check passes, so a rejected second
                            ' direction jumps to A25 with nothing to undo.
                            If LetIn = False Then GoTo A25
                            Cnt = Cnt + 1
                            String1ToWord = ""
                            Cnt2 = 1
                            For I As Integer = 0 To String1.Length - 1
                                If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                            Next
                            If Cnt2 > 1 Then
                                String3 = " (" & Cnt2.ToString & " words)"
                            Else
                                String3 = ""
                            End If
                            Wrds(Cnt).NWords = String3
                            Wrds(Cnt).Word = String1ToWord
                            Wrds(Cnt).Clue = String2.Substring(0, 1).ToUpper
                            For J As Integer = 1 To String2.Length - 1
                                Wrds(Cnt).Clue = Wrds(Cnt).Clue & String2.Substring(J, 1)
                            Next
                            Wrds(Cnt).Used = False
                        End If
                    End If
A25:
                Loop
            End If

            ' Format 7 has one word per line and no clues, so Clue is left empty and no pairing or
            ' separator applies.
            If FileFormat = 7 Then
                MyStream.Close() : MyStream = New StreamReader(DataFileName)
                Cnt = 0
                Do While Not MyStream.EndOfStream
                    String1 = MyStream.ReadLine().TrimEnd.TrimStart
                    String2 = ""
                    If String1 <> "" Then
                        LetIn = True
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsPH.Contains(String1.Substring(I, 1).ToUpper) = False Then LetIn = False
                        Next
                        If LetIn = False Then GoTo A28
                        Cnt = Cnt + 1
                        String1ToWord = ""
                        Cnt2 = 1
                        For I As Integer = 0 To String1.Length - 1
                            If AlphaCharsXP.Contains(String1.Substring(I, 1).ToUpper) Then String1ToWord = String1ToWord & String1.Substring(I, 1).ToUpper Else If String1.Substring(I, 1) = " " Or String1.Substring(I, 1) = "-" Then Cnt2 = Cnt2 + 1
                        Next
                        If Cnt2 > 1 Then
                            String3 = " (" & Cnt2.ToString & " words)"
                        Else
                            String3 = ""
                        End If
                        Wrds(Cnt).NWords = String3
                        Wrds(Cnt).Word = String1ToWord
                        Wrds(Cnt).Clue = ""
                        Wrds(Cnt).Used = False

                    End If
A28:
                Loop
            End If
            ' Every format ends here with TotNumWords equal to the last filled slot; the early
            ' exits above set it to 0 instead.
            TotNumWords = Cnt
        End If
        MyStream.Close()

        ' Marks is checked against the stored, uppercased words only; the clues keep their
        ' characters as read.
        If TotNumWords > 0 Then
            MarksIn = False
            For J As Integer = 1 To TotNumWords
                String1 = Wrds(J).Word
                For I As Integer = 0 To String1.Length - 1

                    If Marks.Contains(String1.Substring(I, 1)) Then MarksIn = True
                Next
            Next
            If MarksIn Then
                ' Only the seven letters tested below are replaced, one character at a time, so
                ' any other character in Marks stays as it is. For example "NIÑO" becomes "NINO".
                ' Answering No keeps the words as stored.
                MyResult = MsgBox("Do you want to remove diacritical marks in Spanish words (Í > I, Ñ > N, etc. )?" & vbCrLf & vbCrLf & "Desea quitar marcas diacríticas (Í > I, Ñ > N, etc. )?", MsgBoxStyle.YesNo)
                If MyResult = vbYes Then
                    For J As Integer = 1 To TotNumWords
                        String1 = Wrds(J).Word
                        String2 = ""
                        For I As Integer = 0 To String1.Length - 1
                            String3 = String1.Substring(I, 1)
                            If String3 = "Á" Then String3 = "A"
                            If String3 = "É" Then String3 = "E"
                            If String3 = "Í" Then String3 = "I"
                            If String3 = "Ó" Then String3 = "O"
                            If String3 = "Ú" Then String3 = "U"
                            If String3 = "Ñ" Then String3 = "N"
                            If String3 = "Ü" Then String3 = "U"
                            String2 = String2 & String3
                        Next
                        Wrds(J).Word = String2
                    Next
                End If
            End If

            ' Loading succeeded: the placing button is enabled, saving is disabled until a new
            ' puzzle is made, and the size, placed and percentage labels from any earlier puzzle
            ' are cleared.
            WordsLoaded = True
            Main1.butPlaceWords.Enabled = True
            Main1.toolSaveCreation.Enabled = False
            Main1.EnableCreatePuzzle()
            Main1.lblTotal.Text = TotNumWords.ToString
            Main1.lblSize.Text = ""
            Main1.lblPlaced.Text = ""
            Main1.LblPerNum.Text = ""
            Main1.Refresh()
        Else
            ' With no usable entry, WordsLoaded is cleared and the form's controls are disabled
            ' through DisableAll.
            WordsLoaded = False
            MsgBox("There are no words to work with." & vbCrLf & vbCrLf & "No hay ninguna palabras.")
            Main1.DisableAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the Used flag on each loaded entry and sets the placed count NumWords back to 0.
    ''' MakeXWord calls it together with ResetBoard before each minimum-mode attempt, so a new
    ''' attempt can use every word again.
    ''' </summary>
    Public Sub ResetWords()
        ' reset w array so no word has been used
        For R As Integer = 1 To TotNumWords
            Wrds(R).Used = False
        Next
        NumWords = 0
    End Sub
    ''' <summary>
    ''' Lets the user pick a .txt word list, shows its name in Main1 and Format1, stores the full
    ''' path in DataFileName and then shows Format1. OldFileName keeps the text TxtFile held before
    ''' the dialog opened.
    ''' </summary>
    Public Sub LoadFile()
        OldFileName = Main1.TxtFile.Text
        Dim FileDialog1 As New OpenFileDialog
        FileDialog1.Filter = "(*.txt)|*.txt"
        ' The dialog opens in the Words folder under the application's startup path.
        DirName = Application.StartupPath & "\Words\"
        FileDialog1.InitialDirectory = DirName
        MyResult = FileDialog1.ShowDialog
        ' Cancelling the dialog leaves DataFileName and both text boxes unchanged.
        If MyResult <> DialogResult.Cancel Then
            Dim S As String
            S = FileDialog1.FileName
            ' Walks back to the last "\" or "/" so that only the file name is shown:
            ' "...\Words\list.txt" shows "list.txt". If none is found before index 0, the full path
            ' is shown.
            J2 = S.Length - 1
            String1 = S.Substring(J2, 1)
            Do Until String1 = "\" Or String1 = "/" Or J2 = 0
                J2 = J2 - 1
                String1 = S.Substring(J2, 1)
            Loop
            Dim FN As String = ""
            If J2 > 0 Then FN = S.Substring(J2 + 1)
            If FN <> "" Then
                Main1.TxtFile.Text = FN
                Format1.txtFileName.Text = FN
            Else
                Main1.TxtFile.Text = FileDialog1.FileName
                Format1.txtFileName.Text = FileDialog1.FileName
            End If
            Main1.TxtFile.SelectionStart = Main1.TxtFile.Text.Length
            ' GetWords reads from this full path, not from the short name shown in the text boxes.
            DataFileName = FileDialog1.FileName
            Format1.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reads the size, word-length, time and loop settings from Main1, checks them and then builds
    ''' a puzzle in one of two modes. With RadMinimum checked it sizes a square grid from the words
    ''' and repeats whole attempts, growing the grid by one until every word is placed or the size
    ''' passes 30. With RadCustom checked it uses the given rows and columns and keeps adding words
    ''' to the board until no more fit or the time runs out.
    ''' </summary>
    Public Sub MakeXWord()
        Dim Iter, Iter1, NumHigh As Integer
        Dim PerHigh, PerNum As Double

        ' Val returns 0 for text that does not start with a number, so an empty box falls onto the
        ' lower limits below.
        ElapsedTime = Val(Main1.txtMaxTime.Text)
        MinWord = Val(Main1.txtMinWord.Text)
        MaxWord = Val(Main1.txtMaxWord.Text)

        ' Word lengths are clamped to 2..30 and the box is rewritten to match; afterwards MaxWord
        ' is raised to MinWord when smaller, so a minimum of 8 and a maximum of 5 become 8 and 8.
        If MinWord < 2 Then
            Main1.txtMinWord.Text = "2"
            MinWord = Val(Main1.txtMinWord.Text)
        End If

        If MinWord > 30 Then
            Main1.txtMinWord.Text = "30"
            MinWord = Val(Main1.txtMinWord.Text)
        End If

        If MaxWord < 2 Then
            Main1.txtMaxWord.Text = "2"
            MaxWord = Val(Main1.txtMaxWord.Text)
        End If

        If MaxWord > 30 Then
            Main1.txtMaxWord.Text = "30"
            MaxWord = Val(Main1.txtMaxWord.Text)
        End If

        If MaxWord < MinWord Then
            MaxWord = MinWord
            Main1.txtMaxWord.Text = MaxWord.ToString
        End If

        ' In custom mode the time limit must be 5..60 seconds. An out-of-range value is corrected
        ' in the box and the method returns, so nothing is built until the user starts again.
        If Main1.RadCustom.Checked Then
            If ElapsedTime > 60 Then
                MsgBox("Time must not be more than 60." & vbCrLf & vbCrLf & "El tiempo maximo es 60.")
                Main1.txtMaxTime.Text = "60"
                ElapsedTime = Val(Main1.txtMaxTime.Text)
                Exit Sub
            End If

            If ElapsedTime < 5 Then
                MsgBox("Time must be at least 5." & vbCrLf & vbCrLf & "El tiempo minimo es 5.")
                Main1.txtMaxTime.Text = "5"
                ElapsedTime = Val(Main1.txtMaxTime.Text)
                Exit Sub
            End If

            If Val(Main1.txtMinWord.Text) < 1000 Then
                MinWord = Val(Main1.txtMinWord.Text)
            Else
                Main1.txtMinWord.Text = "2"
                MinWord = Val(Main1.txtMinWord.Text)
            End If
            If Val(Main1.txtMaxWord.Text) < 1000 Then
                MaxWord = Val(Main1.txtMaxWord.Text)
            Else
                Main1.txtMaxWord.Text = "20"
                MaxWord = Val(Main1.txtMaxWord.Text)
            End If

            If MinWord < 2 Then
                MsgBox("Minimum word length must be at least 2." & vbCrLf & vbCrLf & "El minimo de letras es 2.")
                Main1.txtMinWord.Text = "2"
                MinWord = Val(Main1.txtMinWord.Text)
                Exit Sub
            End If

            If MinWord < MinWord Then
                MsgBox("Maximum word length must be at least minimum word length.")
                Main1.txtMaxWord.Text = Main1.txtMinWord.Text
                MaxWord = Val(Main1.txtMaxWord.Text)
                Exit Sub
            End If
        End If

        ' Minimum mode needs 10..100 attempts per grid size; as with the time check, a bad value
        ' is corrected and nothing is built.
        If Main1.RadMinimum.Checked Then
            If Val(Main1.txtIter.Text) < 10 Then
                MsgBox("Number of loops must be at least 10." & vbCrLf & vbCrLf & "El bucle minimo es 10.")
                Main1.txtIter.Text = "10"
                Exit Sub
            End If

            If Val(Main1.txtIter.Text) > 100 Then
                MsgBox("Number of loops must be less than or equal to 100." & vbCrLf & vbCrLf & "El bucle maximo es 100.")
                Main1.txtIter.Text = "100"
                Exit Sub
            End If
        End If

        ' The longest entry becomes the first word. With ties the earliest index wins, because the
        ' test is strictly greater.
        If Main1.RadMinimum.Checked Then
            MaxLength = 0
            For I As Integer = 1 To TotNumWords
                If Wrds(I).Word.Length > MaxLength Then
                    MaxLength = Wrds(I).Word.Length
                    FirstIndex = I
                End If
            Next
        End If

        ' if minimum is selected then create the best board possible with all the words in the input file

        If Main1.RadMinimum.Checked Then
            ' Cnt totals the letters of all entries, and Cnt2 grows from the longest word until
            ' the square would hold them at 55% fill. With 200 letters and a longest word of 10,
            ' 19 x 19 x 0.55 = 198.55 is too small and 20 x 20 x 0.55 = 220 is enough, so the grid
            ' starts at 20 x 20.
            Cnt = 0
            For J As Integer = 1 To TotNumWords
                Cnt = Cnt + Wrds(J).Word.Length
            Next
            Cnt2 = MaxLength
            Do While Cnt2 * Cnt2 * 0.55 < Cnt
                Cnt2 = Cnt2 + 1
            Loop
            ' The current size is kept in I3 and I4 so it can be restored when the computed size
            ' would exceed 30.
            I3 = XWordSizeHor
            I4 = XWordSizeVer
            XWordSizeHor = Cnt2
            XWordSizeVer = Cnt2

            If Cnt2 > 30 Then
                MsgBox("There are too many words in the file." & vbCrLf & vbCrLf & "Hay demasiadas palabras en el fichero.")
                XWordSizeHor = I3
                XWordSizeVer = I4
                Exit Sub
            End If
        Else

            ' Custom mode takes columns and rows from the boxes; the range checks follow below.
            If Val(Main1.txtCols.Text) < 1000 Then
                XWordSizeHor = Val(Main1.txtCols.Text)
            Else
                Main1.txtCols.Text = "30"
                XWordSizeHor = Val(Main1.txtCols.Text)
            End If

            If Val(Main1.txtRows.Text) < 1000 Then
                XWordSizeVer = Val(Main1.txtRows.Text)
            Else
                Main1.txtRows.Text = "30"
                XWordSizeVer = Val(Main1.txtRows.Text)
            End If
        End If

        If Main1.RadCustom.Checked Then
            If XWordSizeHor > 30 Then
                MsgBox("Number of columns must be within 30." & vbCrLf & vbCrLf & "La columna maximo es 30.")
                Main1.txtCols.Text = "30"
                XWordSizeHor = Val(Main1.txtCols.Text)
                Exit Sub
            End If

            If XWordSizeHor < 5 Then
                MsgBox("Number of columns must be at least 5." & vbCrLf & vbCrLf & "La columna minimo es 5.")
                Main1.txtCols.Text = "5"
                XWordSizeHor = Val(Main1.txtCols.Text)
                Exit Sub
            End If

            If XWordSizeVer > 30 Then
                MsgBox("Number of rows must be within 30." & vbCrLf & vbCrLf & "La fila maxima es 30.")
                Main1.txtRows.Text = "30"
                XWordSizeVer = Val(Main1.txtRows.Text)
                Exit Sub
            End If

            If XWordSizeVer < 5 Then
                MsgBox("Number of rows must be at least 5." & vbCrLf & vbCrLf & "La fila minima es 5.")
                Main1.txtRows.Text = "5"
                XWordSizeVer = Val(Main1.txtRows.Text)
                Exit Sub
            End If
        End If

        ' In minimum mode the longest allowed word in each direction is the grid side; MinWordHor
        ' and MinWordVer are not set in that mode and keep whatever they held.
        MaxWordHor = XWordSizeHor
        MaxWordVer = XWordSizeVer

        ' In custom mode each direction's length limits are the user's limits capped by that side:
        ' a 12-column, 8-row grid with MaxWord 10 gives MaxWordHor 10 and MaxWordVer 8.
        If Main1.RadCustom.Checked Then
            MaxWordHor = MaxWord
            If MaxWordHor > XWordSizeHor Then MaxWordHor = XWordSizeHor
            MaxWordVer = MaxWord
            If MaxWordVer > XWordSizeVer Then MaxWordVer = XWordSizeVer
            MinWordHor = MinWord
            If MinWordHor > XWordSizeHor Then MinWordHor = XWordSizeHor
            MinWordVer = MinWord
            If MinWordVer > XWordSizeVer Then MinWordVer = XWordSizeVer
        End If

        If Main1.RadCustom.Checked Then
            Cnt = 0
            Do
                ' Random draws look for a first word whose length suits a row. Int(Rnd() *
                ' TotNumWords) lies in 0..TotNumWords - 1, and 0 is lifted to 1. After TotNumWords
                ' + 2 draws the last draw is kept even if its length is out of range.
                FirstIndex = Int(Rnd() * TotNumWords)
                Cnt = Cnt + 1
                If FirstIndex < 1 Then FirstIndex = 1
                If FirstIndex > TotNumWords Then FirstIndex = TotNumWords
            Loop Until (Wrds(FirstIndex).Word.Length <= MaxWordHor And Wrds(FirstIndex).Word.Length >= MinWordHor) Or Cnt > TotNumWords + 2
            ' The first word is placed while the middle cell is empty. One longer than the row
            ' would run off the grid, so then nothing is built.
            If Wrds(FirstIndex).Word.Length > XWordSizeHor And BD(Int(XWordSizeVer / 2) + 1, Int(XWordSizeHor / 2) + 1).Letter = "" Then
                MsgBox("No word was found that fits across the grid." & vbCrLf & vbCrLf & "No se encontro ninguna palabra que quepa en el crucigrama.")
                Exit Sub
            End If
        End If

        ' Iter is the number of attempts per size in minimum mode; Iter1 and NumHigh count the
        ' attempts and the best number placed at the current size, and PerHigh the best fill.
        Iter = Val(Main1.txtIter.Text)
        PerHigh = 0.0
        NumHigh = 0
        Main1.Cursor = Cursors.WaitCursor

        If Main1.RadMinimum.Checked Then
            Main1.lblPlaced.Text = ""
            ' In minimum mode the grid is square, so the width is shown for both sides.
            Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeHor.ToString
        End If
        Main1.lblTotal.Text = TotNumWords.ToString
        Main1.LblPerNum.Text = ""
        Main1.DisableAll()
        Main1.Refresh()

        If Main1.RadCustom.Checked Then
            Main1.lblPlaced.Text = ""
            Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeVer.ToString
            Main1.Refresh()
        End If
        ' Custom mode paints the empty grid once; PutWordVer and PutWordHor then redraw the board
        ' as each word is placed.
        If Main1.RadCustom.Checked Then
            ClearGrid(True)
            Drawboard(False, False)
        End If
        CWMade = False

        ' Seconds since midnight; PutVer and PutHor compute EndTime the same way and compare the
        ' difference with ElapsedTime.
        StartTime = System.DateTime.Now.Second + System.DateTime.Now.Minute * 60 + System.DateTime.Now.Hour * 3600

        If Main1.RadMinimum.Checked Then ClearGrid(True)

        ' Each pass is one attempt. Minimum mode wipes the board and the Used flags first. Custom
        ' mode keeps BD, so a filled middle cell skips FirstWord and FindWords adds to whatever is
        ' already on the board.
        Do
            If Main1.RadMinimum.Checked Then
                ResetBoard()
                ResetWords()
            End If

            ' Randomize reseeds Rnd from the system timer, so each attempt draws different words.
            Randomize()

            If BD(Int(XWordSizeVer / 2) + 1, Int(XWordSizeHor / 2) + 1).Letter = "" Then FirstWord()

            ' PutVer or PutHor set TimeUp when the custom time limit passes; FindWords returns as
            ' soon as that happens.
            TimeUp = False
            FindWords()

            If Main1.RadCustom.Checked Then
                If TimeUp = True Then
                    ' A custom run that timed out keeps its partial board. PerNum is the
                    ' percentage of filled cells, so 90 letters on a 10 x 15 grid give 60.0. The
                    ' cells are numbered and A1 skips the common finish below.
                    PerNum = 0.0
                    For I As Integer = 1 To XWordSizeVer
                        For J As Integer = 1 To XWordSizeHor
                            If (BD(I, J).Letter <> "") Then
                                PerNum = PerNum + 1
                            End If
                        Next J
                    Next I
                    PerNum = (100.0 * PerNum) / (XWordSizeVer * XWordSizeHor)
                    Main1.LblPerNum.Text = PerNum.ToString("F1")
                    Main1.lblPlaced.Text = NumWords.ToString
                    Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeVer.ToString
                    Main1.txtMaxTime.Text = ElapsedTime.ToString
                    Main1.txtMaxTime.Refresh()
                    Main1.Refresh()
                    MsgBox("Time is out." & vbCrLf & vbCrLf & "El tiempo ha terminado.", MsgBoxStyle.OkOnly, "Timer")
                    CWMade = True
                    Main1.toolSaveCreation.Enabled = True
                    Main1.butRedraw.Enabled = True
                    Main1.butReset.Enabled = True
                    Main1.butPlaceWords.Enabled = True
                    Main1.EnableCreatePuzzle()
                    PutNumbers()
                    Main1.Timer1.Enabled = True
                    GoTo A1
                End If
            End If

            ' Minimum mode records the best fill and the best placed count at this size, and stops
            ' as soon as one attempt places every entry.
            If Main1.RadMinimum.Checked Then
                PerNum = 0.0
                For I As Integer = 1 To XWordSizeVer
                    For J As Integer = 1 To XWordSizeHor
                        If (BD(I, J).Letter <> "") Then
                            PerNum = PerNum + 1
                        End If
                    Next J
                Next I
                PerNum = (100.0 * PerNum) / (XWordSizeVer * XWordSizeHor)
                If (PerNum > PerHigh) Then
                    PerHigh = PerNum
                End If
                If (NumWords > NumHigh) Then
                    NumHigh = NumWords
                End If

                If NumWords >= TotNumWords Then Exit Do
                ' Iter1 starts at 0 and is reset to 1 after a size change, so with Iter 10 the
                ' first size gets 11 attempts and each later size 10.
                Iter1 = Iter1 + 1


                If Iter1 > Iter Then
                    Main1.lblPlaced.Text = NumHigh.ToString
                    Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeHor.ToString
                    Main1.Refresh()
                    ' The grid grows by one cell in each direction and the counts start over; the
                    ' label first shows the best count of the size just left.
                    XWordSizeHor = XWordSizeHor + 1
                    XWordSizeVer = XWordSizeVer + 1

                    ' Past 30 the run is given up: the size is set back to 30, board and flags are
                    ' cleared, and A1 skips numbering and the finish steps.
                    If XWordSizeHor > 30 Then
                        MsgBox("There are too many words in the file." & vbCrLf & "Or, the words could not be connected." & vbCrLf & vbCrLf & "Hay demasiado palabras en el fichero." & vbCrLf & "O, las palabras no pueden ser conectado.")
                        XWordSizeHor = 30
                        XWordSizeVer = 30
                        ResetBoard()
                        ResetWords()
                        GoTo A1
                    End If

                    Iter1 = 1
                    NumHigh = 0
                    PerHigh = 0.0
                    Main1.Refresh()

                End If
            Else
                ' Custom mode makes a single pass; reaching here means FindWords stopped without
                ' timing out.
                Exit Do
            End If

        Loop

        ' The board from the last attempt is numbered and measured; in minimum mode the loop only
        ' ends this way when that attempt placed every entry.
        PutNumbers()

        PerNum = 0.0
        For I As Integer = 1 To XWordSizeVer
            For J As Integer = 1 To XWordSizeHor
                If (BD(I, J).Letter <> "") Then
                    PerNum = PerNum + 1
                End If
            Next J
        Next I
        PerNum = (100.0 * PerNum) / (XWordSizeVer * XWordSizeHor)

        ' Minimum mode writes the final square size back into the row and column boxes.
        If Main1.RadMinimum.Checked Then
            Main1.lblPlaced.Text = NumHigh.ToString
            Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeHor.ToString
            Main1.txtRows.Text = XWordSizeHor.ToString
            Main1.txtCols.Text = XWordSizeHor.ToString
        End If

        Main1.LblPerNum.Text = PerNum.ToString("F1")
        Main1.Refresh()
        Main1.Timer1.Enabled = True
        CWMade = True
        Main1.toolSaveCreation.Enabled = True
        Main1.butRedraw.Enabled = True
        Main1.butReset.Enabled = True
        Main1.butPlaceWords.Enabled = True
        Main1.EnableCreatePuzzle()

' Both finish paths and the give-up path arrive here. Custom mode refreshes the labels and the
' time box, which FindWords has been counting down.
A1:
        If Main1.RadCustom.Checked Then
            Main1.lblPlaced.Text = NumWords.ToString
            Main1.lblSize.Text = XWordSizeHor.ToString + " x " + XWordSizeVer.ToString
            Main1.txtMaxTime.Text = ElapsedTime.ToString
            Main1.txtMaxTime.Refresh()
            Main1.Refresh()
        End If

        Main1.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Clears every field of BD over indices 0..30 in both directions, which covers any grid up to
    ''' 30 x 30 plus row and column 0. The Width and Height values that FirstWord stores are not
    ''' touched here.
    ''' </summary>
    Public Sub ResetBoard()

        ' initialize game board

        For I As Integer = 0 To 30
            For J As Integer = 0 To 30
                BD(I, J).Num = 0
                BD(I, J).Letter = ""
                BD(I, J).HorClue = False
                BD(I, J).VerClue = False
                BD(I, J).HorWord = ""
                BD(I, J).VerWord = ""
                BD(I, J).HorClueS = ""
                BD(I, J).VerClueS = ""
                BD(I, J).HorNum = ""
                BD(I, J).VerNum = ""
            Next
        Next
    End Sub

    ''' <summary>
    ''' Places Wrds(FirstIndex) across, centred in the middle row: on a 15 x 15 grid a 7-letter word
    ''' gets R = Int(7.5) + 1 = 8 and C = Int(4) + 1 = 5, filling columns 5 to 11. NumWords becomes
    ''' 1 and WordArr starts with this word, which later placements extend. The grid size is also
    ''' kept as text in BD(1, 1).Width and BD(1, 2).Height.
    ''' </summary>
    Public Sub FirstWord()

        Word = Wrds(FirstIndex).Word
        Wrds(FirstIndex).Used = True
        C = Int((XWordSizeHor - Word.Length) / 2) + 1
        R = Int(XWordSizeVer / 2) + 1
        BD(1, 1).Width = XWordSizeHor.ToString
        BD(1, 2).Height = XWordSizeVer.ToString
        BD(R, C).HorClue = True
        RecNum = FirstIndex
        BD(R, C).HorNum = Wrds(RecNum).NWords
        BD(R, C).HorWord = Wrds(RecNum).Word
        BD(R, C).HorClueS = Wrds(RecNum).Clue
        NumWords = 1
        WordArr(NumWords) = Word
        For J As Integer = 1 To Word.Length
            BD(R, C + J - 1).Letter = Word(J - 1)
        Next
    End Sub

    ''' <summary>
    ''' Searches for the first spot where Word can go down and cross the board legally, returning
    ''' its start cell through R and C. A vertical word runs from row R toward row 1, which
    ''' Drawboard shows top to bottom, so Row starts at WL to keep the last letter on row 1 or
    ''' higher. Columns are scanned left to right and rows from low to high, and the first spot that
    ''' passes every rule wins.
    ''' </summary>
    Public Function FitVer(ByVal Word As String, ByVal Clue As String, ByRef R As Integer, ByRef C As Integer) As Boolean

        WL = Word.Length
        FitVer = False
        For Col As Integer = 1 To XWordSizeHor
            For Row As Integer = WL To XWordSizeVer

                ' find out if any letters preceed from R,C
                FitVer2 = True
                ' Fit is the shared flag PutVer also uses; PutVer reads it before calling FitVer
                ' and sets it again on each loop pass. Rule 1: at least one cell of the span must
                ' already hold a letter, so every new word is connected to the board.
                Fit = False
                For I As Integer = 1 To WL
                    If BD(Row - I + 1, Col).Letter <> "" Then Fit = True
                Next I
                If Not Fit Then
                    FitVer2 = False
                Else
                    ' Rule 2: no cell of the span may already start a vertical word. Only start
                    ' cells carry VerClue, so this catches a vertical word that begins inside the
                    ' span.
                    For I As Integer = 1 To WL
                        If BD(Row - I + 1, Col).VerClue Then
                            FitVer2 = False
                            GoTo A2
                        End If
                    Next I

                    ' find out if no more letters follow the word

A2:
                    ' Rule 3: the cell just before the start (Row + 1) and the cell just past the
                    ' end (Row - WL) must be empty, so the word does not run into letters in its
                    ' own column.
                    If Row <> XWordSizeVer Then
                        If BD(Row + 1, Col).Letter <> "" Then FitVer2 = False
                    End If
                    If Row > WL Then
                        If BD(Row - WL, Col).Letter <> "" Then FitVer2 = False
                    End If

                    ' find out if word sticks out

                    For I As Integer = 1 To WL
                        ' Rule 4: each filled cell must already hold the same letter the word puts
                        ' there.
                        If BD(Row + 1 - I, Col).Letter <> "" And BD(Row + 1 - I, Col).Letter <> Word(I - 1) Then
                            FitVer2 = False
                            GoTo A1
                        End If
                    Next I

                    ' make sure that at least one letter matches
A1:
                    ' Rule 5: a span whose cells already spell the whole word is refused, since
                    ' placing it would add nothing.
                    Fit = True
                    For I As Integer = 1 To WL
                        If BD(Row + 1 - I, Col).Letter <> Word(I - 1) Then Fit = False
                    Next I
                    If Fit Then FitVer2 = False
                    ' make sure word sticks into other words that goes thru letters
                    For I As Integer = 1 To WL

                        ' Rule 6: each cell the word would newly fill must have empty cells to its
                        ' left and right, or the new letter would touch a neighbouring letter.
                        ' Crossing cells are exempt because they are already filled.
                        If Col <> 1 Then
                            If BD(Row + 1 - I, Col).Letter = "" And BD(Row + 1 - I, Col - 1).Letter <> "" Then
                                FitVer2 = False
                                GoTo A5
                            End If
                        End If

                        If Col <> XWordSizeHor Then
                            If BD(Row + 1 - I, Col).Letter = "" And BD(Row + 1 - I, Col + 1).Letter <> "" Then
                                FitVer2 = False
                                GoTo A5
                            End If
                        End If

                    Next I

A5:
                    If FitVer2 Then
                        R = Row
                        C = Col
                        FitVer = True
                        GoTo A3
                    End If
                End If
            Next Row
        Next Col
A3:

    End Function

    ''' <summary>
    ''' Writes a vertical word whose start cell R, C was found by FitVer. The start cell gets
    ''' VerClue and the entry's word, clue and word-count suffix, and each further letter goes one
    ''' row lower: "CAT" at (10, 4) fills (10, 4), (9, 4) and (8, 4). The entry is marked Used, its
    ''' text added to WordArr, and custom mode redraws the board.
    ''' </summary>
    Public Sub PutWordVer(ByVal RecNumVer As Long, ByVal Word As String, ByVal Clue As String, ByVal R As Integer, ByVal C As Integer)

        BD(R, C).VerClue = True
        NumWords = NumWords + 1
        WordArr(NumWords) = Word
        Wrds(RecNumVer).Used = True
        BD(R, C).VerNum = Wrds(RecNumVer).NWords
        BD(R, C).VerWord = Wrds(RecNumVer).Word
        BD(R, C).VerClueS = Wrds(RecNumVer).Clue
        For I As Integer = 1 To Word.Length
            BD(R - I + 1, C).Letter = Word(I - 1)
        Next
        If Main1.RadCustom.Checked Then Drawboard(False, False)

    End Sub

    ''' <summary>
    ''' Tries to add one vertical word. It returns False at once when every entry is Used; otherwise
    ''' it steps through entries from a random start until one both meets the length and duplicate
    ''' rules and gets a spot from FitVer. In custom mode it also sets TimeUp and returns False once
    ''' the time limit has passed.
    ''' </summary>
    Public Function PutVer() As Boolean

        Fit = False
        For I As Integer = 1 To TotNumWords
            If Wrds(I).Used = False Then Fit = True
        Next
        If Fit = False Then
            PutVer = False
            Exit Function
        End If


        ' select a random word

        Index = Int(Rnd() * (TotNumWords - 1))
        If Index < 1 Then
            Index = 1
        End If
        GoTo A11
A10:
        Index = Index + 1
        If Index > TotNumWords Then Index = 1
A11:
        If Wrds(Index).Used = True Then GoTo A10 ' if the word has been used then select another word

        Clue = Wrds(Index).Clue
        Word = Wrds(Index).Word
        WordLength = Word.Length

        ' try to find a place for the vertical word

        Fit = False
        ' The loop advances Index before testing, so the entry picked above is not the first one
        ' tried. Cnt counts every step, including the Used entries skipped inside the loop.
        Cnt = 0
        Do
            Index = Index + 1
            If Index > TotNumWords Then Index = 1
            Cnt = Cnt + 1
            Do While Wrds(Index).Used = True
                Index = Index + 1
                Cnt = Cnt + 1
                If Index > TotNumWords Then Index = 1
            Loop

            ' The exit test needs both parts. The first holds when the word's length lies within
            ' MinWordVer..MaxWordVer and it is no duplicate, or after TotNumWords + 2 steps; only
            ' then does AndAlso call FitVer, which also fills R and C. After TotNumWords + 5 steps
            ' the loop ends regardless.
            Clue = Wrds(Index).Clue
            Word = Wrds(Index).Word

            Fit = True
            ' In custom mode an entry whose text matches a word already placed is refused, so the
            ' same answer cannot appear twice.
            If Main1.RadCustom.Checked Then
                For I As Integer = 1 To NumWords
                    If WordArr(I) = Word Then Fit = False
                Next
            End If

            If Main1.RadCustom.Checked Then
                ' The elapsed time is checked on every step; passing the limit jumps to A3 with
                ' the result still False.
                EndTime = Now.Second + Now.Minute * 60 + Now.Hour * 3600
                If EndTime - StartTime > ElapsedTime Then
                    TimeUp = True
                    GoTo A3
                End If
            End If
        Loop Until ((Word.Length >= MinWordVer And Word.Length <= MaxWordVer And Fit) Or Cnt > TotNumWords + 2) AndAlso (FitVer(Word, Clue, R, C) Or Cnt > TotNumWords + 5)

        ' return true if a word was found

        If Cnt > TotNumWords + 2 Then
            ' After TotNumWords + 2 steps the result is False even if FitVer found a spot: with 50
            ' entries, anything ending at step 53 or later counts as a failure.
            PutVer = False
        Else
            PutVer = True
            NumNew = NumNew + 1
            If Wrds(Index).Used Then MsgBox(TotNumWords.ToString & " " & Cnt.ToString & " " & Index.ToString & " " & Wrds(Index).Used.ToString)
            ' R and C here are the values FitVer set in the exit test.
            PutWordVer(Index, Word, Clue, R, C)
        End If
A3:
    End Function

    ''' <summary>
    ''' The body is empty, so the function returns False.
    ''' </summary>
    Public Function PutVerFalse() As Boolean

    End Function

    ''' <summary>
    ''' Horizontal counterpart of PutVer, using FitHor, MinWordHor and MaxWordHor. The random start
    ''' Int(Rnd() * TotNumWords) + 1 covers 1..TotNumWords, and Cnt counts only the outer steps, not
    ''' the Used entries skipped inside them.
    ''' </summary>
    Public Function PutHor() As Boolean

        ' first check if there are any unused words.  If not then return False

        Fit = False
        For I As Integer = 1 To TotNumWords
            If Wrds(I).Used = False Then Fit = True
        Next
        If Fit = False Then
            PutHor = False
            Exit Function
        End If


        ' select a random word

        Index = Int(Rnd() * TotNumWords) + 1
        If Index > TotNumWords Then Index = TotNumWords
        If Index < 1 Then Index = 1
A10:
        If Wrds(Index).Used = True Then
            Index = Index + 1
            If Index > TotNumWords Then Index = 1
            GoTo A10
        End If

        Clue = Wrds(Index).Clue
        Word = Wrds(Index).Word

        ' try to find a place for the horizontal word

        Fit = False
        Cnt = 0
        Do
            Index = Index + 1
            If Index > TotNumWords Then Index = 1
            Cnt = Cnt + 1
            Do While Wrds(Index).Used = True
                Index = Index + 1
                If Index > TotNumWords Then Index = 1
            Loop
            Clue = Wrds(Index).Clue
            Word = Wrds(Index).Word
            WordLength = Word.Length
            ' Both limits in the exit test below are TotNumWords + 2, so once Cnt passes it the
            ' loop stops and the result is False.
            Fit = True
            If Main1.RadCustom.Checked Then
                For I As Integer = 1 To NumWords
                    If WordArr(I) = Word Then Fit = False
                Next
            End If


            If Main1.RadCustom.Checked Then
                EndTime = Now.Second + Now.Minute * 60 + Now.Hour * 3600
                If EndTime - StartTime > ElapsedTime Then
                    TimeUp = True
                    GoTo A3
                End If
            End If

        Loop Until ((WordLength >= MinWordHor And WordLength <= MaxWordHor And Fit) Or Cnt > TotNumWords + 2) AndAlso (FitHor(Word, Clue, R, C) Or Cnt > TotNumWords + 2)

        ' return true if a word was found
        If Cnt > TotNumWords + 2 Then
            PutHor = False
        Else
            PutHor = True
            NumNew = NumNew + 1
            If Wrds(Index).Used Then MsgBox(TotNumWords.ToString & " " & Cnt.ToString & " " & Index.ToString & " " & Wrds(Index).Used.ToString)
            PutWordHor(Index, Word, Clue, R, C)
        End If
A3:

    End Function

    ''' <summary>
    ''' Leaves Word and Clue set to an unused entry chosen from a random start without placing it;
    ''' its result is never assigned, so it returns False.
    ''' </summary>
    Public Function PutHorFalse() As Boolean

        ' select a random word

        Index = Int(Rnd() * TotNumWords) + 1
        If Index > TotNumWords Then Index = TotNumWords
        If Index < 1 Then Index = 1
A10:
        If Wrds(Index).Used = True Then
            Index = Index + 1
            If Index > TotNumWords Then Index = 1
            GoTo A10
        End If

        Clue = Wrds(Index).Clue
        Word = Wrds(Index).Word

    End Function

    ''' <summary>
    ''' Horizontal counterpart of FitVer: the word runs from Col to Col + WL - 1 in Row, and Col
    ''' stops at XWordSizeHor - WL + 1 so the word fits. The same six rules apply, with the before
    ''' and after cells in the row and the neighbours in the rows above and below. The first passing
    ''' spot, leftmost column and lowest row first, is returned in R and C.
    ''' </summary>
    Public Function FitHor(ByVal Word As String, ByVal Clue As String, ByRef R As Integer, ByRef C As Integer) As Boolean

        WL = Word.Length
        FitHor = False
        For Col As Integer = 1 To XWordSizeHor - WL + 1
            For Row As Integer = 1 To XWordSizeVer

                ' find out if any letters preceed from R,C

                FitHor2 = True
                Fit = False
                For I As Integer = 1 To WL
                    If BD(Row, Col + I - 1).Letter <> "" Then Fit = True
                Next I
                If Not Fit Then
                    FitHor2 = False
                Else
                    For I As Integer = 1 To WL
                        If BD(Row, Col + I - 1).HorClue Then
                            FitHor2 = False
                            GoTo A4
                        End If
                    Next I

                    ' find out if no more letters follow the word

A4:
                    ' Col = XWordSizeHor - WL + 1 means the word ends on the right edge, so there
                    ' is no following cell to test: with 15 columns and 5 letters, Col 11 ends at
                    ' column 15.
                    If Col <> XWordSizeHor - WL + 1 Then
                        If BD(Row, Col + WL).Letter <> "" Then FitHor2 = False
                    End If
                    If Col > 1 Then
                        If BD(Row, Col - 1).Letter <> "" Then FitHor2 = False
                    End If

                    ' find out if word sticks out

                    For I As Integer = 1 To WL
                        If BD(Row, Col + I - 1).Letter <> "" And BD(Row, Col + I - 1).Letter <> Word(I - 1) Then
                            FitHor2 = False
                            GoTo A6
                        End If
                    Next I

                    ' make sure that at least one letter matches
A6:
                    Fit = True
                    For I As Integer = 1 To WL
                        If BD(Row, Col + I - 1).Letter <> Word(I - 1) Then Fit = False
                    Next I
                    If Fit Then FitHor2 = False
                    ' make sure word sticks into other words that goes thru letters

                    For I As Integer = 1 To WL

                        ' Row 1 and row XWordSizeVer have a neighbour on only one side, so only
                        ' that side is tested.
                        If Row <> 1 Then
                            If BD(Row, Col + I - 1).Letter = "" And BD(Row - 1, Col + I - 1).Letter <> "" Then
                                FitHor2 = False
                                GoTo A5
                            End If
                        End If

                        If Row <> XWordSizeVer Then
                            If BD(Row, Col + I - 1).Letter = "" And BD(Row + 1, Col + I - 1).Letter <> "" Then
                                FitHor2 = False
                                GoTo A5
                            End If
                        End If

                    Next I

A5:
                    If FitHor2 Then
                        R = Row
                        C = Col
                        FitHor = True
                        GoTo A1
                    End If
                End If
            Next Row
        Next Col
A1:

    End Function

    ''' <summary>
    ''' Writes a horizontal word from R, C left to right, with the same bookkeeping as PutWordVer:
    ''' HorClue and the entry's details on the start cell, Used set, WordArr extended, and a redraw
    ''' in custom mode.
    ''' </summary>
    Public Sub PutWordHor(ByVal RecNumHor As Integer, ByVal Word As String, ByVal Clue As String, ByVal R As Integer, ByVal C As Integer)

        BD(R, C).HorClue = True
        NumWords = NumWords + 1
        WordArr(NumWords) = Word
        Wrds(RecNumHor).Used = True
        BD(R, C).HorNum = Wrds(RecNumHor).NWords
        BD(R, C).HorWord = Wrds(RecNumHor).Word
        BD(R, C).HorClueS = Wrds(RecNumHor).Clue
        For I As Integer = 1 To Word.Length
            BD(R, C + I - 1).Letter = Word(I - 1)
        Next
        If Main1.RadCustom.Checked Then Drawboard(False, False)

    End Sub

    ''' <summary>
    ''' Adds words in the order vertical, horizontal, vertical, horizontal and repeats the round
    ''' while any of the four calls placed a word, so it stops after a full round with no placement.
    ''' In custom mode it returns as soon as a call reports TimeUp.
    ''' </summary>
    Public Sub FindWords()

        If Main1.RadCustom.Checked Then Custom = True
A10:
        TimeUp = False
        Bool1 = PutVer()
        If Custom Then
            If TimeUp Then Exit Sub
            ' Remaining seconds for the time box, floored at 0: a limit of 30 with StartTime 100
            ' and EndTime 112 shows 18. EndTime is the value the last PutVer or PutHor stored.
            I = ElapsedTime - (EndTime - StartTime)
            If I < 0 Then I = 0
            Main1.txtMaxTime.Text = I.ToString
            Main1.txtMaxTime.Refresh()
        End If

        Bool2 = PutHor()
        If Custom Then
            If TimeUp Then Exit Sub
            I = ElapsedTime - (EndTime - StartTime)
            If I < 0 Then I = 0
            Main1.txtMaxTime.Text = I.ToString
            Main1.txtMaxTime.Refresh()
        End If

        Bool3 = PutVer()
        If Custom Then
            If TimeUp Then Exit Sub
            I = ElapsedTime - (EndTime - StartTime)
            If I < 0 Then I = 0
            Main1.txtMaxTime.Text = I.ToString
            Main1.txtMaxTime.Refresh()
        End If

        Bool4 = PutHor()
        If Custom Then
            If TimeUp Then Exit Sub
            I = ElapsedTime - (EndTime - StartTime)
            If I < 0 Then I = 0
            Main1.txtMaxTime.Text = I.ToString
            Main1.txtMaxTime.Refresh()
        End If

        If Bool1 Or Bool2 Or Bool3 Or Bool4 Then GoTo A10
    End Sub

    ''' <summary>
    ''' Numbers each cell that starts an across or down word. Rows run from XWordSizeVer down to 1,
    ''' which Drawboard shows top to bottom, and columns left to right, so numbers follow screen
    ''' reading order; a cell starting words in both directions gets one number. R here is the
    ''' shared variable, not a local.
    ''' </summary>
    Public Sub PutNumbers()

        I = 0
        For R = XWordSizeVer To 1 Step -1
            For C As Integer = 1 To XWordSizeHor

                If BD(R, C).HorWord <> "" Or BD(R, C).VerWord <> "" Then
                    I = I + 1
                    BD(R, C).Num = I
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Paints each filled cell of BD as a white square with a black outline over the background
    ''' ClearGrid left, with its letter when radShowWords is checked; empty cells are not drawn.
    ''' </summary>
    Public Sub Drawboard(ByVal Numbers As Boolean, ByVal Letters As Boolean)
        GraphOb1 = Main1.picGrid.CreateGraphics
        ' Cells are square, and the smaller of the two fits wins, with 5 pixels of margin as in
        ' ClearGrid. A 455-pixel box with 15 columns gives Int(450 / 15) = 30.
        XScale = Int((Main1.picGrid.Width - 5) / XWordSizeHor)
        YScale = Int((Main1.picGrid.Height - 5) / XWordSizeVer)
        If XScale > YScale Then XScale = YScale
        If YScale > XScale Then YScale = XScale
        ' Trans scales the font with the cell size, so a 30-pixel cell draws text about 2.02 times
        ' larger. Dividing the position by Trans cancels that scale so the letter starts at the
        ' cell's corner, and the second ScaleTransform restores the Graphics for the next cell.
        Trans = XScale / 14.83
        Rect1.Width = Int(XScale)
        Rect1.Height = Int(YScale)

        For C As Integer = 1 To XWordSizeHor
            Rect1.X = Int((C * XScale - XScale))
            For R As Integer = 1 To XWordSizeVer
                ' Rows are flipped: Y = (XWordSizeVer - R) x YScale, so on 15 rows row 15 is at
                ' the top (Y = 0) and row 1 at the bottom.
                Rect1.Y = Int((1 * XWordSizeVer - 1 * R + 1) * YScale - YScale)
                If BD(R, C).Letter <> "" Then
                    GraphOb1.FillRectangle(Brushes.White, Rect1)
                    GraphOb1.DrawRectangle(Pens.Black, Rect1)
                    If Main1.radShowWords.Checked Then
                        GraphOb1.ScaleTransform(Trans, Trans)
                        GraphOb1.DrawString(BD(R, C).Letter, Font10, Brushes.Black, Rect1.X / Trans, Rect1.Y / Trans)
                        GraphOb1.ScaleTransform(1.0 / Trans, 1.0 / Trans)
                    End If

                End If

            Next
        Next
        GraphOb1.Dispose()

    End Sub

    ''' <summary>
    ''' Paints the solver's grid from BD2, the letters entered, with the same layout and text
    ''' scaling as Drawboard, always showing letters. A second pass then highlights the current
    ''' word's range.
    ''' </summary>
    Public Sub DrawboardSolve()
        GraphOb1 = Main1.picGrid.CreateGraphics
        XScale = Int((Main1.picGrid.Width - 5) / XWordSizeHor)
        YScale = Int((Main1.picGrid.Height - 5) / XWordSizeVer)
        If XScale > YScale Then XScale = YScale
        If YScale > XScale Then YScale = XScale
        Trans = XScale / 14.83
        Rect1.Width = Int(XScale)
        Rect1.Height = Int(YScale)

        For C As Integer = 1 To XWordSizeHor
            Rect1.X = Int((C * XScale - XScale))
            For R As Integer = 1 To XWordSizeVer
                Rect1.Y = Int((1 * XWordSizeVer - 1 * R + 1) * YScale - YScale)
                If BD2(R, C).Letter <> "" Then
                    GraphOb1.FillRectangle(Brushes.White, Rect1)
                    ' With ShowErrors set, a cell whose entry is not a single space and differs
                    ' from the answer in BD is tinted pink.
                    If ShowErrors Then
                        If BD2(R, C).Letter <> " " Then
                            If BD2(R, C).Letter <> BD(R, C).Letter Then GraphOb1.FillRectangle(Brushes.Pink, Rect1)
                        End If
                    End If

                    GraphOb1.DrawRectangle(Pens.Black, Rect1)
                    GraphOb1.ScaleTransform(Trans, Trans)
                    GraphOb1.DrawString(BD2(R, C).Letter, Font10, Brushes.Black, Rect1.X / Trans, Rect1.Y / Trans)
                    GraphOb1.ScaleTransform(1.0 / Trans, 1.0 / Trans)
                End If

            Next
        Next

        ' Every cell in Rfirst..Rlast by Cfirst..Clast is repainted yellow, or light green for the
        ' current cell Rcurr, Ccurr; with errors shown, a wrong entry is pink, or purple when it
        ' is the current cell.
        For C As Integer = Cfirst To Clast
            Rect1.X = (C * XScale - XScale)
            For R As Integer = Rfirst To Rlast
                Rect1.Y = Int(((1 * XWordSizeVer - R + 1) * YScale - YScale))
                If R = Rcurr And C = Ccurr Then
                    GraphOb1.FillRectangle(Brushes.LightGreen, Rect1)
                Else
                    GraphOb1.FillRectangle(Brushes.Yellow, Rect1)
                End If

                If ShowErrors Then
                    If BD2(R, C).Letter <> " " Then
                        If BD2(R, C).Letter <> BD(R, C).Letter Then
                            If R = Rcurr And C = Ccurr Then
                                GraphOb1.FillRectangle(Brushes.Purple, Rect1)
                            Else
                                GraphOb1.FillRectangle(Brushes.Pink, Rect1)
                            End If
                        End If
                    End If
                End If

                GraphOb1.DrawRectangle(Pens.Black, Rect1)
                GraphOb1.ScaleTransform(Trans, Trans)
                GraphOb1.DrawString(BD2(R, C).Letter, Font10, Brushes.Black, (Rect1.X) / Trans, (Rect1.Y) / Trans)
                GraphOb1.ScaleTransform(1.0 / Trans, 1.0 / Trans)
            Next
        Next
        GraphOb1.Dispose()

    End Sub

    ''' <summary>
    ''' Repaints only the highlighted range with the same colours and letters as the second pass of
    ''' DrawboardSolve, leaving the rest of the picture as it is.
    ''' </summary>
    Public Sub DrawboardSolveWord()
        GraphOb1 = Main1.picGrid.CreateGraphics
        XScale = Int((Main1.picGrid.Width - 5) / XWordSizeHor)
        YScale = Int((Main1.picGrid.Height - 5) / XWordSizeVer)
        If XScale > YScale Then XScale = YScale
        If YScale > XScale Then YScale = XScale
        Trans = XScale / 14.83
        Rect1.Width = Int(XScale)
        Rect1.Height = Int(YScale)


        For C As Integer = Cfirst To Clast
            Rect1.X = (C * XScale - XScale)
            For R As Integer = Rfirst To Rlast
                Rect1.Y = Int(((1 * XWordSizeVer - R + 1) * YScale - YScale))
                If R = Rcurr And C = Ccurr Then
                    GraphOb1.FillRectangle(Brushes.LightGreen, Rect1)
                Else
                    GraphOb1.FillRectangle(Brushes.Yellow, Rect1)
                End If

                If ShowErrors Then
                    If BD2(R, C).Letter <> " " Then
                        If BD2(R, C).Letter <> BD(R, C).Letter Then
                            If R = Rcurr And C = Ccurr Then
                                GraphOb1.FillRectangle(Brushes.Purple, Rect1)
                            Else
                                GraphOb1.FillRectangle(Brushes.Pink, Rect1)
                            End If
                        End If
                    End If
                End If

                GraphOb1.DrawRectangle(Pens.Black, Rect1)
                GraphOb1.ScaleTransform(Trans, Trans)
                GraphOb1.DrawString(BD2(R, C).Letter, Font10, Brushes.Black, (Rect1.X) / Trans, (Rect1.Y) / Trans)
                GraphOb1.ScaleTransform(1.0 / Trans, 1.0 / Trans)
            Next
        Next
        GraphOb1.Dispose()

    End Sub

    ''' <summary>
    ''' XScale and YScale are computed as in Drawboard, so the background lines up with the cells
    ''' drawn later.
    ''' </summary>
    Public Sub ClearGrid(ByVal Green As Boolean)
        GraphOb1 = Main1.picGrid.CreateGraphics
        XScale = Int((Main1.picGrid.Width - 5) / XWordSizeHor)
        YScale = Int((Main1.picGrid.Height - 5) / XWordSizeVer)
        If XScale > YScale Then XScale = YScale
        If YScale > XScale Then YScale = XScale
        Rect1.Width = Main1.picGrid.Width
        Rect1.Height = Main1.picGrid.Height
        Rect1.X = 0 : Rect1.Y = 0
        ' Gray fills the whole picture first. The grid area is then painted green when Green is True
        ' and black otherwise.
        GraphOb1.FillRectangle(Brushes.Gray, Rect1)


        ' The grid area is one pixel wider and taller than the cells, so the outlines Drawboard
        ' draws along the far edges of the last cells fall inside it.
        Rect1.Width = XWordSizeHor * XScale + 1
        Rect1.Height = XWordSizeVer * YScale + 1
        Rect1.X = 0 : Rect1.Y = 0
        If Green Then
            GraphOb1.FillRectangle(Brushes.Green, Rect1)
        Else
            GraphOb1.FillRectangle(Brushes.Black, Rect1)
        End If
        GraphOb1.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the picture as ClearGrid does, but the grid area is green when PuzzleSolved is set
    ''' and violet otherwise, and it gets a black outline.
    ''' </summary>
    Public Sub ClearGridSolve(ByVal Green As Boolean)
        GraphOb1 = Main1.picGrid.CreateGraphics
        XScale = Int((Main1.picGrid.Width - 5) / XWordSizeHor)
        YScale = Int((Main1.picGrid.Height - 5) / XWordSizeVer)
        If XScale > YScale Then XScale = YScale
        If YScale > XScale Then YScale = XScale
        Rect1.Width = Main1.picGrid.Width
        Rect1.Height = Main1.picGrid.Height
        Rect1.X = 0 : Rect1.Y = 0
        GraphOb1.FillRectangle(Brushes.Gray, Rect1)

        Rect1.Width = XWordSizeHor * XScale + 1
        Rect1.Height = XWordSizeVer * YScale + 1
        Rect1.X = 0 : Rect1.Y = 0
        If PuzzleSolved Then
            GraphOb1.FillRectangle(Brushes.Green, Rect1)
        Else
            GraphOb1.FillRectangle(Brushes.Violet, Rect1)
        End If
        GraphOb1.DrawRectangle(Pens.Black, Rect1)
        GraphOb1.Dispose()

    End Sub

End Module
