' Turns a crossword's clue cells into printable matching quizzes and moves a solver's cursor from
' word to word across the grid. MakePaperQuizzes gathers the across and down clues from BD into
' Match, sorts each group by word and by clue, and writes a text sheet plus a binary copy.
' ReadCWFile fills BD and the grid sizes that the other methods read. R0, C0 and WordDir hold the
' current cell and direction: GetFirstWord, NextWord and PrevWord move them through cells that
' hold a word, and GetColsRows turns them into that word's span in BD2. The hint items copy
' solution letters from BD into BD2 and start TimerSolve, whose single tick redraws the board.
Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves LetIn False and writes nothing when any clue cell lacks its clue text or its word;
    ''' otherwise it writes the sheet to FileName as it stands after GetQuizFileName.
    ''' </summary>
    Public Sub MakePaperQuizzes()
        GetQuizFileName()
        LetIn = True
        Dim R, C As Double
        ' BD(1, 1).Width and BD(1, 2).Height hold the grid size as text, hence Val; cells are
        ' visited row by row.
        For R = 1 To Val(BD(1, 2).Height)
            For C = 1 To Val(BD(1, 1).Width)
                If BD(R, C).HorClue Then
                    If BD(R, C).HorClueS = "" Or BD(R, C).HorWord = "" Then LetIn = False
                End If
                If BD(R, C).VerClue Then
                    If BD(R, C).VerClueS = "" Or BD(R, C).VerWord = "" Then LetIn = False
                End If
            Next C
        Next R
        If LetIn = False Then Return
        Dim FS1 As System.IO.FileStream
        Dim StreamW As System.IO.StreamWriter
        Dim I1, I3, N1, N2, W1, W2 As Integer
        NMatches = 0
        ' Matches are numbered in reading order, row by row and left to right, with a cell's
        ' across clue before its down clue; Num keeps that number after the sorts below move the
        ' entries.
        For R = 1 To Val(BD(1, 2).Height)
            For C = 1 To Val(BD(1, 1).Width)
                If BD(R, C).HorClue Then
                    NMatches = NMatches + 1
                    Match(NMatches).Clue = BD(R, C).HorClueS
                    Match(NMatches).Word = BD(R, C).HorWord
                    Match(NMatches).Num = NMatches
                End If
                If BD(R, C).VerClue Then
                    NMatches = NMatches + 1
                    Match(NMatches).Clue = BD(R, C).VerClueS
                    Match(NMatches).Word = BD(R, C).VerWord
                    Match(NMatches).Num = NMatches
                End If
            Next C
        Next R
        ' A group holds 2 words at least, so with fewer no size can be given: nothing is written
        ' and LetIn tells ToolPaperQuiz_Click so.
        If NMatches < 2 Then LetIn = False : Return
lab13:
        ' The offered default is 20, or NMatches when there are fewer; any answer outside 2 to
        ' NMatches asks again, including Cancel's empty text, which Val turns into 0.
        I = 20
        If NMatches < I Then I = NMatches
        String1 = InputBox("There are a total of " & NMatches.ToString & " words in the puzzle." & vbCrLf & vbCrLf & _
                    "How many words do you want per group?" & vbCrLf & vbCrLf & _
                    "Hay " & NMatches.ToString & " palabras en el crucigrama." & vbCrLf & vbCrLf & _
                    "Cuantos por grupo?", "Number", I.ToString)
        If Val(String1) < 2 Or Val(String1) > NMatches Then GoTo lab13
        GroupN = Val(String1)

        ' I2 becomes the fewest digits per letter so that 26 letters times I2 cover every word.
        ' For example, 30 words give I2 = 2, and STot then holds label n as character (n - 1) \ I2
        ' of AlphaCh followed by ((n - 1) Mod I2) + 1, so label 3 is AlphaCh's second character
        ' with 1. Each label is read back below as two characters at offset (n - 1) * 2.
        I2 = 1
        Do While I2 * 26 < NMatches
            I2 = I2 + 1
        Loop
        STot = ""
        For I1 = 0 To 25
            For I3 = 1 To I2
                STot = STot & AlphaCh.Substring(I1, 1) & I3.ToString
            Next I3
        Next I1

        ' Groups are consecutive runs of GroupN entries in reading order, with the last one
        ' shorter when GroupN does not divide NMatches: 7 matches in groups of 3 give 1-3, 4-6 and
        ' 7.
        StartN = 1
        EndN = StartN + GroupN - 1
        If EndN > NMatches Then EndN = NMatches
