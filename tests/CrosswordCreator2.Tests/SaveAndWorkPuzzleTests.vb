''' <summary>
''' Save Crossword and the Work Puzzle menu on a crossword in a folder of its own, as Mono's dialogs
''' name it (with "/").
''' </summary>
<Collection("Program")>
Public Class SaveAndWorkPuzzleTests

    Private Shared Function RememberedFolder() As String
        ' This is the first line of PuzzleFolder.txt in the Folders copy placed beside the exe.
        Return File.ReadAllLines(Application.StartupPath & "/Folders/PuzzleFolder.txt")(0)
    End Function

    ''' <summary>
    ''' Load Puzzle -> New Puzzle on a new crossword of the Farm list; returns its CW.bin.
    ''' </summary>
    Private Shared Function OpenNewPuzzle() As String
        Dim saved = MakeCrossword("Farm", 1, Farm)
        ' The saved path answers the file dialog that New Puzzle opens.
        Reply(saved)
        Main1.itemNewPuzzle.PerformClick()
        Return saved
    End Function

    ''' <summary>
    ''' Types the letters of the answer from the cursor to the end of the current word.
    ''' </summary>
    Private Shared Sub TypeCurrentWord()
        ' The count is the length of the current word: the column span across or the row span
        ' down, so Cfirst 3 and Clast 7 give 5. Each assignment enters one letter, and the cell is
        ' read again each pass as the cursor moves.
        For k = 1 To If(WordDir = "A", Clast - Cfirst + 1, Rlast - Rfirst + 1)
            Main1.txtWords.Text = BD(Rcurr, Ccurr).Letter.ToLower()
        Next
    End Sub

    <Fact>
    Public Sub SaveCrossword_WritesNameCWbinInANewFolderAndRefusesShortOrUsedNames()
        Run(Sub()
                LoadWords(Application.StartupPath & "/Words/animals.txt", 1, ";")
                Main1.butPlaceWords.PerformClick()
                Dim folder = Scratch()
                Directory.CreateDirectory(folder & "/Used")
                ' "A" is too short and gets OK; "Used" already exists and gets OK; "Zoo" is then
                ' accepted.
                Reply(folder & "/A", "OK", folder & "/Used", "OK", folder & "/Zoo")
                Main1.toolSaveCreation.PerformClick()
                Assert.StartsWith("Name must be at least 2 characters.", Boxes.Messages(0))
                Assert.StartsWith("That puzzle name has already been used.", Boxes.Messages(1))
                ' The remembered folder is the parent of the puzzle folder, with a trailing "/".
                Assert.Equal(folder & "/", RememberedFolder())
                Using reader As New BinaryReader(File.OpenRead(folder & "/Zoo/Zoo CW.bin"))
                    ' The file holds width and height as strings, then for each cell, row by row,
                    ' Num as Int32, two Booleans and seven strings.
                    Assert.Equal({XWordSizeHor.ToString(), XWordSizeVer.ToString()}, {reader.ReadString(), reader.ReadString()})
                    For row = 1 To XWordSizeVer
                        For col = 1 To XWordSizeHor
                            Dim cell = BD(row, col)
                            Assert.Equal(cell.Num, reader.ReadInt32())
                            Assert.Equal({cell.HorClue, cell.VerClue}, {reader.ReadBoolean(), reader.ReadBoolean()})
                            Dim texts = {cell.HorWord, cell.VerWord, cell.HorClueS, cell.VerClueS, cell.HorNum, cell.VerNum, cell.Letter}
                            Assert.Equal(texts, texts.Select(Function(t) reader.ReadString()).ToArray())
                        Next
                    Next
                    ' Position equal to Length means nothing follows the last cell.
                    Assert.Equal(reader.BaseStream.Length, reader.BaseStream.Position)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NewPuzzle_TypingFillsTheWordEnterAndArrowsMoveAndAFullCorrectGridIsSolved()
        Run(Sub()
                Dim saved = OpenNewPuzzle()
                Assert.Equal("Farm CW.bin", Main1.TxtFile.Text)
                Assert.Equal(Path.GetDirectoryName(saved) & "/", RememberedFolder())
                Assert.True(CWSolve And Main1.toolSavePuzzle.Enabled)
                ' The start cell and direction are kept to check that Enter leaves this word and
                ' Up comes back to it.
                Dim first = Tuple.Create(R0, C0, WordDir)
                Dim word = If(WordDir = "A", BD(R0, C0).HorWord, BD(R0, C0).VerWord)
                TypeCurrentWord()
                Dim spots = Cells(Tuple.Create(R0, C0, WordDir = "A", word, ""))
                ' BD2 holds the letters typed, while BD holds the answer.
                Assert.Equal(word, String.Concat(spots.Select(Function(spot) BD2(spot.Item1, spot.Item2).Letter)))
                ' After the last letter, the cursor must be back at the word's first cell.
                Assert.Equal(Tuple.Create(R0, C0), Tuple.Create(Rcurr, Ccurr))
                Assert.False(PuzzleSolved)

                Press(Main1.txtWords, Keys.Enter)
                Assert.NotEqual(first, Tuple.Create(R0, C0, WordDir))
                Press(Main1.txtWords, Keys.Up)
                Assert.Equal(first, Tuple.Create(R0, C0, WordDir))
                ' Each pass types the current word and presses Right to go on; after one pass per
                ' entry the grid must be solved.
                For Each entry In Entries()
                    TypeCurrentWord()
                    Press(Main1.txtWords, Keys.Right)
                Next
                Assert.True(PuzzleSolved)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetPuzzle_BlanksRevealsAllOrRevealsOnlyItsShare()
        Run(Sub()
                OpenNewPuzzle()
                ' Each cell of any word appears once; Distinct works because Tuples compare by
                ' value.
                Dim letterCells = Entries().SelectMany(AddressOf Cells).Distinct().ToList()
                Main1.AllLettersToolStripMenuItem.PerformClick()
                Assert.All(letterCells, Sub(spot) Assert.Equal(BD(spot.Item1, spot.Item2).Letter, BD2(spot.Item1, spot.Item2).Letter))
                Main1.item0.PerformClick()
                Assert.All(letterCells, Sub(spot) Assert.Equal(" ", BD2(spot.Item1, spot.Item2).Letter))
                Main1.item12.PerformClick()
                ' Item12 reveals only cells whose row plus column is even, so (2,4) shows its
                ' letter and (2,3) stays " ".
                Assert.All(letterCells, Sub(spot) Assert.Equal(If((spot.Item1 + spot.Item2) Mod 2 = 0, BD(spot.Item1, spot.Item2).Letter, " "), BD2(spot.Item1, spot.Item2).Letter))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowErrors_GivesThePercentOfCorrectLettersAndHideErrorsTurnsItOff()
        Run(Sub()
                OpenNewPuzzle()
                Dim length = If(WordDir = "A", Clast - Cfirst + 1, Rlast - Rfirst + 1)
                ' The first cell gets a wrong "*", and the remaining length - 1 cells get the
                ' right letters.
                Main1.txtWords.Text = "*"
                For k = 2 To length
                    Main1.txtWords.Text = BD(Rcurr, Ccurr).Letter
                Next
                Dim total = Entries().SelectMany(AddressOf Cells).Distinct().Count()
                Reply("OK")
                Main1.toolErrors.PerformClick()
                ' The percentage is correct letters over distinct letter cells, with one decimal;
                ' for example, 4 of 40 gives "10.0".
                Assert.StartsWith((100 * (length - 1) / total).ToString("F1") & "% completed correctly.", Boxes.Messages.Single())
                Assert.True(ShowErrors)
                Assert.Equal("Hide errors", Main1.toolErrors.Text)
                Main1.toolErrors.PerformClick()
                Assert.False(ShowErrors)
                Assert.Equal("Show errors", Main1.toolErrors.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavePuzzle_WritesCWSavedAndSavedPuzzleReopensTheTypedLetters()
        Run(Sub()
                Dim folder = Path.GetDirectoryName(OpenNewPuzzle())
                Dim typed = Tuple.Create(Rcurr, Ccurr, BD(Rcurr, Ccurr).Letter)
                Main1.txtWords.Text = typed.Item3
                ' "mine.bin" is refused and gets OK, then the "CW Saved" name is accepted.
                Reply(folder & "/mine.bin", "OK", folder & "/Farm CW Saved.bin")
                Main1.toolSavePuzzle.PerformClick()
                Assert.StartsWith("File name must end with 'CW Saved'.", Boxes.Messages.Single())
                Main1.toolClose.PerformClick()

                Reply(folder & "/Farm CW Saved.bin")
                Main1.itemSavedPuzzle.PerformClick()
                Assert.Equal("Farm CW Saved.bin", Main1.TxtFile.Text)
                Assert.True(CWSolve)
                For Each spot In Entries().SelectMany(AddressOf Cells).Distinct()
                    ' Only the typed cell comes back with its letter; every other cell reopens as
                    ' " ".
                    Dim expected = If(spot.Item1 = typed.Item1 And spot.Item2 = typed.Item2, typed.Item3, " ")
                    Assert.Equal(expected, BD2(spot.Item1, spot.Item2).Letter)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosePuzzle_PutsTheMenusBackToCreating()
        Run(Sub()
                OpenNewPuzzle()
                Main1.toolClose.PerformClick()
                Assert.False(CWSolve)
                Assert.All({Main1.toolLoadText, Main1.toolPaper, Main1.ToolPaperQuiz, Main1.toolLoadPuzzle}, Sub(item) Assert.True(item.Enabled))
                Assert.All({Main1.toolSaveCreation, Main1.toolSavePuzzle, Main1.toolReset, Main1.toolErrors, Main1.toolClose, Main1.SaveMissed}, Sub(item) Assert.False(item.Enabled))
                ' After Close, the item reads "Show Errors" with a capital E.
                Assert.Equal("Show Errors", Main1.toolErrors.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveMissedWords_WritesTheWrongWordsAndReviewMissedWordsShowsThem()
        Run(Sub()
                OpenNewPuzzle()
                Dim right = If(WordDir = "A", BD(R0, C0).HorWord, BD(R0, C0).VerWord)
                TypeCurrentWord()
                Dim words = Entries()
                Reply("OK")
                Main1.SaveMissed.PerformClick()
                ' Only the one word typed counts as correct.
                Assert.StartsWith("1 of " & words.Count & " were correct.", Boxes.Messages.Single())
                Dim missed = File.ReadAllLines(Application.StartupPath & "/Words/Missed Words (Format 1 2 3).txt")
                Dim pairs = Enumerable.Range(0, missed.Length \ 2).Select(Function(n) missed(2 * n) & "=" & missed(2 * n + 1))
                Assert.Equal(words.Where(Function(w) w.Item4 <> right).Select(Function(w) w.Item5 & "=" & w.Item4).OrderBy(Function(p) p), pairs.OrderBy(Function(p) p))

                Reply("Missed Words (Format 1 2 3).txt")
                Main1.ReviewMissed.PerformClick()
                ' The file dialog must have listed the missed-words file before the reply chose
                ' it.
                Assert.Contains("Missed Words (Format 1 2 3).txt", Boxes.Listed)
                ' The text box shows each line of the file followed by CRLF.
                Assert.Equal(String.Concat(missed.Select(Function(line) line & vbCrLf)), MissedWords.txtMissed.Text)
            End Sub)
    End Sub
End Class
