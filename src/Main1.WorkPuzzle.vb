' Handles the puzzle-solving side of the crossword form: typing into and moving around the answer
' grid, loading new or part-solved puzzles, saving progress, checking errors and opening quiz
' files. Two parallel grids drive everything: BD holds the answer letters and clue data, and BD2
' holds what the player has entered, so solved checks and scores compare BD2 against BD cell by
' cell. The cursor state (WordDir, Rcurr/Ccurr and the word bounds) is shared with the navigation
' helpers, which are called before each full redraw. Loading sets the CWSolve mode flags and
' TimerSolve, which the menu and close handlers later toggle back. The puzzle folder is remembered
' between runs in Folders\PuzzleFolder.txt under the startup path.
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Media
Imports Microsoft.VisualBasic.FileIO.FileSystem


Imports Microsoft.Win32


Partial Public Class Main1
    Inherits System.Windows.Forms.Form


#Region "toolText and butPlace Events"
    ''' <summary>
    ''' Enter, Tab, Right and Down all go to the next word, and Left and Up go to the previous one;
    ''' each then recomputes the word's row and column bounds before the full redraw. Focus is
    ''' returned to txtWords so the next keystroke still reaches this hidden entry box.
    ''' </summary>
    Private Sub txtWords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWords.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            FindNextWord()
            GetColsRows()
            MakeCW.DrawboardSolve()
            txtWords.Focus()
        End If
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Up Then
            FindPrevWord()
            GetColsRows()
            MakeCW.DrawboardSolve()
            txtWords.Focus()
        End If
        If e.KeyData = Keys.Right Or e.KeyData = Keys.Down Then
            FindNextWord()
            GetColsRows()
            MakeCW.DrawboardSolve()
            txtWords.Focus()
        End If

        ' Backspace only moves the cursor one cell back through the current word and does not
        ' clear the letter there. It steps opposite to the advance in txtWords_TextChanged (column
        ' minus one for "A", row plus one for "D") and wraps to the other end of the word.
        If e.KeyData = Keys.Back Then
            If WordDir = "A" Then
                Ccurr = Ccurr - 1
                If Ccurr < Cfirst Then
                    Ccurr = Clast
                End If
            End If
            If WordDir = "D" Then
                Rcurr = Rcurr + 1
                If Rcurr > Rlast Then
                    Rcurr = Rfirst
                End If
            End If
            MakeCW.DrawboardSolveWord()
        End If

    End Sub

    ''' <summary>
    ''' Every character typed lands here, and the box is emptied again at the end. That clearing
    ''' fires this handler a second time with "", which the empty branch ignores, so one keystroke
    ''' writes exactly one cell.
    ''' </summary>
    Private Sub txtWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWords.TextChanged
        If txtWords.Text = "" Then

        Else

            ' Writes the typed text, upper-cased, into the player's grid at the cursor cell.
            BD2(Rcurr, Ccurr).Letter = txtWords.Text.ToUpper

            ' LetIn keeps the solved state from before this letter, so the full grid is cleared
            ' and redrawn only when the state flips; otherwise just the current word is redrawn.
            LetIn = PuzzleSolved
            PuzzleSolved = True
            For i As Integer = 1 To XWordSizeVer
                For j As Integer = 1 To XWordSizeHor
                    ' Only cells with a non-empty player letter are compared, so cells holding ""
                    ' are skipped. The puzzle counts as solved when every other cell matches BD.
                    If BD2(i, j).Letter <> "" Then
                        If BD2(i, j).Letter <> BD(i, j).Letter Then
                            PuzzleSolved = False
                        End If
                    End If
                Next
            Next

            ' Advances the cursor within the word and wraps at its end. For "A", a word spanning
            ' columns 3 to 7 goes from 7 back to 3. For "D", the row index decreases and wraps
            ' from Rfirst to Rlast.
            If WordDir = "A" Then
                Ccurr = Ccurr + 1
                If Ccurr > Clast Then
                    Ccurr = Cfirst
                End If
            End If

            If WordDir = "D" Then
                Rcurr = Rcurr - 1
                If Rcurr < Rfirst Then
                    Rcurr = Rlast
                End If
            End If
            ' Marks the puzzle as having unsaved changes. The load and save routines set Saved
            ' back to True.
            Saved = False
            MakeCW.DrawboardSolveWord()
            If PuzzleSolved <> LetIn Then
                MakeCW.ClearGridSolve(False)
                MakeCW.DrawboardSolve()
            End If

        End If
        txtWords.Text = ""
    End Sub

