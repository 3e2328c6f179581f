Imports System.Text.RegularExpressions

''' <summary>
''' Paper Crossword, Paper Quizzes, Edit Clues, Work Quiz and the 8 x 8 layout, from Main1's menus.
''' </summary>
<Collection("Program")>
Public Class PaperAndQuizTests

    ''' <summary>
    ''' A clue list as MakeClueList and MakeClueListAnagram write it, from the entries of BD.
    ''' </summary>
    Private Shared Function ClueList(file As String, anagram As Boolean) As String()
        ' The expected file starts with its own path and a blank line, then an ACROSS block, a
        ' blank line and a DOWN block; there is no blank line after DOWN.
        Dim lines As New List(Of String) From {file, ""}
        ' Across entries come before down entries, and each keeps the order of Entries: rows from
        ' XWordSizeVer down to 1, and columns left to right within a row.
        For Each across In {True, False}
            lines.Add(If(across, "ACROSS", "DOWN"))
            For Each entry In Entries().Where(Function(e) e.Item3 = across)
                Dim cell = BD(entry.Item1, entry.Item2)
                ' The word's characters in sorted order are the anagram hint; for example
                ' "caballo" becomes "aabcllo".
                Dim sorted = String.Concat(entry.Item4.OrderBy(Function(ch) ch))
                ' A line is the cell number, ". ", the clue and the cell's HorNum or VerNum. Only
                ' anagram lists add the sorted letters, and only for words longer than five
                ' letters, so a four-letter word gets none and "caballo" gets " (aabcllo)".
                lines.Add(cell.Num & ". " & entry.Item5 & If(across, cell.HorNum, cell.VerNum) & If(anagram And sorted.Length > 5, " (" & sorted & ")", ""))
            Next
            If across Then lines.Add("")
        Next
        Return lines.ToArray()
    End Function

    <Fact>
    Public Sub PaperCrossword_WritesTheImagesAndBothClueListsBesideTheCWbin()
        Run(Sub()
                Dim saved = MakeCrossword("Farm", 1, Farm)
                Dim folder = Path.GetDirectoryName(saved)
                ' A path with both separators, as Mono's dialogs give where the program named a folder with "\".
                Reply("OK", folder & "\Farm CW.bin", "OK")
                ' The three queued replies go, in order, to the boxes that Paper Crossword opens:
                ' OK, the CW.bin path for the file dialog, then OK.
                Main1.toolPaper.PerformClick()
                For Each picture In {"Grid", "GridHelp", "Sol"}
                    ' Each bitmap is 40 pixels per cell plus 2, so an 8 x 8 grid gives 322 x 322.
                    Using image = Drawing.Image.FromFile(folder & "/Farm CW " & picture & ".bmp")
                        Assert.Equal(New Drawing.Size(40 * XWordSizeHor + 2, 40 * XWordSizeVer + 2), image.Size)
                    End Using
                Next
                ' These are the start-cell numbers in reading order, top row first. Comparing them
                ' with 1..n means the numbering runs on with no gap or repeat.
                Dim numbers = Entries().Select(Function(e) BD(e.Item1, e.Item2).Num).Distinct().ToList()
                Assert.Equal(Enumerable.Range(1, numbers.Count), numbers)
                ' ClueList rebuilds both lists from BD as it stands after the run, with the file's
                ' own path as the first line.
                Assert.Equal(ClueList(folder & "/Farm CW Clues.txt", False), File.ReadAllLines(folder & "/Farm CW Clues.txt"))
                Assert.Equal(ClueList(folder & "/Farm CW Anagram Clues.txt", True), File.ReadAllLines(folder & "/Farm CW Anagram Clues.txt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub PaperQuizzes_WritesGroupsWhoseAnswersPointAtTheRightWords()
        Run(Sub()
                Dim saved = MakeCrossword("Farm", 1, Farm)
                ' The replies are OK, the CW.bin for the file dialog, "3" for the input box (the
                ' group size) and a final OK.
                Reply("OK", saved, "3", "OK")
                Main1.ToolPaperQuiz.PerformClick()
                ' Each entry becomes "clue=word", so any answer that pairs a clue with the wrong
                ' word fails the Contains check.
                Dim pairs = Entries().Select(Function(e) e.Item5 & "=" & e.Item4).ToList()
                Dim text = File.ReadAllText(Path.GetDirectoryName(saved) & "/Farm CW QuizPaper.txt")
                ' Three groups split on "ANSWERS:" give four pieces: piece g holds group g's clues
                ' and words, and piece g+1 begins with group g's answer key.
                Dim groups = text.Split({"ANSWERS:"}, StringSplitOptions.None)
                Assert.Equal(4, groups.Length)
                Dim matched = 0
                For g = 0 To 2
                    ' Clues look like "[n]____clue  " and are keyed by n; words look like "A1.
                    ' WORD  " and are keyed by their letter-digit label.
                    Dim clues = Regex.Matches(groups(g), "\[(\d+)\]____(.*?)  ").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
                    Dim words = Regex.Matches(groups(g), "([A-Z]\d)\. ([A-Z]+)  ").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
                    ' Farm has eight pairs, so groups of three hold 3, 3 and 2 clues.
                    Assert.Equal(If(g < 2, 3, 2), clues.Count)
                    Assert.Equal(clues.Count, words.Count)
                    ' Only the run of "[n] L1" answers at the very start of the next piece is
                    ' read, so the clues of the following group are not taken as answers.
                    For Each answer As Match In Regex.Matches(groups(g + 1), "^\s*((\[\d+\] [A-Z]\d  )+)").Cast(Of Match)().SelectMany(Function(m) Regex.Matches(m.Value, "\[(\d+)\] ([A-Z]\d)").Cast(Of Match)())
                        Assert.Contains(clues(answer.Groups(1).Value) & "=" & words(answer.Groups(2).Value), pairs)
                        matched += 1
                    Next
                Next
                ' The number of answers checked must equal the number of entries.
                Assert.Equal(pairs.Count, matched)
            End Sub)
    End Sub

    <Fact>
    Public Sub PaperQuizzes_WritesNorClaimsAnythingWhenAClueIsMissingOrThereIsOneWord()
        Run(Sub()
                ' As the test name says, "Bare" in format 7 stands for a list missing its clues,
                ' and "One" holds a single word.
                For Each puzzle As String In {MakeCrossword("Bare", 7, "casa", "sala", "mesa", "cama"), MakeCrossword("One", 1, "gato", "cat")}
                    Reply("OK", puzzle)
                    Main1.ToolPaperQuiz.PerformClick()
                    ' No file with "Quiz" in its name may appear beside the CW.bin.
                    Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(puzzle), "*Quiz*"))
                    ' The only box shown is the one that asks for the CW file.
                    Assert.StartsWith("Open CW File.", Boxes.Messages.Single())
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub EditClues_StoresCapitalisedCluesThatQuizzesAcceptAndTheLibraryOffersAgain()
        ' CurrentDirectory belongs to the whole process, so it is saved here and set back after
        ' Run.
        Dim home = Environment.CurrentDirectory
        Run(Sub()
                ' Anything the program writes by a relative path during this test lands in a fresh
                ' folder.
                Environment.CurrentDirectory = Scratch()
                Dim bare = MakeCrossword("Bare", 7, "casa", "sala", "mesa", "cama")
                Reply("OK", bare)
                Main1.toolEditClues.PerformClick()
                ' While WriteClues is open, Main1 is hidden.
                Assert.True(WriteClues.Visible And Not Main1.Visible)
                Dim shown As New List(Of String)
                For Each entry In Entries()
                    shown.Add(WriteClues.txtLong.Text)
                    ' The clue is typed in lower case; the check below expects it stored with a
                    ' capital first letter, so "clue of casa" becomes "Clue of casa".
                    WriteClues.txtClue.Text = "clue of " & WriteClues.txtLong.Text.ToLower()
                    WriteClues.butNext.PerformClick()
                Next
                WriteClues.butQuit.PerformClick()
                Assert.Equal(Entries().Select(Function(e) e.Item4), shown)
                Assert.All(Entries(), Sub(e) Assert.Equal("Clue of " & e.Item4.ToLower(), e.Item5))
                Assert.True(Main1.Visible)
                ' Now that every word has a clue, Paper Quizzes with groups of 2 must write its
                ' file.
                Reply("OK", bare, "2", "OK")
                Main1.ToolPaperQuiz.PerformClick()
                Assert.True(File.Exists(Path.GetDirectoryName(bare) & "/Bare CW QuizPaper.txt"))

                ' "Other" shares "casa" with "Bare", so the clue written for it there should be
                ' offered again.
                Dim other = MakeCrossword("Other", 7, "casa", "cosa", "rosa", "risa")
                Reply("OK", other)
                Main1.toolEditClues.PerformClick()
                ' The loop steps forward until CASA is shown; TakeWhile stops it after at most one
                ' click per entry.
                For Each entry In Entries().TakeWhile(Function(e) WriteClues.txtLong.Text <> "CASA")
                    WriteClues.butNext.PerformClick()
                Next
                Assert.Equal("Clue of casa" & vbNewLine, WriteClues.txtPrevClues.Text)
                ' "No" answers the box that quitting opens this time.
                Reply("No")
                WriteClues.butQuit.PerformClick()
            End Sub)
        Environment.CurrentDirectory = home
    End Sub

    <Fact>
    Public Sub WorkQuiz_MatchesCluesToNumberedWordsScoresAndMovesToTheNextGroup()
        Run(Sub()
                Dim saved = MakeCrossword("Farm", 1, Farm)
                ' The group size is 4, so Work Quiz's first group covers clues 1 to 4.
                Reply("OK", saved, "4", "OK")
                Main1.ToolPaperQuiz.PerformClick()
                ' Work Quiz opens the Quiz.bin that Paper Quizzes wrote beside the CW.bin.
                Reply(Path.GetDirectoryName(saved) & "/Farm CW Quiz.bin")
                Main1.WorkQuizToolStripMenuItem.PerformClick()
                Assert.True(QuizForm.Visible)
                ' Each non-blank line is "number word", and the map goes from word to number.
                Dim numbered = QuizForm.txtWords.Lines.Where(Function(line) line <> "").ToDictionary(Function(line) line.Split(" "c)(1), Function(line) line.Split(" "c)(0))
                Assert.Equal({"1", "2", "3", "4"}, numbered.Values.OrderBy(Function(n) n))
                Dim answers As New List(Of String)
                For k = 1 To 4
                    Assert.EndsWith("(" & k & " of 1-4)", QuizForm.txtClue.Text)
                    ' The clue is the text before the last "  (", and the answer is the number
                    ' shown for that clue's word.
                    Dim clue = QuizForm.txtClue.Text.Substring(0, QuizForm.txtClue.Text.LastIndexOf("  ("))
                    answers.Add(numbered(Entries().First(Function(e) e.Item5 = clue).Item4))
                    QuizForm.butNextClue.PerformClick()
                Next
                Dim enter = Sub(numbers As IEnumerable(Of String))
                                For Each number In numbers
                                    QuizForm.txtNum.Text = number
                                    Press(QuizForm.txtNum, Keys.Enter)
                                Next
                            End Sub
                ' Each number is typed and entered with Enter; after four answers the Answers
                ' button must be enabled.
                enter(answers)
                Assert.True(QuizForm.butAnswers.Enabled)
                QuizForm.butAnswers.PerformClick()
                Assert.StartsWith("100% Correct", QuizForm.txtWords.Text)
                enter({answers(1), answers(0)})
                QuizForm.butAnswers.PerformClick()
                Assert.StartsWith("50% Correct", QuizForm.txtWords.Text)
                QuizForm.butNext.PerformClick()
                ' Eight entries in groups of four put the second group at clues 5 to 8.
                Assert.EndsWith("(5 of 5-8)", QuizForm.txtClue.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Layout8x8_LaysOutTheBoardOfResetBoard13AndDrawsIt()
        Run(Sub()
                Main1.toolMake13.PerformClick()
                ' The strings list the board from the top, and BD row r is board(8 - r), so BD row
                ' 8 is the first string. Each "X" cell holds "AB", and every other cell holds "".
                Dim board = {".XX.....", ".XXX.XXX", ".XXX.XXX", "...XXXX.", ".XXXX...", "XXX.XXX.", "XXX.XXX.", ".....XX."}
                Assert.Equal({8, 8}, {XWordSizeHor, XWordSizeVer})
                For row = 1 To 8
                    For col = 1 To 8
                        Assert.Equal(If(board(8 - row)(col - 1) = "X"c, "AB", ""), BD(row, col).Letter)
                    Next
                Next
                ' The test waits up to ten seconds for the drawing timer to switch itself off.
                Pump(Function() Not Main1.TimerDraw123.Enabled)
                Assert.False(Main1.TimerDraw123.Enabled)
            End Sub)
    End Sub
End Class
