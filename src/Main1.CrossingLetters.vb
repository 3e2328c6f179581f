' Loads a puzzle chosen by the user from a binary file into the BD grid, then copies it to BD2 for
' solving. In BD2 each letter that sits where a horizontal and a vertical word cross is blanked,
' and the blanked letters are counted by alphabet position. The counts are shown in txtClues as
' the clue list, and solve-mode flags and tool states are set. The timer handler later clears and
' draws the solving board while CWSolve is set.
Imports System.IO
Imports System.Math
Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Private Sub NewPuzzleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Filter = "CW files (*CW.bin)|*CW.bin"
        MyResult = OpenFileDialog1.ShowDialog()
        If MyResult <> DialogResult.Cancel Then

            PuzzleSolved = False

            FileName = OpenFileDialog1.FileName
            TxtFile.Text = FileName
            FileName2 = FileName


            Dim fs As FileStream
            Dim br As BinaryReader

            ' Fields must be read in the order the file holds them: the width string, the height
            ' string, then ten fields per cell, row by row.
            fs = New FileStream(FileName, FileMode.Open, FileAccess.Read)
            br = New BinaryReader(fs)

            BD(1, 1).Width = br.ReadString

            BD(1, 2).Height = br.ReadString


            ' Width and height are stored as strings, so Val converts them for the 1-based row and
            ' column bounds.
            For v = 1 To Val(BD(1, 2).Height)
                For w = 1 To Val(BD(1, 1).Width)

                    BD(v, w).Num = br.ReadInt32
                    BD(v, w).HorClue = br.ReadBoolean
                    BD(v, w).VerClue = br.ReadBoolean
                    BD(v, w).HorWord = br.ReadString
                    BD(v, w).VerWord = br.ReadString
                    BD(v, w).HorClueS = br.ReadString
                    BD(v, w).VerClueS = br.ReadString
                    BD(v, w).HorNum = br.ReadString
                    BD(v, w).VerNum = br.ReadString
                    BD(v, w).Letter = br.ReadString

                Next

            Next

            br.Close()
            fs.Close()

            ' Slot 0 counts blanked letters not found in AlphaCh; slots 1 to 26 follow AlphaCh's
            ' order.
            For x = 0 To 26
                Letters(x) = 0
            Next

            XWordSizeHor = (BD(1, 1).Width)
            XWordSizeVer = (BD(1, 2).Height)

            For v = 1 To XWordSizeVer
                For w = 1 To XWordSizeHor
                    BD2(v, w) = BD(v, w)
                Next
            Next

            ' A letter cell is blanked only if both scans below find a word covering it.
            For v = 1 To XWordSizeVer
                For w = 1 To XWordSizeHor
                    If BD2(v, w).Letter <> "" Then
                        VerCross = False
                        HorCross = False
                        For x = v To v
                            For y = 1 To XWordSizeHor
                                ' A horizontal word starting at column y covers columns y to
                                ' y+length-1, so "CAT" at y=2 covers w=4.
                                If (BD2(x, y).HorWord <> "" AndAlso (y + BD2(x, y).HorWord.Length - 1) >= w) And (y <= w) Then
                                    HorCross = True
                                    Exit For
                                End If
                            Next
                        Next
                        For y = 1 To XWordSizeVer
                            For x = w To w
                                ' A vertical word recorded at row y covers rows y-length+1 to y,
                                ' so a length-3 word at row 5 covers rows 3 to 5.
                                If (BD2(y, x).VerWord <> "" AndAlso (y - BD2(y, x).VerWord.Length + 1) <= v) And (y >= v) Then
                                    VerCross = True
                                    Exit For
                                End If
                            Next
                        Next

                        If (VerCross = True) And (HorCross = True) Then
                            If AlphaCh.Contains(BD2(v, w).Letter) Then
                                ' IndexOf is 0-based, so the first AlphaCh character goes to slot
                                ' 1.
                                Letters(AlphaCh.IndexOf(BD2(v, w).Letter) + 1) += 1
                            Else
                                Letters(0) += 1
                            End If

                            BD2(v, w).Letter = " "
                        End If
                    End If
                Next
            Next

            String1 = ""
            For v = 0 To 26
                String1 = (String1) & " " & Letters(v).ToString

            Next
            String1 = ""

            ' Only letters with a nonzero count are listed, giving text like "A(2) E(1) ".
            For v As Integer = 1 To 26
                If Letters(v) > 0 Then
                    String1 = String1 & AlphaCh.Substring(v - 1, 1) & "(" & Letters(v).ToString & ") "

                End If
            Next

            txtClues.Text = String1

            ' These lines switch to solving mode: creation and printing tools are disabled, and
            ' the puzzle counts as saved.
            CWMade = False
            CWSolve = True

            toolLoadPuzzle.Enabled = False
            toolLoadText.Enabled = False
            butPlaceWords.Enabled = False
            toolSaveCreation.Enabled = False
            toolPaper.Enabled = False
            ToolPaperQuiz.Enabled = False

            DisableAll()

            EnableWorkPuzzle()


            Saved = True
            TimerSolve.Enabled = True

        End If
    End Sub


    Private Sub TimerMC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMC.Tick
        ' Clearing runs before drawing, and TimerSolve is switched off whether or not CWSolve is
        ' set.
        If CWSolve = True Then
            ClearGridSolve(False)
            DrawboardSolve()
            txtWords.Focus()
        End If
        TimerSolve.Enabled = False

    End Sub
End Class