#End Region

#Region "tool Errors and Solved"
    ''' <summary>
    ''' Toggles error display. When it is switched on, a score is shown in English and Spanish, and
    ''' TimerSolve is restarted in either case.
    ''' </summary>
    Private Sub toolErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolErrors.Click


        ShowErrors = Not ShowErrors
        If ShowErrors = True Then
            toolErrors.Text = "Hide errors"

            I = 0 : I2 = 0
            For row As Integer = 1 To XWordSizeVer
                For col As Integer = 1 To XWordSizeHor
                    If BD(row, col).Letter <> "" Then
                        I = I + 1
                        If BD(row, col).Letter = BD2(row, col).Letter Then
                            I2 = I2 + 1
                        End If
                    End If
                Next
            Next
            MsgBox(((100 * I2 / I).ToString("F1")) & "% completed correctly." & vbCrLf & vbCrLf & _
                   (100 * I2 / I).ToString("F1") & "% de letras correctas.", MsgBoxStyle.OkOnly, "Percent Correct")
        Else
            toolErrors.Text = "Show errors"
        End If

        TimerSolve.Enabled = True

    End Sub

    ''' <summary>
    ''' Leaves solving mode: the board and solve grid are reset, CWSolve is cleared, and the toolbar
    ''' returns to the state that allows loading text or puzzles.
    ''' </summary>
    Private Sub toolClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolClose.Click
        DisableAll()
        MakeCW.ResetBoard()
        CWSolve = False
        MakeCW.ClearGridSolve(False)

        toolLoadText.Enabled = True
        butPlaceWords.Enabled = False
        toolSaveCreation.Enabled = False
        toolPaper.Enabled = True
        ToolPaperQuiz.Enabled = True
        toolLoadPuzzle.Enabled = True
        toolSavePuzzle.Enabled = False
        toolReset.Enabled = False
        toolErrors.Enabled = False
        toolClose.Enabled = False
        SaveMissed.Enabled = False
        ShowErrors = False
        toolErrors.Text = "Show Errors"

    End Sub

#End Region

#Region "toolMenu timer starts"
    ''' <summary>
    ''' Once a menu closes, restarts Timer1 if a crossword is being made or TimerSolve if one is
    ''' being solved, based on the CWMade and CWSolve flags.
    ''' </summary>
    Private Sub MenuWork_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuWork.DropDownClosed
        If CWMade = True Then Timer1.Enabled = True
        If CWSolve = True Then TimerSolve.Enabled = True
    End Sub

    Private Sub MenuSolve_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If CWMade = True Then Timer1.Enabled = True
        If CWSolve = True Then TimerSolve.Enabled = True
    End Sub

    Private Sub MenuHelp_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If CWMade = True Then Timer1.Enabled = True
        If CWSolve = True Then TimerSolve.Enabled = True
    End Sub

#End Region