lab31:
        ' A bubble sort by word within this group only; NumW then records each entry's place in
        ' that word order, numbered through the whole list rather than from 1 in each group.
        For N1 = StartN To EndN - 1
            For N2 = StartN To EndN - 1
                If Match(N2).Word > Match(N2 + 1).Word Then
                    Match1 = Match(N2)
                    Match(N2) = Match(N2 + 1)
                    Match(N2 + 1) = Match1
                End If
            Next N2
        Next N1
        For N1 = StartN To EndN
            Match(N1).NumW = N1
        Next N1
        ' Sorting again by clue leaves the group in clue order with NumC equal to the index, while
        ' NumW still tells where each word sits in the word list; the writing loop relies on both.
        For W1 = StartN To EndN - 1
            For W2 = StartN To EndN - 1
                If Match(W2).Clue > Match(W2 + 1).Clue Then
                    Match1 = Match(W2)
                    Match(W2) = Match(W2 + 1)
                    Match(W2 + 1) = Match1
                End If
            Next W2
        Next W1
        For W1 = StartN To EndN
            Match(W1).NumC = W1
        Next W1
        StartN = EndN + 1
        If StartN > NMatches Then GoTo lab56
        EndN = StartN + GroupN - 1
        If EndN > NMatches Then EndN = NMatches
        GoTo lab31
