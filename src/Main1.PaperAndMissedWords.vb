' Writes the paper-crossword output files and handles the missed-word, hint and help actions on
' the form. A paper run reads a crossword and then calls MakeGridNew, MakeSol, MakeGrid12 and both
' clue-list writers. Each writer first calls a name getter that builds the shared FileName field
' from DataName and Dir, then writes to it. BD holds the answer letters and words, and BD2 the
' letters being checked or revealed. Both are indexed (row, column), with row 1 drawn at the
' bottom, so listings walk from the top row down. I2, String1, String2 and FileName are shared
' scratch fields that several methods here overwrite, so none keeps its value between calls.
Imports System.IO

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Sub MakeSol()
        ' I2 is the cell size in pixels here. The two extra pixels hold the double outer border,
        ' so a 15-column grid gives a bitmap 15 * 40 + 2 = 602 pixels wide.
        I2 = 40

        Dim c2, c1, c22, c11 As Color
        Dim Bmp3 As Bitmap
        Dim G3 As Graphics
        Dim i3, j3 As Integer

        Bmp3 = New Bitmap(I2 * XWordSizeHor + 2, I2 * XWordSizeVer + 2)
        G3 = Graphics.FromImage(Bmp3)

        ' A 2x2 patch is painted white and read back so that c1 is exactly the colour the bitmap
        ' stores for white. The next two samples give c11 for black and c2 for the dark grey
        ' background.
        Rect1.X = 0 : Rect1.Y = 0 : Rect1.Width = 2 : Rect1.Height = 2
        G3.FillRectangle(Brushes.White, Rect1)
        c1 = Bmp3.GetPixel(1, 1)


        Rect1.X = 0 : Rect1.Y = 0 : Rect1.Width = 2 : Rect1.Height = 2
        G3.FillRectangle(Brushes.Black, Rect1)
        c11 = Bmp3.GetPixel(1, 1)

        ' The dark grey fill covers every cell, so cells without a letter stay grey in the saved
        ' image.
        Rect1.X = 0 : Rect1.Y = 0 : Rect1.Width = I2 * XWordSizeHor : Rect1.Height = I2 * XWordSizeVer
        G3.FillRectangle(Brushes.DarkGray, Rect1)
        c2 = Bmp3.GetPixel(1, 1)

        ' Two one-pixel rectangles, one inset by a pixel, draw the two-pixel outer frame.
        Rect1.X = 0 : Rect1.Y = 0 : Rect1.Width = I2 * XWordSizeHor + 1 : Rect1.Height = I2 * XWordSizeVer + 1
        G3.DrawRectangle(Pens.Black, Rect1)

        Rect1.X = 1 : Rect1.Y = 1 : Rect1.Width = I2 * XWordSizeHor - 1 : Rect1.Height = I2 * XWordSizeVer - 1
        G3.DrawRectangle(Pens.Black, Rect1)


        Rect1.Width = I2
        Rect1.Height = I2

        For i3 = 1 To XWordSizeHor
            Rect1.X = I2 * (i3 - 1)
            For j3 = 1 To XWordSizeVer
                ' Rows are flipped so row 1 lands at the bottom. With 10 rows, j3 = 1 gives Y =
                ' 360 and j3 = 10 gives Y = 0.
                Rect1.Y = I2 * (XWordSizeVer - j3)
                If BD(j3, i3).Letter <> "" Then
                    ' Rect2 is the same cell shifted one pixel right and down, so drawing both
                    ' gives each lettered cell a doubled outline.
                    Rect2.Width = I2 : Rect2.Height = I2
                    Rect2.X = Rect1.X + 1 : Rect2.Y = Rect1.Y + 1
                    G3.FillRectangle(Brushes.White, Rect1)
                    G3.DrawRectangle(Pens.Black, Rect1)
                    G3.DrawRectangle(Pens.Black, Rect2)
                    G3.DrawString(BD(j3, i3).Letter, LetFont, Brushes.Black, Rect1.X, Rect1.Y)

                    ' Any pixel in the cell that is not exactly white, black or background grey,
                    ' such as the blended edges of the drawn letter, is forced to pure black. This
                    ' leaves the solution image with only those three colours.
                    For a1 As Integer = Rect1.X To Rect1.X + I2 - 1
                        For b1 As Integer = Rect1.Y To Rect1.Y + I2 - 1
                            c22 = Bmp3.GetPixel(a1, b1)
                            If c22 <> c1 And c22 <> c11 And c22 <> c2 Then
                                Bmp3.SetPixel(a1, b1, Color.Black)
                            End If
                        Next
                    Next

                End If
            Next
        Next
        G3.Dispose()

        ' GetSolFileName replaces FileName, so it must run before Save and after any other writer
        ' has used FileName.
        GetSolFileName()

        Bmp3.Save(FileName)
    End Sub

    ''' <summary>
    ''' Builds FileName as Dir, then the data file's base name, then " QuizPaper.txt". For
    ''' D:\Quiz\Birds.cw the result is Dir &amp; "Birds QuizPaper.txt".
    ''' </summary>
    Sub GetQuizFileName()
        'Does not have an extension ex .doc

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        ' I1 stops at the last "\" or "/", or at 0. A separator at index 0 is treated like no
        ' separator, so \Birds.cw yields an empty base name.
        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If

        FileName = Dir & String1 & " QuizPaper.txt"

    End Sub
    ''' <summary>
    ''' Uses the same base-name derivation as GetQuizFileName, with " Grid.bmp" appended.
    ''' </summary>
    Sub GetGridFileName()
        'Does not have an extension ex .doc
        'For saving the Grid.

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If

        FileName = Dir & String1 & " Grid.bmp"
    End Sub
    ''' <summary>
    ''' Uses the same base-name derivation, with " GridHelp.bmp" appended.
    ''' </summary>
    Sub GetGrid12FileName()
        'Does not have an extension ex .doc
        'For saving the Grid1.

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If

        FileName = Dir & String1 & " GridHelp.bmp"
    End Sub
    Sub GetSolFileName()
        'Does not have an extension ex .doc
        'For saving the solution.

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        ' The last dot is searched for on an upper-cased copy. The name kept is the text between
        ' the last "\" or "/" and that dot. For C:\W\Food.txt, I1 = 4 and i = 9, giving Food and
        ' the file name Dir & "Food Sol.bmp".
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        ' With no separator, no dot, or a dot right after the separator, the base name is empty
        ' and only " Sol.bmp" is appended to Dir.
        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If
        FileName = Dir & String1 & " Sol.bmp"
    End Sub
    ''' <summary>
    ''' Uses the same base-name derivation, with " Clues.txt" appended. MakeClueList relies on this
    ''' to set FileName.
    ''' </summary>
    Sub GetClueFileName()
        'Does not have an extension ex .doc
        'For saving the clue list of the grid.

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If
        FileName = Dir & String1 & " Clues.txt"
    End Sub
    ''' <summary>
    ''' Uses the same base-name derivation, with " Anagram Clues.txt" appended, so the anagram list
    ''' does not overwrite the plain clue list.
    ''' </summary>
    Sub GetClueFileNameAnagram()
        'Does not have an extension ex .doc
        'For saving the clue list of the grid.

        String1 = DataName
        Dim I1 As Integer
        I1 = String1.Length - 1

        Do Until I1 = 0 Or String1.Chars(I1) = "\" Or String1.Chars(I1) = "/"
            I1 = I1 - 1
        Loop

        Dim i As Integer = String1.Length - 1
        String2 = String1.ToUpper
        Do Until i = 0 Or String2.Chars(i) = "."
            i = i - 1
        Loop

        If i = 0 Or I1 = 0 Or I1 + 1 = i Then
            String1 = ""
        Else
            String1 = String1.Substring(I1 + 1, i - I1 - 1)
        End If
        FileName = Dir & String1 & " Anagram Clues.txt"
    End Sub

    ''' <summary>
    ''' Writes the plain clue list: a header with the output path, then the ACROSS and DOWN
    ''' sections. Each entry is written once per cell flagged as starting a word in that direction.
    ''' </summary>
    Sub MakeClueList()
        Dim i, j As Integer
        Dim StreamOut As FileStream
        Dim StreamWrite As StreamWriter

        GetClueFileName()

        ' FileMode.Create replaces any earlier clue file of the same name.
        StreamOut = New FileStream(FileName, FileMode.Create, FileAccess.Write)
        StreamWrite = New StreamWriter(StreamOut)

        StreamWrite.WriteLine(FileName)
        StreamWrite.WriteLine("")
        StreamWrite.WriteLine("ACROSS")

        ' Scanning from the top row down and left to right within a row gives reading order,
        ' because row 1 is drawn at the bottom.
        For i = XWordSizeVer To 1 Step -1
            For j = 1 To XWordSizeHor
                If BD(i, j).HorClue = True Then
                    If BD(i, j).HorClueS <> "" Then
                        ' The clue text and HorNum are joined with no separator between them. A
                        ' cell with no clue text lists its answer word in square brackets instead.
                        StreamWrite.WriteLine(BD(i, j).Num.ToString & ". " & BD(i, j).HorClueS & BD(i, j).HorNum)
                    Else
                        StreamWrite.WriteLine(BD(i, j).Num.ToString & ". [" & BD(i, j).HorWord & "]")
                    End If
                End If
            Next
        Next

        StreamWrite.WriteLine("")
        StreamWrite.WriteLine("DOWN")


        For i = XWordSizeVer To 1 Step -1
            For j = 1 To XWordSizeHor
                If BD(i, j).VerClue = True Then
                    If BD(i, j).VerClueS <> "" Then
                        StreamWrite.WriteLine(BD(i, j).Num.ToString & ". " & BD(i, j).VerClueS & BD(i, j).VerNum)
                    Else
                        StreamWrite.WriteLine(BD(i, j).Num.ToString & ". [" & BD(i, j).VerWord & "]")
                    End If
                End If
            Next

        Next

        ' The writer is closed before its stream so buffered text is flushed into the file.
        StreamWrite.Close()
        StreamOut.Close()

    End Sub

    ''' <summary>
    ''' Writes the same listing as MakeClueList, but a clued word longer than five letters also gets
    ''' its letters shown in sorted order in parentheses.
    ''' </summary>
    Sub MakeClueListAnagram()
        Dim i, j, k, l, i1, j1, k1, l1 As Integer
        Dim StreamOut As FileStream
        Dim StreamWrite As StreamWriter

        GetClueFileNameAnagram()

        StreamOut = New FileStream(FileName, FileMode.Create, FileAccess.Write)
        StreamWrite = New StreamWriter(StreamOut)

        StreamWrite.WriteLine(FileName)
        StreamWrite.WriteLine("")
        StreamWrite.WriteLine("ACROSS")

        For i = XWordSizeVer To 1 Step -1
            For j = 1 To XWordSizeHor
                If BD(i, j).HorClue = True Then


                    'Find the anagram hook letters.
                    String1 = BD(i, j).HorWord
                    ' Lets is a shared 1-based array, so it must have room for the longest word's
                    ' length.
                    For k = 1 To String1.Length
                        Lets(k) = String1.Substring(k - 1, 1)
                    Next

                    ' Bubble sort: pass k moves the largest remaining letter to position length -
                    ' k + 1. For PLANET the result is AELNPT.
                    For k = 1 To String1.Length
                        For l = 1 To String1.Length - k
                            If Lets(l) > Lets(l + 1) Then
                                String2 = Lets(l)
                                Lets(l) = Lets(l + 1)
                                Lets(l + 1) = String2
                            End If
                        Next
                    Next

                    String2 = ""
                    For k = 1 To String1.Length
                        String2 = String2 & Lets(k)
                    Next

                    If BD(i, j).HorClueS <> "" Then
                        StreamWrite.Write(BD(i, j).Num.ToString & ". " & BD(i, j).HorClueS & BD(i, j).HorNum)
                        ' Only words of six or more letters get the sorted letters. PLANET gives "
                        ' (AELNPT)", while CAT ends its line with no suffix.
                        If String2.Length > 5 Then
                            StreamWrite.WriteLine(" (" & String2 & ")")
                        Else
                            StreamWrite.WriteLine()
                        End If
                    Else
                        ' With no clue text, the answer is shown in brackets and no sorted letters
                        ' are written.
                        StreamWrite.WriteLine(BD(i, j).Num.ToString & ". [" & BD(i, j).HorWord & "]")
                    End If

                End If
            Next
        Next

        StreamWrite.WriteLine("")
        StreamWrite.WriteLine("DOWN")

        ' The DOWN pass uses its own counters, but the steps are the same as in the ACROSS pass.
        For i1 = XWordSizeVer To 1 Step -1
            For j1 = 1 To XWordSizeHor
                If BD(i1, j1).VerClue = True Then


                    'Find the anagram hook letters.
                    String1 = BD(i1, j1).VerWord
                    For k1 = 1 To String1.Length
                        Lets(k1) = String1.Substring(k1 - 1, 1)
                    Next

                    For k1 = 1 To String1.Length
                        For l1 = 1 To String1.Length - k1
                            If Lets(l1) > Lets(l1 + 1) Then
                                String2 = Lets(l1)
                                Lets(l1) = Lets(l1 + 1)
                                Lets(l1 + 1) = String2
                            End If
                        Next
                    Next

                    String2 = ""
                    For k1 = 1 To String1.Length
                        String2 = String2 & Lets(k1)
                    Next

                    If BD(i1, j1).VerClueS <> "" Then
                        StreamWrite.Write(BD(i1, j1).Num.ToString & ". " & BD(i1, j1).VerClueS & BD(i1, j1).VerNum)
                        If String2.Length > 5 Then
                            StreamWrite.WriteLine(" (" & String2 & ")")
                        Else
                            StreamWrite.WriteLine()
                        End If
                    Else
                        StreamWrite.WriteLine(BD(i1, j1).Num.ToString & ". [" & BD(i1, j1).VerWord & "]")
                    End If

                End If
            Next
        Next

        StreamWrite.Close()
        StreamOut.Close()

    End Sub

    ''' <summary>
    ''' Sets the first quiz group to cover items 1 to GroupN, clamped to NMatches.
    ''' </summary>
    Sub MakePaperQuzzes()

        GroupN = 20

        I2 = 1
        I20 = I2 + GroupN - 1
        ' With NMatches = 12, I20 becomes 12 instead of 20.
        If I20 > NMatches Then I20 = NMatches

    End Sub

    ''' <summary>
    ''' Each step overwrites FileName through its own getter, so the order only matters for which
    ''' files exist if a step fails part way through.
    ''' </summary>
    Private Sub toolPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPaper.Click
        'Create a sol , grid 1, grid 12, clue list files for paper version.

        ReadCWFile()
        ' ReadCWFile reports the dialog result through the shared MyResult field, and Cancel stops
        ' before any file is written.
        If MyResult = DialogResult.Cancel Then Exit Sub

        MakeGridNew()
        MakeSol()
        MakeGrid12()
        MakeClueList()
        MakeClueListAnagram()

        MsgBox("Files have been created for a Paper Crossword." & vbCrLf & vbCrLf & _
               "Ficheros han sido creado por un crucigrama de papel.")
    End Sub

    Private Sub butPlaceWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPlaceWords.Click
        ' Word placement runs only after a word file has been loaded.
        If WordsLoaded Then MakeCW.MakeXWord() Else MsgBox("First load the word file." & vbCrLf & vbCrLf & "Primero, cargue el fichero de palabras.")
    End Sub

    Private Sub toolExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolExit.Click
        Me.Close()
    End Sub

    Private Sub ToolPaperQuiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPaperQuiz.Click
        ReadCWFile()
        If MyResult = DialogResult.Cancel Then Exit Sub

        ' LetIn is read after MakePaperQuizzes, so the confirmation box depends on that call's
        ' result.
        MakePaperQuizzes()

        ' LetIn is False when MakePaperQuizzes wrote nothing.
        If LetIn Then MsgBox("Files have been created for Paper Quizzes." & vbCrLf & vbCrLf & "Ficheros han sido creado para Examenes de Papel.")
    End Sub

    ''' <summary>
    ''' Scores BD2 against BD word by word and writes each missed word to a fixed file in the Words
    ''' folder. Each miss takes two lines: the clue, then the answer.
    ''' </summary>
    Private Sub SaveMissed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMissed.Click

        Dim StreamOut As FileStream
        Dim StreamWrite As StreamWriter
        Dim Match1 As Boolean
        Dim J2, J3, J4 As Integer

        'Save the missed words.
        FileName = "Missed Words (Format 1 2 3).txt"

        ' ReviewMissed_Click opens files from this same Words folder with a *missed*.txt and
        ' *Missed*.txt filter, which matches this name where filters are case-sensitive too.
        FileName = Application.StartupPath & "\Words\" & FileName

        ' FileMode.Create means each save replaces the previous list of missed words.
        StreamOut = New FileStream(FileName, FileMode.Create, FileAccess.Write)
        StreamWrite = New StreamWriter(StreamOut)

        I = 0 : I2 = 0
        For J2 = 1 To XWordSizeVer
            For J3 = 1 To XWordSizeHor
                If BD(J2, J3).HorWord <> "" Then
                    I2 = I2 + 1
                    Match1 = True
                    ' An across word starting at column J3 covers columns J3 to J3 + length - 1 of
                    ' the same row.
                    For J4 = J3 To J3 + BD(J2, J3).HorWord.Length - 1
                        If BD(J2, J4).Letter <> BD2(J2, J4).Letter Then
                            ' The first letter that differs marks the whole word as missed.
                            Match1 = False : Exit For
                        End If
                    Next
                    If Match1 = True Then
                        I = I + 1
                    Else
                        StreamWrite.WriteLine(BD(J2, J3).HorClueS)
                        StreamWrite.WriteLine(BD(J2, J3).HorWord)
                    End If
                End If

                If BD(J2, J3).VerWord <> "" Then
                    I2 = I2 + 1
                    Match1 = True
                    ' A down word runs toward lower row numbers because row 1 is at the bottom.
                    ' VERB starting at row 6 checks rows 6, 5, 4 and 3.
                    For J4 = J2 To J2 - BD(J2, J3).VerWord.Length + 1 Step -1
                        If BD(J4, J3).Letter <> BD2(J4, J3).Letter Then
                            Match1 = False : Exit For
                        End If
                    Next
                    If Match1 = True Then
                        I = I + 1
                    Else
                        StreamWrite.WriteLine(BD(J2, J3).VerClueS)
                        StreamWrite.WriteLine(BD(J2, J3).VerWord)
                    End If
                End If
            Next
        Next

        MsgBox(I.ToString & " of " & I2.ToString & " were correct." & vbCrLf & vbCrLf & _
               I.ToString & " de " & I2.ToString & " palabras son correctas.")

        StreamWrite.Close()
        StreamOut.Close()

        ' Enables review of the file just written and restarts TimerSolve.
        Me.ReviewMissed.Enabled = True
        Me.TimerSolve.Enabled = True


    End Sub

    Private Sub ReviewMissed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewMissed.Click
        Dim FD As New OpenFileDialog
        Dim w1 As IO.StreamReader

        ' Both spellings are listed so the filter also matches where file matching is
        ' case-sensitive.
        FD.Filter = "(*missed*.txt)|*missed*.txt;*Missed*.txt"

        ' DirName is the same Words folder that SaveMissed writes to.
        DirName = Application.StartupPath & "\Words\"
        FD.InitialDirectory = DirName
        MyResult = FD.ShowDialog()

        If MyResult = DialogResult.Cancel Then Exit Sub
        FileName = FD.FileName

        DataFileName = FD.FileName

        w1 = New IO.StreamReader(DataFileName)

        String1 = ""

        ' Each line read is joined with vbCrLf, so the text box text ends with a line break after
        ' the last line.
        Do Until w1.EndOfStream
            String1 = String1 & w1.ReadLine & vbCrLf
        Loop

        w1.Close()

        MissedWords.txtMissed.Text = String1
        MissedWords.Show()
    End Sub

    ''' <summary>
    ''' Hint: reveals the answer letter in every non-empty BD2 cell except those where row + column
    ''' is a multiple of 4. For example, (1, 2) is revealed and (1, 3) is left alone. Empty BD2
    ''' cells are never touched.
    ''' </summary>
    Private Sub Item34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item34.Click
        Dim i, j As Integer

        For i = 1 To XWordSizeVer
            For j = 1 To XWordSizeHor
                If BD2(i, j).Letter <> "" And (i + j) Mod 4 <> 0 Then
                    BD2(i, j).Letter = BD(i, j).Letter
                End If
            Next
        Next

        ' The solve timer restarts, and focus goes back to the word entry box.
        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub

    Private Sub menuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelp.Click
        Help1.Show()
    End Sub

    ''' <summary>
    ''' Same as Item34_Click, but the cells left alone are those where row + column is a multiple of
    ''' 3, so about a third of the non-empty cells keep their letter.
    ''' </summary>
    Private Sub Item23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item23.Click
        Dim i, j As Integer

        For i = 1 To XWordSizeVer
            For j = 1 To XWordSizeHor
                If BD2(i, j).Letter <> "" And (i + j) Mod 3 <> 0 Then
                    BD2(i, j).Letter = BD(i, j).Letter
                End If
            Next
        Next

        TimerSolve.Enabled = True
        txtWords.Focus()
    End Sub
End Class