#Region "toolMenu New Puzzle and Saved Puzzle"

    ''' <summary>
    ''' Opens an unsolved puzzle file (*CW.bin), fills BD with its answers, and builds a blank
    ''' player grid in BD2 from it.
    ''' </summary>
    Private Sub itemNewPuzzle_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles itemNewPuzzle.Click
        Dim zstring As String
        Dim openFile As New OpenFileDialog
        Dim sR2 As StreamReader
        Dim foldername As String
        ' The first line of PuzzleFolder.txt is the last folder used. When it is empty or no
        ' longer exists, the dialog falls back to its default location instead of "c:\".
        sR2 = New StreamReader(Application.StartupPath & "\Folders\PuzzleFolder.txt")
        foldername = sR2.ReadLine
        sR2.Close()
        If foldername = vbNullString Or foldername = "" Then
            foldername = "c:\"
        Else
            dirInfo = My.Computer.FileSystem.GetDirectoryInfo(foldername)
            If foldername = "" Or dirInfo.Exists = False Then foldername = "c:\"
        End If
        If foldername <> "c:\" Then openFile.InitialDirectory = (foldername)
        openFile.Filter = "CW files (*CW.bin)|" & "*CW.bin"
        MyResult = openFile.ShowDialog()


        If MyResult = DialogResult.Cancel Then
        Else
            PuzzleSolved = False
            FileName = openFile.FileName

            ' Scans back from the end for the last "\" or "/" to split the folder from the file name.
            ' For "C:\P\xCW.bin" J2 stops at 4, giving file "xCW.bin" and folder "C:\P\". With no
            ' separator J2 reaches 0, and nothing is split or stored.
            J2 = FileName.Length - 1
            ' Unlike in the other two routines, the existing note for this step sits above the J2
            ' assignment.
            String1 = FileName.Substring(J2, 1)
            Do While String1 <> "\" And String1 <> "/" And J2 <> 0
                J2 = J2 - 1
                String1 = FileName.Substring(J2, 1)
            Loop
            zstring = ""
            If J2 > 0 Then
                zstring = FileName.Substring(J2 + 1)
                foldername = FileName.Substring(0, J2 + 1)
                Dim sW2 As New StreamWriter(Application.StartupPath & "\Folders\PuzzleFolder.txt")
                sW2.WriteLine(foldername)
                sW2.Close()
            End If
            If zstring <> "" Then
                TxtFile.Text = zstring
            Else
                TxtFile.Text = FileName
            End If
            FileName2 = FileName
            Dim input As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(input)

            ' Open binary file.
            BD(1, 1).Width = reader.ReadString
            ' The file starts with the width and then the height, both stored as strings in
            ' BD(1,1).Width and BD(1,2).Height, which is why Val is used for the loop bounds.
            ' After them come the cells in row order, each one an Int32, two Booleans and seven
            ' strings. This order must match what SavePuzzleSolve writes.
            BD(1, 2).Height = reader.ReadString
            For R = 1 To Val(BD(1, 2).Height)
                For C = 1 To Val(BD(1, 1).Width)
                    BD(R, C).Num = reader.ReadInt32
                    BD(R, C).HorClue = reader.ReadBoolean
                    BD(R, C).VerClue = reader.ReadBoolean
                    BD(R, C).HorWord = reader.ReadString
                    BD(R, C).VerWord = reader.ReadString
                    BD(R, C).HorClueS = reader.ReadString
                    BD(R, C).VerClueS = reader.ReadString
                    BD(R, C).HorNum = reader.ReadString
                    BD(R, C).VerNum = reader.ReadString
                    BD(R, C).Letter = reader.ReadString
                Next
            Next
            reader.Close()
            input.Close()

            ' These string sizes convert implicitly to the numeric bounds that every later grid
            ' loop uses.
            XWordSizeHor = BD(1, 1).Width
            XWordSizeVer = BD(1, 2).Height

            ' Copies each answer cell into the player grid, then replaces every non-empty letter
            ' with a space. Clue and word data are kept, while the answers start blank and cells
            ' holding "" stay "".
            For I As Integer = 1 To XWordSizeVer
                For J As Integer = 1 To XWordSizeHor
                    BD2(I, J) = BD(I, J)
                Next
            Next
            For row As Integer = 1 To XWordSizeVer
                For col As Integer = 1 To XWordSizeHor
                    If BD2(row, col).Letter <> "" Then
                        BD2(row, col).Letter = " "
                    End If
                Next
            Next

            ' Switches the form into solving mode. GetFirstWord places the cursor before
            ' TimerSolve starts.
            CWMade = False
            CWSolve = True
            toolLoadPuzzle.Enabled = False
            toolSavePuzzle.Enabled = True
            toolReset.Enabled = True
            toolErrors.Enabled = True
            toolClose.Enabled = True
            SaveMissed.Enabled = True
            toolLoadText.Enabled = False
            butPlaceWords.Enabled = False
            toolSaveCreation.Enabled = False
            toolPaper.Enabled = False
            ToolPaperQuiz.Enabled = False
            DisableAll()
            EnableWorkPuzzle()
            Saved = True
            GetFirstWord()
            TimerSolve.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a partly solved puzzle (*CW Saved.bin). It uses the same folder handling and path
    ''' split as itemNewPuzzle_Click.
    ''' </summary>
    Private Sub itemSavedPuzzle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemSavedPuzzle.Click
        Dim openFile As New OpenFileDialog
        Dim sR2 As StreamReader
        Dim foldername, zstring As String

        sR2 = New StreamReader(Application.StartupPath & "\Folders\PuzzleFolder.txt")
        foldername = sR2.ReadLine
        sR2.Close()
        If foldername = vbNullString Or foldername = "" Then
            foldername = "c:\"
        Else
            dirInfo = My.Computer.FileSystem.GetDirectoryInfo(foldername)
            If foldername = "" Or dirInfo.Exists = False Then foldername = "c:\"
        End If
        If foldername <> "c:\" Then openFile.InitialDirectory = (foldername)
        openFile.Filter = "CW Saved files (*CW Saved.bin)|" & "*CW Saved.bin"
        MyResult = openFile.ShowDialog()

        If MyResult = DialogResult.Cancel Then
        Else
            FileName = openFile.FileName
            PuzzleSolved = False
            TxtFile.Text = FileName

            J2 = FileName.Length - 1
            String1 = FileName.Substring(J2, 1)
            Do While String1 <> "\" And String1 <> "/" And J2 <> 0
                J2 = J2 - 1
                String1 = FileName.Substring(J2, 1)
            Loop

            zstring = ""
            If J2 > 0 Then
                zstring = FileName.Substring(J2 + 1)
                foldername = FileName.Substring(0, J2 + 1)
                Dim sW2 As New StreamWriter(Application.StartupPath & "\Folders\PuzzleFolder.txt")
                sW2.WriteLine(foldername)
                sW2.Close()
            End If
            If zstring <> "" Then
                TxtFile.Text = zstring
            Else
                TxtFile.Text = FileName
            End If
            FileName2 = FileName
            Dim input As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(input)

            ' Open binary file.
            BD(1, 1).Width = reader.ReadString
            BD(1, 2).Height = reader.ReadString
            For R = 1 To Val(BD(1, 2).Height)
                For C = 1 To Val(BD(1, 1).Width)
                    BD(R, C).Num = reader.ReadInt32
                    BD(R, C).HorClue = reader.ReadBoolean
                    BD(R, C).VerClue = reader.ReadBoolean
                    BD(R, C).HorWord = reader.ReadString
                    BD(R, C).VerWord = reader.ReadString
                    BD(R, C).HorClueS = reader.ReadString
                    BD(R, C).VerClueS = reader.ReadString
                    BD(R, C).HorNum = reader.ReadString
                    BD(R, C).VerNum = reader.ReadString
                    BD(R, C).Letter = reader.ReadString
                Next
            Next
            ' A saved file holds a second full grid after the answers, in the same field order,
            ' which is read straight into BD2 so earlier entries come back.
            For RW = 1 To Val(BD(1, 2).Height)
                For CL = 1 To Val(BD(1, 1).Width)
                    BD2(RW, CL).Num = reader.ReadInt32
                    BD2(RW, CL).HorClue = reader.ReadBoolean
                    BD2(RW, CL).VerClue = reader.ReadBoolean
                    BD2(RW, CL).HorWord = reader.ReadString
                    BD2(RW, CL).VerWord = reader.ReadString
                    BD2(RW, CL).HorClueS = reader.ReadString
                    BD2(RW, CL).VerClueS = reader.ReadString
                    BD2(RW, CL).HorNum = reader.ReadString
                    BD2(RW, CL).VerNum = reader.ReadString
                    BD2(RW, CL).Letter = reader.ReadString
                Next
            Next
            reader.Close()
            input.Close()

            XWordSizeHor = BD(1, 1).Width
            XWordSizeVer = BD(1, 2).Height

            CWMade = False

            CWSolve = True
            toolLoadPuzzle.Enabled = False
            toolSavePuzzle.Enabled = True
            toolReset.Enabled = True
            toolErrors.Enabled = True
            toolClose.Enabled = True
            SaveMissed.Enabled = True
            toolLoadText.Enabled = False
            butPlaceWords.Enabled = False
            toolSaveCreation.Enabled = False
            toolPaper.Enabled = False
            ToolPaperQuiz.Enabled = False

            ' Recomputes the solved state from the restored entries using the same rule as
            ' txtWords_TextChanged, so a saved finished puzzle reopens as solved.
            PuzzleSolved = True
            For i As Integer = 1 To XWordSizeVer
                For j As Integer = 1 To XWordSizeHor
                    If BD2(i, j).Letter <> "" Then
                        If BD2(i, j).Letter <> BD(i, j).Letter Then
                            PuzzleSolved = False
                        End If
                    End If
                Next
            Next
            Saved = True
            DisableAll()
            EnableWorkPuzzle()
            GetFirstWord()

            TimerSolve.Enabled = True
        End If
    End Sub