lab56:
        ' FileMode.Create overwrites an existing sheet. Each group prints its clues numbered by
        ' NumC, then its words labelled from STot in NumW order, then an answer line pairing each
        ' clue number with its word's label.
        FS1 = New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        StreamW = New System.IO.StreamWriter(FS1)
        I2 = 1
        Do
            I20 = I2 + GroupN - 1
            If I20 > NMatches Then I20 = NMatches
            ' Because NumC equals the index after the sort, this search finds Match(N1) for clue
            ' N1; the word loop below does the same search on NumW.
            For N1 = I2 To I20
                For N2 = I2 To I20
                    If Match(N2).NumC = N1 Then
                        Clue = Match(N2).Clue
                        StreamW.Write("[" & N1.ToString & "]____" & Clue & "  ")
                    End If
                Next N2
            Next N1
            StreamW.WriteLine()
            StreamW.WriteLine()
            For W1 = I2 To I20
                For W2 = I2 To I20
                    If Match(W2).NumW = W1 Then
                        Word = Match(W2).Word
                        S = STot.Substring((W1 - 1) * 2, 2)
                        StreamW.Write(S & ". " & Word & "  ")
                    End If
                Next W2
            Next W1
            StreamW.WriteLine()
            StreamW.WriteLine()
            StreamW.Write("ANSWERS:  ")
            ' For clue N1, Match(N1).NumW is its word's place in the word list, so that place's
            ' STot label is the answer: if clue 2's word was printed third, the line shows [2]
            ' followed by the third label.
            For N1 = I2 To I20
                S = N1.ToString
                S2 = STot.Substring((Match(N1).NumW - 1) * 2, 2)
                StreamW.Write("[" & S & "] " & S2 & "  ")
            Next N1
            StreamW.WriteLine()
            StreamW.WriteLine()
            I2 = I2 + GroupN
        Loop While I2 <= NMatches
        StreamW.Close()
        FS1.Close()
        ' The same matches go beside it as "<puzzle> CW Quiz.bin", in the layout LoadQuizzes reads.
        FS1 = New System.IO.FileStream(FileName.Replace(" QuizPaper.txt", " Quiz.bin"), System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim BinW As New System.IO.BinaryWriter(FS1)
        ' The header holds the match count and group size, followed by five fields per match in
        ' index order, which is clue order within each group.
        BinW.Write(NMatches) : BinW.Write(GroupN)
        For N1 = 1 To NMatches
            BinW.Write(Match(N1).Clue) : BinW.Write(Match(N1).Word)
            BinW.Write(Match(N1).Num) : BinW.Write(Match(N1).NumW) : BinW.Write(Match(N1).NumC)
        Next N1
        BinW.Close()
        FS1.Close()
    End Sub

    Private Sub toolEditClues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolEditClues.Click
        ReadCWFile()
        ' On Cancel nothing is read and this form stays shown.
        If MyResult = DialogResult.Cancel Then Return
        CWMade = False
        WriteClues.Show()
        Hide()
    End Sub

    ''' <summary>
    ''' Fills BD from a CW file and sets XWordSizeHor and XWordSizeVer from the stored size;
    ''' MyResult tells callers whether the dialog was cancelled, in which case BD is left as it was.
    ''' </summary>
    Sub ReadCWFile()
        MsgBox("Open CW File." & vbCrLf & vbCrLf & _
         "Abra CW fichero.", MsgBoxStyle.OkOnly, "CW File")
        Dim FileD1 As New OpenFileDialog()
        FileD1.Filter = "CW files (*CW.bin)|*CW.bin"
        MyResult = FileD1.ShowDialog()
        If MyResult = DialogResult.Cancel Then Return
        FileName = FileD1.FileName
        DataName = FileName
        ' Walk back to the last "\" or "/". Dir keeps that separator at its end, and holds only the
        ' system's own separator, so that Image.Save finds the folder too.
        I = FileName.Length - 1
        Do While FileName.Substring(I, 1) <> "\" And FileName.Substring(I, 1) <> "/"
            I = I - 1
        Loop
        Dir = FileName.Substring(0, I + 1).Replace("\", System.IO.Path.DirectorySeparatorChar)
        Dim FS2 As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim BinR As New System.IO.BinaryReader(FS2)
        ' Layout: width and height as strings, then for each cell, row by row, an Int32, the
        ' across and down flags, and seven strings in exactly the order read here; reading in any
        ' other order misaligns every later field.
        BD(1, 1).Width = BinR.ReadString
        BD(1, 2).Height = BinR.ReadString
        Dim R, C As Double
        For R = 1 To Val(BD(1, 2).Height)
            For C = 1 To Val(BD(1, 1).Width)
                BD(R, C).Num = BinR.ReadInt32
                BD(R, C).HorClue = BinR.ReadBoolean
                BD(R, C).VerClue = BinR.ReadBoolean
                BD(R, C).HorWord = BinR.ReadString
                BD(R, C).VerWord = BinR.ReadString
                BD(R, C).HorClueS = BinR.ReadString
                BD(R, C).VerClueS = BinR.ReadString
                BD(R, C).HorNum = BinR.ReadString
                BD(R, C).VerNum = BinR.ReadString
                BD(R, C).Letter = BinR.ReadString
            Next C
        Next R
        BinR.Close()
        FS2.Close()
        ' These are converted from the stored strings, and the navigation methods use them as grid
        ' bounds.
        XWordSizeHor = BD(1, 1).Width
        XWordSizeVer = BD(1, 2).Height
    End Sub

    ''' <summary>
    ''' Starts at the bottom-left cell and scans right along each row, then up a row, wrapping from
    ''' row 1 back to the bottom, until a cell holds an across or down word. The grid needs at least
    ''' one such cell, because the scan has no other exit. Across is chosen when a cell has both.
    ''' </summary>
    Sub GetFirstWord()
        C0 = 1
        R0 = XWordSizeVer
lab21:
        If BD(R0, C0).HorWord = "" And BD(R0, C0).VerWord = "" Then
            C0 = C0 + 1
            If C0 > XWordSizeHor Then
                C0 = 1
                R0 = R0 - 1
                If R0 < 1 Then R0 = XWordSizeVer
            End If
            GoTo lab21
        End If

        If Not BD(R0, C0).HorWord = "" Then
            WordDir = "A"
            txtClues.Text = BD(R0, C0).HorClueS & BD(R0, C0).HorNum
        Else
            WordDir = "D"
            txtClues.Text = BD(R0, C0).VerClueS & BD(R0, C0).VerNum
        End If
        GetColsRows()
        txtClues.SelectionStart = txtClues.Text.Length
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Finds the current word's span in BD2 by stepping out from R0, C0 along WordDir while cells
    ''' have a non-empty Letter, so an empty Letter marks a block. For example, in a row with the
    ''' cursor at column 5 and open columns 3 to 6, Cfirst runs to 2, finds it empty and steps back
    ''' to 3, while Clast runs to 7 and steps back to 6.
    ''' </summary>
    Sub GetColsRows()
        Rcurr = R0
        Ccurr = C0
        'get Cfirst, Clast
        If WordDir = "A" Then
            Rfirst = Rcurr
            Rlast = Rcurr
            Cfirst = Ccurr
            Clast = Ccurr
lab23:
            ' The edge check stops at column 1, and the next line steps back only when the loop
            ' stopped on a block, so a word touching the edge keeps column 1.
            If BD2(Rcurr, Cfirst).Letter <> "" And Cfirst <> 1 Then
                Cfirst = Cfirst - 1
                GoTo lab23
            End If
            If BD2(Rcurr, Cfirst).Letter = "" Then Cfirst = Cfirst + 1

lab24:
            If BD2(Rcurr, Clast).Letter <> "" And Clast <> XWordSizeHor Then
                Clast = Clast + 1
                GoTo lab24
            End If
            If BD2(Rcurr, Clast).Letter = "" Then Clast = Clast - 1
        End If

        'get Rfirst, Rlast
        If WordDir = "D" Then
            Rfirst = Rcurr
            Rlast = Rcurr
            Cfirst = Ccurr
            Clast = Ccurr
lab25:
            If BD2(Rfirst, Ccurr).Letter <> "" And Rfirst <> 1 Then
                Rfirst = Rfirst - 1
                GoTo lab25
            End If
            If BD2(Rfirst, Ccurr).Letter = "" Then Rfirst = Rfirst + 1

lab26:
            If BD2(Rlast, Ccurr).Letter <> "" And Rlast <> XWordSizeVer Then
                Rlast = Rlast + 1
                GoTo lab26
            End If
            If BD2(Rlast, Ccurr).Letter = "" Then Rlast = Rlast - 1
        End If
    End Sub

    ''' <summary>
    ''' Steps one cell in GetFirstWord's scan order before searching, so the current cell is
    ''' skipped, and prefers across. It leaves the span to the caller, which runs GetColsRows.
    ''' </summary>
    Sub NextWord()
        C0 = C0 + 1
        If C0 > XWordSizeHor Then
            C0 = 1
            R0 = R0 - 1
            If R0 < 1 Then R0 = XWordSizeVer
        End If
lab21:
        If BD(R0, C0).HorWord = "" And BD(R0, C0).VerWord = "" Then
            C0 = C0 + 1
            If C0 > XWordSizeHor Then
                C0 = 1
                R0 = R0 - 1
                If R0 < 1 Then R0 = XWordSizeVer
            End If
            GoTo lab21
        End If

        If Not BD(R0, C0).HorWord = "" Then
            WordDir = "A"
            txtClues.Text = BD(R0, C0).HorClueS & BD(R0, C0).HorNum
        Else
            WordDir = "D"
            txtClues.Text = BD(R0, C0).VerClueS & BD(R0, C0).VerNum
        End If
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors NextWord: it moves left along a row, then down a row, wrapping from the last row to
    ''' row 1. It prefers down, so going back visits a cell's down word before its across word, the
    ''' reverse of the forward order.
    ''' </summary>
    Sub PrevWord()
        C0 = C0 - 1
        If C0 < 1 Then
            C0 = XWordSizeHor
            R0 = R0 + 1
            If R0 > XWordSizeVer Then R0 = 1
        End If
lab21:
        If BD(R0, C0).HorWord = "" And BD(R0, C0).VerWord = "" Then
            C0 = C0 - 1
            If C0 < 1 Then
                C0 = XWordSizeHor
                R0 = R0 + 1
                If R0 > XWordSizeVer Then R0 = 1
            End If
            GoTo lab21
        End If

        If Not BD(R0, C0).VerWord = "" Then
            WordDir = "D"
            txtClues.Text = BD(R0, C0).VerClueS & BD(R0, C0).VerNum
        Else
            WordDir = "A"
            txtClues.Text = BD(R0, C0).HorClueS & BD(R0, C0).HorNum
        End If
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Within one cell, across comes before down: from across it switches to the same cell's down
    ''' word, and otherwise it moves on to the next cell. Focus ends on txtClues with the caret
    ''' after the text.
    ''' </summary>
    Sub FindNextWord()
        If WordDir = "A" And BD(R0, C0).VerWord <> "" Then
            WordDir = "D"
            txtClues.Text = BD(R0, C0).VerClueS & BD(R0, C0).VerNum
            txtWords.Focus()
        Else
            NextWord()
        End If
        txtClues.SelectionStart = txtClues.Text.Length
        txtClues.Focus()
    End Sub

    ''' <summary>
    ''' From down it returns to the same cell's across word before moving to an earlier cell, which
    ''' matches PrevWord's down-first choice.
    ''' </summary>
    Sub FindPrevWord()
        If WordDir = "D" And BD(R0, C0).HorWord <> "" Then
            WordDir = "A"
            txtClues.Text = BD(R0, C0).HorClueS & BD(R0, C0).HorNum
            txtWords.Focus()
        Else
            PrevWord()
        End If
        txtClues.SelectionStart = txtClues.Text.Length
        txtClues.Focus()
    End Sub

    ''' <summary>
    ''' GetColsRows must run after the move has set R0, C0 and WordDir and before drawing, so that
    ''' the new word's span is the one drawn.
    ''' </summary>
    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FindNextWord()
        GetColsRows()
        DrawboardSolve()
        txtWords.Focus()
    End Sub

    Private Sub butPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FindPrevWord()
        GetColsRows()
        DrawboardSolve()
        txtWords.Focus()
    End Sub

    Private Sub toolLoadPuzzle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolLoadPuzzle.Click


    End Sub

    ''' <summary>
    ''' Works as a one-shot: the menu items enable it, and the first tick redraws only when CWSolve
    ''' is set, then switches the timer off.
    ''' </summary>
    Private Sub TimerSolve_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSolve.Tick
        If CWSolve Then
            ClearGridSolve(False)
            DrawboardSolve()
            txtWords.Focus()
        End If
        TimerSolve.Enabled = False
    End Sub

    Private Sub butQuit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butQuit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Empties the player's answers: each open cell becomes a space while blocks keep their empty
    ''' Letter, so GetColsRows still finds the word edges.
    ''' </summary>
    Private Sub item0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item0.Click
        Dim R, C As Integer
        For R = 1 To XWordSizeVer
            For C = 1 To XWordSizeHor
                If BD2(R, C).Letter <> "" Then BD2(R, C).Letter = " "
            Next C
        Next R
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Copies from BD each open cell whose row plus column is even, which is every second
    ''' anti-diagonal; cell (2,4), with a sum of 6, is revealed.
    ''' </summary>
    Private Sub item12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item12.Click
        Dim R, C As Integer
        For R = 1 To XWordSizeVer
            For C = 1 To XWordSizeHor
                If Not BD2(R, C).Letter = "" Then
                    If (R + C) Mod 2 = 0 Then
                        BD2(R, C).Letter = BD(R, C).Letter
                    End If
                End If
            Next C
        Next R
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Copies letters where row plus column is a multiple of 5, so cell (2,3) is revealed and cell
    ''' (2,4) is not.
    ''' </summary>
    Private Sub item15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item15.Click
        Dim R, C As Integer
        For R = 1 To XWordSizeVer
            For C = 1 To XWordSizeHor
                If Not BD2(R, C).Letter = "" Then
                    If (R + C) Mod 5 = 0 Then
                        BD2(R, C).Letter = BD(R, C).Letter
                    End If
                End If
            Next C
        Next R
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Copies letters where row plus column is a multiple of 4, such as cells (1,3) and (2,2).
    ''' </summary>
    Private Sub item14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item14.Click
        Dim R, C As Integer
        For R = 1 To XWordSizeVer
            For C = 1 To XWordSizeHor
                If Not BD2(R, C).Letter = "" Then
                    If (R + C) Mod 4 = 0 Then
                        BD2(R, C).Letter = BD(R, C).Letter
                    End If
                End If
            Next C
        Next R
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub

    ''' <summary>
    ''' Copies letters where row plus column is a multiple of 3, such as cells (1,2) and (2,4).
    ''' </summary>
    Private Sub item13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item13.Click
        Dim R, C As Integer
        For R = 1 To XWordSizeVer
            For C = 1 To XWordSizeHor
                If Not BD2(R, C).Letter = "" Then
                    If (R + C) Mod 3 = 0 Then
                        BD2(R, C).Letter = BD(R, C).Letter
                    End If
                End If
            Next C
        Next R
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub
End Class
