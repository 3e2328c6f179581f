Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO
Imports System.Media

Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Private Sub butQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Close()

    End Sub

    Private Sub Main1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeds Rnd so that each run places words differently.
        Randomize()

        ResetBoard()
        ' Everything starts disabled and no puzzle is marked as made or solved until words are
        ' loaded.
        DisableAll() : ShowErrors = False : CWSolve = False
        CWMade = False : WordsLoaded = False
        ' ElapsedTime starts equal to the time box, so both read 30 until the user edits the box.
        txtMaxTime.Text = "30" : ElapsedTime = 30 : DirName = ""
    End Sub

    Private Sub butCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadFile()
    End Sub

    ''' <summary>
    ''' Custom size enables rows, columns, time limit and word-length limits. Minimum size enables
    ''' only the iteration count. EnableCreatePuzzle sets the same split.
    ''' </summary>
    Private Sub RadCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadCustom.CheckedChanged
        If RadCustom.Checked Then
            LblCols.Enabled = True : LblRows.Enabled = True : txtCols.Enabled = True : txtRows.Enabled = True
            Label1.Enabled = False : txtIter.Enabled = False : Label4.Enabled = True : txtMaxTime.Enabled = True
            Label5.Enabled = True : txtMinWord.Enabled = True : Label6.Enabled = True : txtMaxWord.Enabled = True
        Else
            LblCols.Enabled = False : LblRows.Enabled = False : txtCols.Enabled = False : txtRows.Enabled = False
            Label1.Enabled = True : txtIter.Enabled = True : Label4.Enabled = False : txtMaxTime.Enabled = False
            Label5.Enabled = False : txtMinWord.Enabled = False : Label6.Enabled = False : txtMaxWord.Enabled = False
        End If

    End Sub
    Sub DisableAll()
        LblCols.Enabled = False : LblRows.Enabled = False : txtCols.Enabled = False : txtRows.Enabled = False
        Label1.Enabled = False : txtIter.Enabled = False : Label4.Enabled = False : txtMaxTime.Enabled = False
        Label5.Enabled = False : txtMinWord.Enabled = False : Label6.Enabled = False : txtMaxWord.Enabled = False

        RadCustom.Enabled = False : RadMinimum.Enabled = False : GBoxSize.Enabled = False : LblPerNum.Enabled = False
        lblPlaced.Enabled = False : lblTotal.Enabled = False : lblSize.Enabled = False : LblPercent.Enabled = False
        lblWords.Enabled = False : Label3.Enabled = False : Label2.Enabled = False : butRedraw.Enabled = False
        butReset.Enabled = False : radShowWords.Enabled = False : radHideWords.Enabled = False
        GroupBox1.Enabled = False : txtWords.Enabled = False : txtClues.Enabled = False : TxtFile.Enabled = False
        butPlaceWords.Enabled = False

    End Sub

    ''' <summary>
    ''' Selects a size mode from TotNumWords, then enables the controls for that mode: before a
    ''' puzzle is made, lists of up to 60 words get minimum size. Once one is made, custom size
    ''' stays selected, which the closing lines of MakeXWord read. Redraw and reset are only
    ''' enabled once a puzzle exists. The word and clue boxes stay off here; EnableWorkPuzzle turns
    ''' them on.
    ''' </summary>
    Sub EnableCreatePuzzle()
        If TotNumWords <= 60 And Not CWMade Then
            RadMinimum.Checked = True : LblCols.Enabled = False : LblRows.Enabled = False : txtCols.Enabled = False
            txtRows.Enabled = False : Label1.Enabled = True : txtIter.Enabled = True : Label4.Enabled = False
            txtMaxTime.Enabled = False : Label5.Enabled = False : txtMinWord.Enabled = False
            Label6.Enabled = False : txtMaxWord.Enabled = False
        Else
            RadCustom.Checked = True : LblCols.Enabled = True : LblRows.Enabled = True : txtCols.Enabled = True
            txtRows.Enabled = True : Label1.Enabled = False : txtIter.Enabled = False : Label4.Enabled = True
            txtMaxTime.Enabled = True : Label5.Enabled = True : txtMinWord.Enabled = True
            Label6.Enabled = True : txtMaxWord.Enabled = True
        End If

        RadCustom.Enabled = True : RadMinimum.Enabled = True : GBoxSize.Enabled = True : LblPerNum.Enabled = True
        lblPlaced.Enabled = True : lblTotal.Enabled = True : lblSize.Enabled = True : LblPercent.Enabled = True
        lblWords.Enabled = True : Label3.Enabled = True : Label2.Enabled = True : butPlaceWords.Enabled = True
        If Not CWMade Then
            butRedraw.Enabled = False : butReset.Enabled = False
        Else
            butRedraw.Enabled = True : butReset.Enabled = True
        End If
        radShowWords.Enabled = True : radHideWords.Enabled = True : GroupBox1.Enabled = True
        txtWords.Enabled = False : txtClues.Enabled = False : TxtFile.Enabled = True

    End Sub
    Sub EnableWorkPuzzle()
        butRedraw.Enabled = True : butReset.Enabled = False : txtWords.Enabled = True
        txtClues.Enabled = True : TxtFile.Enabled = True

    End Sub

    ''' <summary>
    ''' This timer fires once. It turns itself off so the board is redrawn a single time after the
    ''' event that started it has finished.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ClearGrid(False) : Drawboard(False, False) : Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' A puzzle can only be built after a word file is loaded.
    ''' </summary>
    Private Sub butCreateCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If WordsLoaded Then
            MakeXWord()
        Else
            MsgBox("First load the word file." & vbNewLine & vbNewLine & "Primero, cargue el fichero de palabras.")
        End If
    End Sub

    Private Sub OpenTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolLoadText.Click
        LoadFile()
    End Sub

    Private Sub MakeCrosswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If WordsLoaded Then
            MakeXWord()
        Else
            MsgBox("First load the word file." & vbNewLine & vbNewLine & "Primero, cargue el fichero de palabras.")
        End If
    End Sub

    Private Sub txtMaxTime_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMaxTime.KeyUp
        ' Values from 0 to 10000 are accepted. Any other value resets the box to 120. Text Val
        ' cannot read counts as 0, so it is accepted as 0.
        If Val(txtMaxTime.Text) <= 10000 And Val(txtMaxTime.Text) >= 0 Then
            ElapsedTime = Val(txtMaxTime.Text)
        Else
            txtMaxTime.Text = "120" : ElapsedTime = Val(txtMaxTime.Text)
        End If
    End Sub

    ''' <summary>
    ''' Redraws after the menu closes, so the dropdown does not cover the drawing while it happens.
    ''' </summary>
    Private Sub MenuCreate_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCreate.DropDownClosed
        If CWMade Then Timer1.Enabled = True
        If CWSolve Then TimerSolve.Enabled = True
    End Sub

    Private Sub butRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRedraw.Click
        If CWMade Then Timer1.Enabled = True
        If CWSolve Then TimerSolve.Enabled = True
    End Sub

    Private Sub radShowWords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radShowWords.CheckedChanged
        If CWMade Then Timer1.Enabled = True
    End Sub

    Private Sub radHideWords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radHideWords.CheckedChanged
        If CWMade Then Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' A new size makes the current puzzle invalid. In custom mode the board and the word
    ''' placements are cleared as well.
    ''' </summary>
    Private Sub txtRows_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRows.TextChanged
        CWMade = False
        If RadCustom.Checked Then ResetBoard() : ResetWords()
    End Sub

    Private Sub txtCols_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCols.TextChanged
        CWMade = False
        If RadCustom.Checked Then ResetBoard() : ResetWords()
    End Sub

    ''' <summary>
    ''' These settings only mark the puzzle as not made, which stops redraws until it is rebuilt.
    ''' </summary>
    Private Sub txtIter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIter.TextChanged
        CWMade = False
    End Sub

    Private Sub txtMinWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinWord.TextChanged
        CWMade = False
    End Sub

    Private Sub txtMaxWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxWord.TextChanged
        CWMade = False
    End Sub

    Private Sub txtMaxTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxTime.TextChanged
        ' Negative values are reset to "0". Setting Text raises this event again, but "0" is not
        ' negative, so it does not repeat.
        If Val(txtMaxTime.Text) < 0 Then
            txtMaxTime.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The puzzle is saved as a new folder named by the user, holding one binary file. The last
    ''' folder used is kept in Folders\PuzzleFolder.txt under the program's folder.
    ''' </summary>
    Private Sub toolSaveCreation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolSaveCreation.Click

        Dim W As BinaryWriter
        Dim Str As FileStream
        Dim Str1 As StreamWriter
        Dim Str4 As StreamReader
        Dim SaveFD As SaveFileDialog

        Str4 = New StreamReader(Application.StartupPath & "\Folders\PuzzleFolder.txt")
        StartupDir = Str4.ReadLine() : Str4.Close()

        ' An empty setting or a folder that no longer exists falls back to c:\.
        If StartupDir = vbNullString Or StartupDir = "" Then
            StartupDir = "c:\"
        Else
            dirInfo = My.Computer.FileSystem.GetDirectoryInfo(StartupDir)
            If StartupDir = "" Or Not dirInfo.Exists Then
                StartupDir = "c:\"
            End If
        End If

        SaveFD = New SaveFileDialog()
        ' For c:\ no initial folder is set, so the dialog opens where it would by default.
        If StartupDir <> "c:\" Then
            SaveFD.InitialDirectory = StartupDir
        End If

        ' The dialog repeats until the name has at least 2 characters and no folder of that name
        ' exists yet. Cancel leaves without writing anything.
        Do
            MyResult = SaveFD.ShowDialog()
            If MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The chosen file name is treated as a folder path, and its last segment (after "\" or
            ' "/") becomes the puzzle name. For example, D:\Puz\Cats gives the folder D:\Puz\Cats
            ' and the file D:\Puz\Cats\Cats CW.bin.
            DirName = SaveFD.FileName
            I = DirName.Length - 1
            While DirName.Substring(I, 1) <> "\" And DirName.Substring(I, 1) <> "/"
                I = I - 1
            End While
            PuzzleName = DirName.Substring(I + 1)

            FileName = DirName & "\" & PuzzleName & " CW.bin"

            If PuzzleName = vbNullString Then Exit Sub

            If PuzzleName.Length < 2 And Not PuzzleName = vbNullString Then
                MsgBox("Name must be at least 2 characters." & vbNewLine & vbNewLine & "El nombre tiene que ser a los menos 2 letras.")
            End If

            dirInfo = My.Computer.FileSystem.GetDirectoryInfo(DirName)

            If dirInfo.Exists Then
                MsgBox("That puzzle name has already been used. Please enter another." & vbNewLine & vbNewLine & "Ese nombre ha sido usado. Por favor use otro.")
            End If

        Loop Until (PuzzleName.Length >= 2 And Not dirInfo.Exists) Or PuzzleName = vbNullString

        dirInfo = My.Computer.FileSystem.GetDirectoryInfo(DirName)
        If Not dirInfo.Exists Then
            dirInfo.Create()
        End If

        ' File layout: the width, then the height, then ten fields per cell in row-major order,
        ' starting at cell (1,1). Anything that reads this file must use the same order and types.
        Str = New FileStream(FileName, FileMode.Create, FileAccess.Write)
        W = New BinaryWriter(Str)

        ' The width is taken from cell (1,1) and the height from cell (1,2).
        W.Write(BD(1, 1).Width)
        W.Write(BD(1, 2).Height)
        For Row As Double = 1 To Val(BD(1, 2).Height)
            For Col As Double = 1 To Val(BD(1, 1).Width)
                W.Write(BD(Row, Col).Num) : W.Write(BD(Row, Col).HorClue)
                W.Write(BD(Row, Col).VerClue) : W.Write(BD(Row, Col).HorWord)
                W.Write(BD(Row, Col).VerWord) : W.Write(BD(Row, Col).HorClueS)
                W.Write(BD(Row, Col).VerClueS) : W.Write(BD(Row, Col).HorNum)
                W.Write(BD(Row, Col).VerNum) : W.Write(BD(Row, Col).Letter)
            Next Col
        Next Row

        W.Close() : Str.Close()

        'Works to set the startup directory in the Saving puzzle routine
        '*****************************************************************
        String1 = DirName
        I = String1.Length - 1
        ' The scan stops at index 1 so it cannot go past the start of the string. If no "\" or "/"
        ' is found after index 1, the whole path is kept.
        While Not String1.Substring(I, 1) = "\" And Not String1.Substring(I, 1) = "/" And Not I = 1
            I = I - 1
        End While
        If I > 1 Then
            String1 = String1.Substring(0, I + 1)
        Else
            String1 = DirName
        End If

        Str1 = New StreamWriter(Application.StartupPath & "\Folders\PuzzleFolder.txt")
        Str1.WriteLine(String1) : Str1.Close()

    End Sub

End Class