#End Region

#Region "toolMenu Save puzzle"

    ''' <summary>
    ''' Asks for a save name ending in "CW Saved.bin" and writes both grids to it, so
    ''' itemSavedPuzzle_Click can restore the answers and the player's progress.
    ''' </summary>
    Public Sub SavePuzzleSolve()
        Dim zstring, foldername As String
        Dim sF As New SaveFileDialog

        Dim sR2 As StreamReader
        sR2 = New StreamReader(Application.StartupPath & "\Folders\PuzzleFolder.txt")
        foldername = sR2.ReadLine
        sR2.Close()

        ' Builds the name offered in the dialog from FileName2. Names that already contain "CW
        ' Saved.bin" are kept. For "C:\P\xCW.bin", the text is cut two characters past where
        ' "CW.bin" starts and " Saved.bin" is added, giving "C:\P\xCW Saved.bin". Any other name
        ' is cut at its first "." and "CW Saved.bin" is added.
        Do
            String1 = FileName
            FileName = FileName2
            If FileName.Contains("CW Saved.bin") Then
                String2 = FileName
            Else
                If FileName.Contains("CW.bin") Then
                    I = FileName.IndexOf("CW.bin")
                    String2 = FileName.Substring(0, I + 2) & " Saved.bin"
                Else
                    I = FileName.IndexOf(".")
                    String2 = FileName.Substring(0, I) & "CW Saved.bin"
                End If
            End If

            sF.FileName = String2
            If foldername <> "c:\" Then sF.InitialDirectory = (foldername)
            sF.Filter = "CW Saved files (*CW Saved.bin)|" & "*CW Saved.bin"
            MyResult = sF.ShowDialog()
            ' FileName2 takes whatever the dialog returned, so after a rejected name the next loop
            ' builds its suggestion from that name.
            FileName2 = sF.FileName
            If FileName2.Contains("CW Saved.bin") = False And MyResult <> DialogResult.Cancel Then
                MsgBox("File name must end with 'CW Saved'." & vbCrLf & vbCrLf & _
                "Nombre del fichero tiene que terminar con 'CW Saved'.")
            End If
        Loop Until FileName2.Contains("CW Saved.bin") = True Or MyResult = DialogResult.Cancel

        If MyResult = DialogResult.Cancel Then
        Else
            FileName = FileName2
            ' Splits the chosen path into folder and file name in the same way as the load
            ' routines, and records the folder for the next dialog.
            J2 = FileName.Length - 1
            String1 = FileName.Substring(J2, 1)
            Do While String1 <> "\" And String1 <> "/" And J2 <> 0
                J2 = J2 - 1
                String1 = FileName.Substring(J2, 1)
            Loop
            zstring = ""
            If J2 > 0 Then
                zstring = FileName.Substring(J2 + 1)
                foldername = FileName.Substring(0, J2 + 1)
                Dim sW2 As New StreamWriter(Application.StartupPath & "\Folders\PuzzleFolder.txt")
                sW2.WriteLine(foldername)
                sW2.Close()
            End If
            If zstring <> "" Then
                TxtFile.Text = zstring
            Else
                TxtFile.Text = FileName
            End If
            Dim output As New FileStream(FileName2, FileMode.Create, FileAccess.Write)
            ' Create binary file.
            Dim writer As New BinaryWriter(output)

            ' Writes the header and the answer grid in the exact order that itemSavedPuzzle_Click
            ' reads them, followed by the player grid, so any change to the fields has to be made
            ' in both places.
            writer.Write(BD(1, 1).Width)
            writer.Write(BD(1, 2).Height)
            For R = 1 To Val(BD(1, 2).Height)
                For C = 1 To Val(BD(1, 1).Width)
                    writer.Write(BD(R, C).Num)
                    writer.Write(BD(R, C).HorClue)
                    writer.Write(BD(R, C).VerClue)
                    writer.Write(BD(R, C).HorWord)
                    writer.Write(BD(R, C).VerWord)
                    writer.Write(BD(R, C).HorClueS)
                    writer.Write(BD(R, C).VerClueS)
                    writer.Write(BD(R, C).HorNum)
                    writer.Write(BD(R, C).VerNum)
                    writer.Write(BD(R, C).Letter)
                Next
            Next
            For RW = 1 To Val(BD(1, 2).Height)
                For CL = 1 To Val(BD(1, 1).Width)
                    writer.Write(BD2(RW, CL).Num)
                    writer.Write(BD2(RW, CL).HorClue)
                    writer.Write(BD2(RW, CL).VerClue)
                    writer.Write(BD2(RW, CL).HorWord)
                    writer.Write(BD2(RW, CL).VerWord)
                    writer.Write(BD2(RW, CL).HorClueS)
                    writer.Write(BD2(RW, CL).VerClueS)
                    writer.Write(BD2(RW, CL).HorNum)
                    writer.Write(BD2(RW, CL).VerNum)
                    writer.Write(BD2(RW, CL).Letter)
                Next
            Next
            writer.Close()
            output.Close()
            ' Clears the unsaved-changes state that each typed letter sets.
            Saved = True
        End If
        TimerSolve.Enabled = True
    End Sub
    Private Sub toolSavePuzzle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolSavePuzzle.Click
        SavePuzzleSolve()
    End Sub


