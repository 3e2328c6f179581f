''' <summary>
''' Load Text File (Format1 -> GetWords), Place Words (MakeXWord) and Help, from Main1's menus.
''' </summary>
<Collection("Program")>
Public Class CreatePuzzleTests

    ''' <summary>
    ''' The list is read as word then clue pairs, and the pair with a digit in its word is expected
    ''' to be dropped, so three pairs load two words.
    ''' </summary>
    <Fact>
    Public Sub LoadTextFile_Format1_UpperCasesWordsCapitalisesCluesAndSkipsOtherCharacters()
        Run(Sub()
                Dim list = Path.Combine(Scratch(), "list.txt")
                File.WriteAllLines(list, {"ice-cream cone", "a cold treat", "r2d2", "robot", "Perro", "dog"})
                LoadWords(list, 1, ";")
                Assert.Equal(2, TotNumWords)
                Assert.Equal({"ICECREAMCONE", "PERRO"}, {Wrds(1).Word, Wrds(2).Word})
                ' "ice-cream cone" becomes "ICECREAMCONE" once the hyphen and spaces are removed,
                ' and its NWords keeps the original count of three words. A single word such as
                ' "Perro" gets an empty NWords.
                Assert.Equal({" (3 words)", ""}, {Wrds(1).NWords, Wrds(2).NWords})
                ' Only the first letter of each clue is raised, so "a cold treat" becomes "A cold
                ' treat".
                Assert.Equal({"A cold treat", "Dog"}, {Wrds(1).Clue, Wrds(2).Clue})
                Assert.Equal("list.txt", Main1.TxtFile.Text)
                Assert.Equal("2", Main1.lblTotal.Text)
                Assert.True(WordsLoaded And Main1.butPlaceWords.Enabled)
                Assert.True(Main1.RadMinimum.Checked And Main1.txtIter.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadTextFile_ClueFirstSeparatorAndTwoWayLayouts()
        Run(Sub()
                Dim folder = Scratch()
                ' Each case holds a layout number, the file lines and the expected word, clue
                ' sequence. Layout 2 reads clue then word. Layouts 4 and 5 split at "=", with the
                ' word on the left for 4 and on the right for 5. Layouts 3 and 6 also add the
                ' reversed pair, so one pair gives two entries.
                Dim cases = {
                    Tuple.Create(2, {"sun", "sol"}, {"SOL", "Sun"}),
                    Tuple.Create(4, {"sol = sun", "no separator here", "luna = moon"}, {"SOL", "Sun", "LUNA", "Moon"}),
                    Tuple.Create(5, {"sun = sol"}, {"SOL", "Sun"}),
                    Tuple.Create(6, {"sol = sun"}, {"SOL", "Sun", "SUN", "Sol"}),
                    Tuple.Create(3, {"sol", "sun"}, {"SOL", "Sun", "SUN", "Sol"})}
                Dim list = Path.Combine(folder, "list.txt")
                For Each pairing In cases
                    File.WriteAllLines(list, pairing.Item2)
                    LoadWords(list, pairing.Item1, "=")
                    ' Flattens entries 1 through TotNumWords into word, clue, word, clue, in load
                    ' order, so the whole sequence is compared at once.
                    Dim loaded = Enumerable.Range(1, TotNumWords).SelectMany(Function(n) {Wrds(n).Word, Wrds(n).Clue})
                    Assert.Equal(pairing.Item3, loaded)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadTextFile_RefusesAnOddLineCountAndAListWithoutUsableWords()
        Run(Sub()
                Dim folder = Scratch()
                ' Three lines cannot form pairs, so the load must be refused with nothing counted.
                File.WriteAllLines(folder & "/odd.txt", {"gato", "cat", "perro"})
                LoadWords(folder & "/odd.txt", 1, ";", "OK")
                ' Single also fails the test unless exactly one message was recorded.
                Assert.StartsWith("There is an odd number of lines in your file.", Boxes.Messages.Single())
                Assert.Equal(0, TotNumWords)
                Assert.False(WordsLoaded Or Main1.butPlaceWords.Enabled)
                ' Both words contain digits, so every pair is dropped and nothing usable remains.
                File.WriteAllLines(folder & "/none.txt", {"r2d2", "robot", "c3po", "robot"})
                LoadWords(folder & "/none.txt", 1, ";", "OK")
                Assert.StartsWith("There are no words to work with.", Boxes.Messages.Single())
                Assert.False(WordsLoaded Or Main1.butPlaceWords.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlaceWords_CustomSize_PlacesCrossingWordsWithinTheLimits()
        Run(Sub()
                LoadWords(Application.StartupPath & "/Words/animals.txt", 1, ";")
                Main1.RadCustom.Checked = True
                Main1.txtRows.Text = "12" : Main1.txtCols.Text = "14" : Main1.txtMaxTime.Text = "10"
                Main1.txtMinWord.Text = "3" : Main1.txtMaxWord.Text = "7"
                Main1.butPlaceWords.PerformClick()
                Dim words = Entries()
                Assert.True(CWMade And Main1.toolSaveCreation.Enabled)
                ' The grid sizes are stored as strings in the first two cells, columns in Width
                ' and rows in Height.
                Assert.Equal({"14", "12"}, {BD(1, 1).Width, BD(1, 2).Height})
                ' The animals list is expected to hold 13 words, so between 2 and all 13 may be
                ' placed.
                Assert.InRange(words.Count, 2, 13)
                Assert.Equal(words.Count.ToString(), Main1.lblPlaced.Text)
                For Each entry In words
                    Assert.InRange(entry.Item4.Length, 3, 7)
                    Dim spots = Cells(entry).ToList()
                    For k = 0 To spots.Count - 1
                        Assert.InRange(spots(k).Item1, 1, 12)
                        Assert.InRange(spots(k).Item2, 1, 14)
                        ' Each letter of the entry must appear in BD at the matching cell, in
                        ' order along the word.
                        Assert.Equal(entry.Item4.Substring(k, 1), BD(spots(k).Item1, spots(k).Item2).Letter)
                    Next
                    ' Every placed word must share at least one cell with a different entry, which
                    ' means it crosses another word.
                    Assert.Contains(words, Function(other) other.Item3 <> entry.Item3 AndAlso Cells(other).Intersect(spots).Any())
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub PlaceWords_RowsPast30OrWordsLongerThanTheRowBuildNothing()
        Run(Sub()
                LoadWords(Application.StartupPath & "/Words/animals.txt", 1, ";")
                Main1.RadCustom.Checked = True
                ' One row past the limit must be refused, and the box is reset to 30.
                Main1.txtRows.Text = "31"
                Reply("OK")
                Main1.butPlaceWords.PerformClick()
                Assert.StartsWith("Number of rows must be within 30.", Boxes.Messages.Single())
                Assert.Equal("30", Main1.txtRows.Text)
                Assert.False(CWMade Or Main1.toolSaveCreation.Enabled)
                Assert.Empty(Entries())

                Dim list = Path.Combine(Scratch(), "long.txt")
                ' "ELEFANTE" has 8 letters and "COCODRILO" has 9, so neither fits across 5
                ' columns.
                File.WriteAllLines(list, {"elefante", "elephant", "cocodrilo", "crocodile"})
                LoadWords(list, 1, ";")
                Main1.RadCustom.Checked = True
                Main1.txtCols.Text = "5"
                Reply("OK")
                Main1.butPlaceWords.PerformClick()
                Assert.StartsWith("No word was found that fits across the grid.", Boxes.Messages.Single())
                Assert.False(CWMade Or Main1.toolSaveCreation.Enabled)
                Assert.Empty(Entries())
            End Sub)
    End Sub

    <Fact>
    Public Sub PlaceWords_MinimumSize_PlacesTheWholeListOnTheSideReached()
        Run(Sub()
                LoadWords(Application.StartupPath & "/Words/animals.txt", 1, ";")
                Main1.RadMinimum.Checked = True
                Main1.txtIter.Text = "10"
                Main1.butPlaceWords.PerformClick()
                ' Minimum mode picks the side itself, so the later checks compare against whatever
                ' side was reached.
                Dim side = XWordSizeHor
                Assert.Equal(13, NumWords)
                Assert.Equal(13, Entries().Count)
                Assert.Equal(side, XWordSizeVer)
                Assert.InRange(side, 12, 30)
                Assert.Equal(side & " x " & side, Main1.lblSize.Text)
                ' The side must be shown in both size boxes and also stored as the grid width
                ' string.
                Assert.Equal({side.ToString(), side.ToString(), side.ToString()}, {Main1.txtRows.Text, Main1.txtCols.Text, BD(1, 1).Width})
            End Sub)
    End Sub

    <Fact>
    Public Sub Help_ShowsTheHelpFile()
        Run(Sub()
                Main1.menuHelp.PerformClick()
                ' The expected text is every line of the help file followed by a CRLF, including
                ' the last.
                Dim expected = String.Concat(File.ReadAllLines(Application.StartupPath & "/HelpFile.txt").Select(Function(line) line & vbCrLf))
                ' Pump is handed the condition that the help box no longer reads "Help" before the
                ' text is compared.
                Pump(Function() Help1.txtHelp.Text <> "Help")
                Assert.Equal(expected, Help1.txtHelp.Text)
            End Sub)
    End Sub
End Class
