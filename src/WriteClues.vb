' A clue-writing form that walks the crossword grid one word at a time, stores the clue typed for
' each across or down entry, and lists clues already used for the same word. On load it reads a
' library of previous definitions into WordDef, counts the clue slots, and sets the shared cursor
' R, C and WordDir on the first word. The Next and Prev buttons move that cursor and refresh the
' library listing for the word shown in txtLong. Every edit in txtClue writes into the board cell
' at R, C for the current direction and clears Saved. Saving writes the board to FileName, merges
' each non-empty clue into the library, and rewrites the library file in the layout the loader
' reads.
Imports System.IO

Public Class WriteClues

    'Routine to open clue file
    Public Sub OpenClueFile()

        Dim FileInfo As System.IO.FileInfo
        Dim IFile As System.IO.FileStream
        Dim BinOut As System.IO.BinaryReader
        Dim I As Integer, J As Integer
        Dim StartWord As Integer

        DefsName = "c:\CWFiles\DefList\PreviousDefs.bin"

        ' FileIn records whether a library file was found; it stays False when the file is
        ' missing.
        FileIn = False

        FileInfo = My.Computer.FileSystem.GetFileInfo((DefsName))
        'if file exists then open file
        If FileInfo.Exists Then
            FileIn = True

            IFile = New System.IO.FileStream(DefsName, FileMode.Open, FileAccess.Read)
            BinOut = New System.IO.BinaryReader(IFile)

            ' The library layout is an Int32 word count, then per word a string and an Int32
            ' definition count, followed by that many string definition and Int32 rating pairs.
            NWords = BinOut.ReadInt32

            For I = 1 To NWords
                ' A word's text and its definition count live in column 1 of WordDef, and its
                ' definitions fill columns 1 to NDefs, so column 1 also holds the first
                ' definition.
                WordDef(I, 1).Word = BinOut.ReadString
                WordDef(I, 1).NDefs = BinOut.ReadInt32

                For J = 1 To WordDef(I, 1).NDefs
                    WordDef(I, J).Def = BinOut.ReadString
                    WordDef(I, J).Rating = BinOut.ReadInt32
                Next J
            Next I

            BinOut.Close()
            IFile.Close()


            String1 = ""
            ' Lists the last eleven entries, NWords-10 through NWords; indices below 1 are
            ' skipped, so with NWords = 3 StartWord is -7 and only entries 1 to 3 appear.
            StartWord = NWords - 10

            For I = StartWord To NWords
                If I > 0 Then String1 = String1 & WordDef(I, 1).Word & WordDef(I, 1).NDefs.ToString & vbNewLine
            Next I
        Else
            ' With no file the library starts empty, so GetPrevDefs finds nothing and SaveClues
            ' creates the file from scratch.
            NWords = 0
        End If

    End Sub

    Private Sub WriteClues_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saved is True straight after load or a save, so the prompt appears only when a clue has
        ' been edited since then.
        If Not Saved Then
            MyResult = MsgBox("Do you want to save the clues?", MsgBoxStyle.YesNo)
            If MyResult = MsgBoxResult.Yes Then SaveClues()
        End If

        Main1.Show()
    End Sub

    Private Sub WriteClues_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Main1.Show()
    End Sub


    Private Sub WriteClues_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer, J As Integer

        OpenClueFile()

        ' Each HorClue or VerClue flag counts as one word, so a cell that starts both an across
        ' and a down word counts twice; TotNumWords feeds only the "n of total" label.
        Cnt = 0
        For I = 1 To XWordSizeVer
            For J = 1 To XWordSizeHor
                If BD(I, J).HorClue Then Cnt = Cnt + 1
                If BD(I, J).VerClue Then Cnt = Cnt + 1
            Next J
        Next I
        TotNumWords = Cnt
        CurrWord = 1

        GetFirstWord()
        ' Set after GetFirstWord, whose clue shown in txtClue would clear it.
        Saved = True

        ' Must follow GetFirstWord, because it looks up the word that GetFirstWord placed in
        ' txtLong.
        GetPrevDefs()

    End Sub

    'Set initial values for current word
    Public Sub GetFirstWord()

        ' The scan starts at column 1 of row XWordSizeVer and moves right along the row, then to
        ' the row above, wrapping from row 1 back to row XWordSizeVer; at least one cell must hold
        ' a word or the loop does not end.
        C = 1
        R = XWordSizeVer

        Do While BD(R, C).HorWord = "" And BD(R, C).VerWord = ""
            C = C + 1
            If C > XWordSizeHor Then
                C = 1
                R = R - 1
                If R < 1 Then R = XWordSizeVer
            End If
        Loop

        ' When a cell starts both words, across is shown first; FindNextWord later switches to the
        ' down word on the same cell.
        If BD(R, C).HorWord <> "" Then
            WordDir = "A"
            txtLong.Text = BD(R, C).HorWord
            txtClue.Text = BD(R, C).HorClueS
        Else
            WordDir = "D"
            txtLong.Text = BD(R, C).VerWord
            txtClue.Text = BD(R, C).VerClueS
        End If

        ' Putting the caret after the existing text means typing extends a stored clue.
        txtClue.SelectionStart = txtClue.Text.Length
        lblStatus.Text = CurrWord.ToString & " of " & TotNumWords.ToString

        txtClue.Focus()
        txtClue.DeselectAll()
        txtClue.Refresh()

    End Sub

    'find next word
    Public Sub NextWord()
        ' Steps one cell past the current one before searching, otherwise the loop would stop on
        ' the cell already shown; in a 5-wide grid, moving on from (3,5) goes to (2,1).
        C = C + 1
        If C > XWordSizeHor Then
            C = 1
            R = R - 1
            If R < 1 Then R = XWordSizeVer
        End If

        Do While BD(R, C).HorWord = "" And BD(R, C).VerWord = ""
            C = C + 1
            If C > XWordSizeHor Then
                C = 1
                R = R - 1
                If R < 1 Then R = XWordSizeVer
            End If
        Loop

        If BD(R, C).HorWord <> "" Then
            WordDir = "A"
            txtLong.Text = BD(R, C).HorWord
            txtClue.Text = BD(R, C).HorClueS
        Else
            WordDir = "D"
            txtLong.Text = BD(R, C).VerWord
            txtClue.Text = BD(R, C).VerClueS
        End If

    End Sub

    Public Sub PrevWord()
        ' Walks the same order backwards: left along a row, then to the row below, wrapping from
        ' XWordSizeVer to 1; in a 5-wide grid, (2,1) goes back to (3,5).
        C = C - 1
        If C < 1 Then
            C = XWordSizeHor
            R = R + 1
            If R > XWordSizeVer Then R = 1
        End If

        Do While BD(R, C).HorWord = "" And BD(R, C).VerWord = ""
            C = C - 1
            If C < 1 Then
                C = XWordSizeHor
                R = R + 1
                If R > XWordSizeVer Then R = 1
            End If
        Loop

        ' Down is preferred here, the reverse of NextWord, so stepping back visits a cell's down
        ' word before its across word and retraces the forward order.
        If BD(R, C).VerWord <> "" Then
            WordDir = "D"
            txtLong.Text = BD(R, C).VerWord
            txtClue.Text = BD(R, C).VerClueS
        Else
            WordDir = "A"
            txtLong.Text = BD(R, C).HorWord
            txtClue.Text = BD(R, C).HorClueS
        End If

    End Sub

    'Find next word that requires a clue
    Public Sub FindNextWord()
        ' Within one cell the order is across then down; the cursor stays on the cell only when
        ' the across word is showing and a down word exists.
        If WordDir = "A" And BD(R, C).VerWord <> "" Then
            WordDir = "D"
            txtLong.Text = BD(R, C).VerWord
            txtClue.Text = BD(R, C).VerClueS
        Else
            NextWord()
        End If

        txtClue.SelectionStart = txtClue.Text.Length

        txtClue.Focus()

    End Sub

    Public Sub FindPrevWord()
        ' Mirrors FindNextWord: from a down word it falls back to the same cell's across word
        ' before moving to an earlier cell.
        If WordDir = "D" And BD(R, C).HorWord <> "" Then
            WordDir = "A"
            txtLong.Text = BD(R, C).HorWord
            txtClue.Text = BD(R, C).HorClueS
        Else
            PrevWord()
        End If

        txtClue.SelectionStart = txtClue.Text.Length

        txtClue.Focus()

    End Sub

    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click

        FindNextWord()

        ' Runs after FindNextWord so the listing matches the new word in txtLong.
        GetPrevDefs()

        CurrWord = CurrWord + 1

        ' CurrWord is a display counter kept apart from R and C; with TotNumWords = 5 it goes from
        ' 5 back to 1.
        If CurrWord > TotNumWords Then CurrWord = 1
        lblStatus.Text = CurrWord.ToString & " of " & TotNumWords.ToString

        txtClue.Focus()
        txtClue.DeselectAll()
        txtClue.Refresh()

    End Sub

    'Clear and display exisitng PreviousDef clues list

    Public Sub GetPrevDefs()
        Dim I As Integer, J As Integer

        String1 = ""

        For I = 1 To NWords
            ' Every entry whose word equals txtLong.Text contributes its definitions one per line
            ' in stored order; an unknown word leaves the box empty.
            If WordDef(I, 1).Word = txtLong.Text Then
                For J = 1 To WordDef(I, 1).NDefs
                    String1 = String1 & WordDef(I, J).Def & vbNewLine
                Next J
            End If
        Next I

        txtPrevClues.Text = String1
        txtPrevClues.Refresh()
    End Sub

    Public Sub SaveClues()
        Dim IFile As FileStream
        Dim BinOut As BinaryWriter
        Dim I As Integer, J As Integer, N As Integer, JJ As Integer, K As Integer, L As Integer
        Dim Row As Double, Col As Double

        ' FileMode.Create replaces any existing board file at FileName.
        IFile = New FileStream(FileName, FileMode.Create, FileAccess.Write)
        BinOut = New BinaryWriter(IFile)

        ' The header is the width held in BD(1,1) and the height held in BD(1,2), which Val turns
        ' into the loop bounds; each cell is then written as ten fields in fixed order, with rows
        ' outer and columns inner.
        BinOut.Write(BD(1, 1).Width)
        BinOut.Write(BD(1, 2).Height)

        For Row = 1 To Val(BD(1, 2).Height)
            For Col = 1 To Val(BD(1, 1).Width)
                BinOut.Write(BD(Row, Col).Num)
                BinOut.Write(BD(Row, Col).HorClue)
                BinOut.Write(BD(Row, Col).VerClue)
                BinOut.Write(BD(Row, Col).HorWord)
                BinOut.Write(BD(Row, Col).VerWord)
                BinOut.Write(BD(Row, Col).HorClueS)
                BinOut.Write(BD(Row, Col).VerClueS)
                BinOut.Write(BD(Row, Col).HorNum)
                BinOut.Write(BD(Row, Col).VerNum)
                BinOut.Write(BD(Row, Col).Letter)
            Next Col
        Next Row

        BinOut.Close()
        IFile.Close()

        'Add clues into list of previous clues that may be used
        For I = 1 To XWordSizeVer
            For J = 1 To XWordSizeHor
                'Horizontal clues
                If BD(I, J).HorWord <> "" And BD(I, J).HorClueS <> "" Then
                    WordIn = False
                    For N = 1 To NWords
                        If WordDef(N, 1).Word = BD(I, J).HorWord Then
                            WordIn = True
                            II = N
                            Exit For
                        End If
                    Next N
                    If WordIn Then
                        For JJ = 1 To WordDef(II, 1).NDefs
                            DefIn = False
                            If WordDef(II, JJ).Def = BD(I, J).HorClueS Then
                                DefIn = True
                                Exit For
                            End If
                        Next JJ
                        ' A clue already listed for the word is not added again; a new one is
                        ' appended at column NDefs + 1 with rating 0.
                        If Not DefIn Then
                            WordDef(II, 1).NDefs = WordDef(II, 1).NDefs + 1
                            WordDef(II, WordDef(II, 1).NDefs).Def = BD(I, J).HorClueS
                            WordDef(II, WordDef(II, 1).NDefs).Rating = 0
                        End If
                    End If
                    ' An unseen word becomes the new last entry, with its single definition in
                    ' column 1.
                    If Not WordIn Then
                        NWords = NWords + 1
                        WordDef(NWords, 1).Word = BD(I, J).HorWord
                        WordDef(NWords, 1).NDefs = 1
                        WordDef(NWords, 1).Def = BD(I, J).HorClueS
                        WordDef(NWords, 1).Rating = 0
                    End If
                End If
            Next J
        Next I

        ' The down pass repeats the across logic, so a word used both across and down shares one
        ' library entry.
        For I = 1 To XWordSizeVer
            For J = 1 To XWordSizeHor
                'Vertical clues
                If BD(I, J).VerWord <> "" And BD(I, J).VerClueS <> "" Then
                    WordIn = False
                    For N = 1 To NWords
                        If WordDef(N, 1).Word = BD(I, J).VerWord Then
                            WordIn = True
                            II = N
                            Exit For
                        End If
                    Next N
                    If WordIn Then
                        For JJ = 1 To WordDef(II, 1).NDefs
                            DefIn = False
                            If WordDef(II, JJ).Def = BD(I, J).VerClueS Then
                                DefIn = True
                                Exit For
                            End If
                        Next JJ
                        If Not DefIn Then
                            WordDef(II, 1).NDefs = WordDef(II, 1).NDefs + 1
                            WordDef(II, WordDef(II, 1).NDefs).Def = BD(I, J).VerClueS
                            WordDef(II, WordDef(II, 1).NDefs).Rating = 0
                        End If
                    End If
                    If Not WordIn Then
                        NWords = NWords + 1
                        WordDef(NWords, 1).Word = BD(I, J).VerWord
                        WordDef(NWords, 1).NDefs = 1
                        WordDef(NWords, 1).Def = BD(I, J).VerClueS
                        WordDef(NWords, 1).Rating = 0
                    End If
                End If
            Next J
        Next I

        FileIn = True
        ' FileIn was set True just above, so the library file is rewritten on every save, even
        ' when none existed at load.
        If FileIn Then
            DefsName = "c:\CWFiles\DefList\PreviousDefs.bin"

            ' Written in the layout OpenClueFile reads. FileMode.Create makes the file but not its
            ' folder, so the folder is made first.
            My.Computer.FileSystem.CreateDirectory("c:\CWFiles\DefList")
            IFile = New FileStream(DefsName, FileMode.Create, FileAccess.Write)
            BinOut = New BinaryWriter(IFile)

            BinOut.Write(NWords)

            For K = 1 To NWords
                BinOut.Write(WordDef(K, 1).Word)
                BinOut.Write(WordDef(K, 1).NDefs)
                For L = 1 To WordDef(K, 1).NDefs
                    BinOut.Write(WordDef(K, L).Def)
                    BinOut.Write(WordDef(K, L).Rating)
                Next L
            Next K

            BinOut.Close()
            IFile.Close()

        End If
    End Sub

    'save clue if 
    Private Sub txtClue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClue.TextChanged
        Dim I As Integer

        ' Runs on every change, including text set by navigation, and writes straight into the
        ' board, so no separate commit step is needed.
        Saved = False
        ' An empty box has no first letter to capitalise, and clearing the text removes the clue.
        If txtClue.Text.Length > 0 Then

            ' The stored clue has its first character upper-cased while the box keeps what was
            ' typed; for example, "river bank" is stored as "River bank".
            String1 = txtClue.Text.Substring(0, 1).ToUpper
            For I = 1 To txtClue.Text.Length - 1
                String1 += txtClue.Text.Substring(I, 1)
            Next

            If WordDir = "A" Then BD(R, C).HorClueS = String1
            If WordDir = "D" Then BD(R, C).VerClueS = String1
        Else
            If WordDir = "A" Then BD(R, C).HorClueS = ""
            If WordDir = "D" Then BD(R, C).VerClueS = ""
        End If
    End Sub

    Private Sub butPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrev.Click

        FindPrevWord()

        GetPrevDefs()

        CurrWord = CurrWord - 1
        If CurrWord < 1 Then CurrWord = TotNumWords
        lblStatus.Text = CurrWord.ToString & " of " & TotNumWords.ToString

        txtClue.Focus()
        txtClue.DeselectAll()
        txtClue.Refresh()

    End Sub

    'Check whether all words have clues
    Private Sub butQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butQuit.Click
        Dim I As Integer, J As Integer

        ' WordIn is reused as an all-clues-present flag, cleared by any cell flagged for a clue
        ' whose text is empty.
        WordIn = True

        For I = 1 To XWordSizeVer
            For J = 1 To XWordSizeHor
                If BD(I, J).HorClue And BD(I, J).HorClueS = "" Then WordIn = False
                If BD(I, J).VerClue And BD(I, J).VerClueS = "" Then WordIn = False
            Next J
        Next I

        If Not WordIn Then
            MyResult = MsgBox("You have not given clues for all the words. Do you want to do so?", MsgBoxStyle.YesNo)
            ' Yes keeps the form open for more editing; No saves despite the gaps.
            If MyResult = MsgBoxResult.Yes Then Exit Sub
        End If
        'Write out clue file

        SaveClues()

        ' Setting Saved before Close lets the FormClosed handler skip its save prompt.
        Saved = True

        Me.Close()

    End Sub
End Class