#End Region

#Region "Quizzes"
    ''' <summary>
    ''' Reads a quiz file and hands control to QuizForm, hiding this form while it is shown.
    ''' </summary>
    Sub LoadQuizzes()

        Dim sF As New OpenFileDialog
        sF.Filter = "CW Quiz files (*CW Quiz.bin)|" & "*CW Quiz.bin"
        MyResult = sF.ShowDialog()
        If MyResult = DialogResult.Cancel Then
            Exit Sub
        Else
            PuzzleSolved = False
            FileName = sF.FileName
            TxtFile.Text = FileName

            FileName2 = FileName

            Dim input As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(input)

            ' The file starts with the match count and GroupN as Int32 values, followed by one
            ' record per match: clue and word strings, then three Int32 fields. Records fill Match
            ' from index 1 up to NMatches, so a count of 0 reads no records.
            NMatches = reader.ReadInt32
            GroupN = reader.ReadInt32


            For N As Integer = 1 To NMatches
                Match(N).Clue = reader.ReadString
                Match(N).Word = reader.ReadString
                Match(N).Num = reader.ReadInt32
                Match(N).NumW = reader.ReadInt32
                Match(N).NumC = reader.ReadInt32
            Next
            reader.Close()
            input.Close()

            ' QuizForm is shown before this form hides, so one window stays visible throughout.
            QuizForm.Show()
            Me.Hide()

        End If

    End Sub

    Private Sub WorkQuizToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkQuizToolStripMenuItem.Click
        LoadQuizzes()
    End Sub
#End Region


End Class
