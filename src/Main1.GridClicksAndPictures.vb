' Handles clicks on the puzzle picture and builds crossword grid images from the board array BD. A
' click on picGrid is turned into a board cell, with row 1 at the bottom, and selects the across
' or down word through that cell. Clicking the same cell again switches direction, after which the
' clue is shown and the board is redrawn. MakeGrid, MakeGridNew and MakeGrid12 each draw BD onto a
' bitmap at 40 pixels per cell, with gray blocked squares and white letter squares, and save it to
' FileName. They share the Rect1, Rect2 and I2 state. MakeGridNew draws clue numbers as stroked
' segment digits through DrawNum and DrawA to DrawG, which share the pen origin XN1, YN1.
Partial Public Class Main1
    Inherits System.Windows.Forms.Form

    Private Sub AllLettersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllLettersToolStripMenuItem.Click
        ' Copies every solution letter from BD into BD2, the grid the player fills in, so the
        ' whole answer is revealed before the puzzle is marked solved.
        For RR As Integer = 1 To GlobalVars.XWordSizeVer
            For CC As Integer = 1 To GlobalVars.XWordSizeHor
                BD2(RR, CC).Letter = BD(RR, CC).Letter
            Next
        Next

        GlobalVars.PuzzleSolved = True
        TimerSolve.Enabled = True
        txtWords.Focus()


    End Sub


    Private Sub toolMake13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolMake13.Click
        Create13Puzzle()


    End Sub

    ''' <summary>
    ''' Works as a one-shot timer: it redraws once and then turns itself off, so each enabling gives
    ''' exactly one redraw.
    ''' </summary>
    Private Sub TimerDraw123_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDraw123.Tick
        Drawboard123(False, False)




        TimerDraw123.Enabled = False

    End Sub


    Private Sub picGrid_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGrid.MouseClick
        If CWSolve Then
            ' The old selection is saved before the new cell is worked out, because the same-cell
            ' test below compares against it. With no current cell, RRprev is 0, so the first
            ' click can never count as a repeat.
            If Rcurr <> 0 Then
                RRprev = Rcurr
                WordDirPrev = WordDir
            Else
                WordDirPrev = "D"
                RRprev = 0
            End If
            If Ccurr <> 0 Then
                CCprev = Ccurr
            Else
                CCprev = 0
            End If

            ' Turns pixels into a row counted up from the bottom. With XWordSizeVer = 15 and
            ' YScale = 40, e.Y = 10 gives Int(14.75) + 1 = 15, the top row, and e.Y = 595 gives
            ' Int(0.125) + 1 = 1.
            RR = Int(XWordSizeVer - (e.Y / YScale)) + 1
            ' Columns count left to right. With XScale = 40, e.X = 85 gives Int(2.125) + 1 = 3.
            CC = Int(e.X / XScale) + 1
            ' Rejects clicks past the board edge. Int floors, so e.Y = 610 on a 15-row board gives
            ' Int(-0.25) + 1 = 0, which fails here.
            If RR >= 1 And RR <= XWordSizeVer And CC >= 1 And CC <= XWordSizeHor Then
                ' Only letter cells can be selected, so clicks on blocked squares are ignored.
                If BD(RR, CC).Letter <> "" Then


                    Rcurr = RR
                    Ccurr = CC
                    R0 = Rcurr
                    C0 = Ccurr

                    ' A second click on the same cell switches direction. After GetColsRows, if
                    ' the new span covers a single row (or column), the code treats the down (or
                    ' across) word as one cell and goes back to the old direction.
                    If RR = RRprev And CC = CCprev Then
                        If WordDirPrev = "A" Then
                            WordDir = "D"
                            GetColsRows()
                            If Rfirst = Rlast Then
                                WordDir = "A"
                                GetColsRows()
                            End If

                        End If
                        ' This test reads WordDirPrev, not WordDir, so a switch made in the block
                        ' above is not undone here.
                        If WordDirPrev = "D" Then
                            WordDir = "A"
                            GetColsRows()
                            If Cfirst = Clast Then
                                WordDir = "D"
                                GetColsRows()
                            End If

                        End If
                    Else
                        ' A click inside the span of the current word keeps its direction. Any
                        ' other cell starts as across and falls back to down when the across span
                        ' is a single column.
                        If Ccurr >= Cfirst And Ccurr <= Clast And Rcurr >= Rfirst And Rcurr <= Rlast Then
                        Else
                            WordDir = "A"
                            GetColsRows()


                            If Cfirst = Clast Then
                                WordDir = "D"
                                GetColsRows()
                            End If


                        End If

                    End If
                    ' The clue text shown is the one stored on cell (Rlast, Cfirst) of the span
                    ' GetColsRows left behind.
                    If WordDir = "A" Then txtClues.Text = BD(Rlast, Cfirst).HorClueS
                    If WordDir = "D" Then txtClues.Text = BD(Rlast, Cfirst).VerClueS
                    DrawboardSolve()
                    txtWords.Focus()
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears the board and word list and marks that no puzzle is made, so saving is disabled until
    ''' a new one exists.
    ''' </summary>
    Private Sub butReset_Click(sender As System.Object, e As System.EventArgs) Handles butReset.Click
        ResetBoard()
        ResetWords()
        toolSaveCreation.Enabled = False
        CWMade = False
        Timer1.Enabled = True

    End Sub

    Public Sub MakeGrid()
        I2 = 40
        Dim Bkg As Color
        Dim LtGray As Color
        Dim Black As Color
        ' The bitmap has 2 spare pixels on each axis for the outer border. A 15 by 15 board gives
        ' 602 by 602 pixels.
        Dim Grid As New Bitmap(I2 * XWordSizeHor + 2, I2 * XWordSizeVer + 2)
        Dim GridGraphics As Graphics = Graphics.FromImage(Grid)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        ' Each reference colour is taken by painting a patch and reading it back with GetPixel.
        ' System.Drawing Color equality also compares the known-colour name, so an unnamed pixel
        ' colour would never equal Color.White.
        GridGraphics.FillRectangle(Brushes.White, Rect1)
        Bkg = Grid.GetPixel(1, 1)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        GridGraphics.FillRectangle(Brushes.Black, Rect1)
        Black = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = I2 * XWordSizeHor
        Rect1.Height = I2 * XWordSizeVer
        ' Fills the whole board area gray, so any cell left unpainted by the loop below shows as a
        ' blocked square.
        GridGraphics.FillRectangle(Brushes.LightGray, Rect1)
        LtGray = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = I2 * XWordSizeHor
        Rect1.Height = I2 * XWordSizeVer
        GridGraphics.DrawRectangle(Pens.Black, Rect1)
        Rect1.X = 1
        Rect1.Y = 1
        Rect1.Width = I2 * XWordSizeHor - 2
        Rect1.Height = I2 * XWordSizeVer - 2
        GridGraphics.DrawRectangle(Pens.Black, Rect1)

        Rect1.Width = I2
        Rect1.Height = I2

        ' RR walks columns and CC walks rows, which is why BD is indexed BD(CC, RR).
        For RR As Integer = 1 To XWordSizeHor
            Rect1.X = I2 * (RR - 1)
            For CC As Integer = 1 To XWordSizeVer
                ' Flips rows so row 1 sits at the bottom, matching the click mapping. On 15 rows,
                ' row 1 is at y = 560 and row 15 at y = 0.
                Rect1.Y = I2 * (XWordSizeVer - CC)

                If BD(CC, RR).Letter <> "" Then

                    Rect2.Width = I2
                    Rect2.Height = I2
                    Rect2.X = Rect1.X + 1
                    Rect2.Y = Rect1.Y + 1
                    GridGraphics.FillRectangle(Brushes.White, Rect1)
                    GridGraphics.DrawRectangle(Pens.Black, Rect1)
                    ' A second outline shifted by one pixel gives each letter cell a two-pixel
                    ' border.
                    GridGraphics.DrawRectangle(Pens.Black, Rect2)
                    If BD(CC, RR).Num <> 0 Then


                        GridGraphics.DrawString(BD(CC, RR).Num.ToString, NumFont, Brushes.Black,
                        Rect1.X + 1, Rect1.Y + 1)

                        ' Any pixel the number text left in a shade other than white, gray or
                        ' black is forced to black. This makes each numbered cell strictly
                        ' two-tone.
                        For X As Integer = Rect1.X To Rect1.X + I2 - 1
                            For y As Integer = Rect1.Y To Rect1.Y + I2 - 1
                                Dim col2 As Color = Grid.GetPixel(X, y)
                                If col2 <> Bkg And col2 <> LtGray And col2 <> Black Then
                                    Grid.SetPixel(X, y, Color.Black)
                                End If
                            Next
                        Next
                    End If

                End If
            Next
        Next
        GridGraphics.Dispose()


        ' GetGridFileName must run first because Save reads the FileName it sets.
        GetGridFileName()


        Grid.Save(FileName)

    End Sub
    Public Sub MakeGridNew()
        I2 = 40
        Dim Bkg As Color
        Dim LtGray As Color
        Dim Black As Color
        Dim Grid As New Bitmap(I2 * XWordSizeHor + 2, I2 * XWordSizeVer + 2)
        Dim GridGraphics As Graphics = Graphics.FromImage(Grid)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        GridGraphics.FillRectangle(Brushes.White, Rect1)
        Bkg = Grid.GetPixel(1, 1)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        GridGraphics.FillRectangle(Brushes.Black, Rect1)
        Black = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = I2 * XWordSizeHor
        Rect1.Height = I2 * XWordSizeVer
        ' Here LtGray holds the DarkGray sample, and the cleanup pass compares against that.
        GridGraphics.FillRectangle(Brushes.DarkGray, Rect1)
        LtGray = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        ' DrawRectangle covers Width + 1 pixels, so a width of I2 * XWordSizeHor + 1 reaches the
        ' last column of the bitmap.
        Rect1.Width = I2 * XWordSizeHor + 1
        Rect1.Height = I2 * XWordSizeVer + 1
        GridGraphics.DrawRectangle(Pens.Black, Rect1)
        Rect1.X = 1
        Rect1.Y = 1
        Rect1.Width = I2 * XWordSizeHor - 1
        Rect1.Height = I2 * XWordSizeVer - 1
        GridGraphics.DrawRectangle(Pens.Black, Rect1)

        Rect1.Width = I2
        Rect1.Height = I2

        For RR As Integer = 1 To XWordSizeHor
            Rect1.X = I2 * (RR - 1)
            For CC As Integer = 1 To XWordSizeVer
                Rect1.Y = I2 * (XWordSizeVer - CC)

                If BD(CC, RR).Letter <> "" Then

                    Rect2.Width = I2
                    Rect2.Height = I2
                    Rect2.X = Rect1.X + 1
                    Rect2.Y = Rect1.Y + 1
                    GridGraphics.FillRectangle(Brushes.White, Rect1)
                    GridGraphics.DrawRectangle(Pens.Black, Rect1)
                    GridGraphics.DrawRectangle(Pens.Black, Rect2)
                    If BD(CC, RR).Num <> 0 Then
                        ' Digits are drawn as solid line strokes rather than font text, so they
                        ' come out in pure black before the cleanup pass even runs.
                        DrawNum(BD(CC, RR).Num.ToString, Rect1.X, Rect1.Y, GridGraphics)
                        For X As Integer = Rect1.X To Rect1.X + I2 - 1
                            For y As Integer = Rect1.Y To Rect1.Y + I2 - 1
                                Dim col2 As Color = Grid.GetPixel(X, y)
                                If col2 <> Bkg And col2 <> LtGray And col2 <> Black Then
                                    Grid.SetPixel(X, y, Color.Black)
                                End If
                            Next
                        Next
                    End If

                End If
            Next
        Next
        GridGraphics.Dispose()


        GetGridFileName()


        Grid.Save(FileName)

    End Sub
    ''' <summary>
    ''' Draws up to two digits as seven-segment figures 9 pixels wide and 14 tall, starting 4 pixels
    ''' inside the cell. The second digit starts 11 pixels to the right. Example: "12" draws
    ''' segments C and F at X + 4, then A, C, D, E and G at X + 15.
    ''' </summary>
    Public Sub DrawNum(ByVal strNum As String, ByVal X As Integer, ByVal Y As Integer, ByRef GridGraphics As Graphics)
        XN1 = X + 4
        YN1 = Y + 4
        strNum1 = strNum.Substring(0, 1)


        ' For a one-digit number strNum2 is empty, which matches no case, so the second pass draws
        ' nothing.
        If strNum.Length = 2 Then
            strNum2 = strNum.Substring(1, 1)

        Else
            strNum2 = ""
        End If

        For cycle As Integer = 0 To 1

            If strNum1 = "0" Then
                DrawA(GridGraphics)
                DrawB(GridGraphics)
                DrawC(GridGraphics)
                DrawE(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)

            End If
            If strNum1 = "1" Then
                DrawC(GridGraphics)
                DrawF(GridGraphics)
            End If
            If strNum1 = "2" Then
                DrawA(GridGraphics)
                DrawC(GridGraphics)
                DrawD(GridGraphics)
                DrawE(GridGraphics)
                DrawG(GridGraphics)
            End If
            If strNum1 = "3" Then
                DrawA(GridGraphics)
                DrawC(GridGraphics)
                DrawD(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)
            End If
            If strNum1 = "4" Then
                DrawB(GridGraphics)
                DrawC(GridGraphics)
                DrawD(GridGraphics)
                DrawF(GridGraphics)
            End If
            If strNum1 = "5" Then
                DrawA(GridGraphics)
                DrawB(GridGraphics)
                DrawD(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)
            End If
            If strNum1 = "6" Then
                DrawA(GridGraphics)
                DrawB(GridGraphics)
                DrawD(GridGraphics)
                DrawE(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)
            End If
            If strNum1 = "7" Then
                DrawA(GridGraphics)
                DrawC(GridGraphics)
                DrawF(GridGraphics)
            End If
            If strNum1 = "8" Then
                DrawA(GridGraphics)
                DrawB(GridGraphics)
                DrawC(GridGraphics)
                DrawD(GridGraphics)
                DrawE(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)
            End If
            If strNum1 = "9" Then
                DrawA(GridGraphics)
                DrawB(GridGraphics)
                DrawC(GridGraphics)
                DrawD(GridGraphics)
                DrawF(GridGraphics)
                DrawG(GridGraphics)
            End If


            ' After the first pass the second character takes the place of the first, so one set
            ' of digit cases serves both positions.
            If cycle = 0 Then
                strNum1 = strNum2
                XN1 = XN1 + 11
            End If
        Next

    End Sub
    ''' <summary>
    ''' Segment A is the top bar. Each segment is two adjacent one-pixel lines, which makes a stroke
    ''' two pixels thick.
    ''' </summary>
    Public Sub DrawA(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1, XN1 + 8, YN1)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 1, XN1 + 8, YN1 + 1)
    End Sub
    ''' <summary>
    ''' Segment B is the upper-left post.
    ''' </summary>
    Public Sub DrawB(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1, XN1, YN1 + 7)
        GridGraphics.DrawLine(Pens.Black, XN1 + 1, YN1, XN1 + 1, YN1 + 7)
    End Sub
    ''' <summary>
    ''' Segment C is the upper-right post.
    ''' </summary>
    Public Sub DrawC(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1 + 7, YN1, XN1 + 7, YN1 + 7)
        GridGraphics.DrawLine(Pens.Black, XN1 + 8, YN1, XN1 + 8, YN1 + 7)
    End Sub
    ''' <summary>
    ''' Segment D is the middle bar, rows 6 and 7, which overlaps the ends of the upper and lower
    ''' posts.
    ''' </summary>
    Public Sub DrawD(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 6, XN1 + 8, YN1 + 6)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 7, XN1 + 8, YN1 + 7)
    End Sub
    ''' <summary>
    ''' Segment E is the lower-left post, rows 6 to 13.
    ''' </summary>
    Public Sub DrawE(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 6, XN1, YN1 + 13)
        GridGraphics.DrawLine(Pens.Black, XN1 + 1, YN1 + 6, XN1 + 1, YN1 + 13)
    End Sub
    ''' <summary>
    ''' Segment F is the lower-right post.
    ''' </summary>
    Public Sub DrawF(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1 + 7, YN1 + 6, XN1 + 7, YN1 + 13)
        GridGraphics.DrawLine(Pens.Black, XN1 + 8, YN1 + 6, XN1 + 8, YN1 + 13)
    End Sub
    ''' <summary>
    ''' Segment G is the bottom bar.
    ''' </summary>
    Public Sub DrawG(ByRef GridGraphics As Graphics)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 12, XN1 + 8, YN1 + 12)
        GridGraphics.DrawLine(Pens.Black, XN1, YN1 + 13, XN1 + 8, YN1 + 13)
    End Sub
    ''' <summary>
    ''' Draws the same dark-gray grid as MakeGridNew but uses font numbers. It also prints some
    ''' solution letters as a partial hint and saves through GetGrid12FileName.
    ''' </summary>
    Public Sub MakeGrid12()
        I2 = 40
        Dim Bkg As Color
        Dim LtGray As Color
        Dim Black As Color
        Dim Grid As New Bitmap(I2 * XWordSizeHor + 2, I2 * XWordSizeVer + 2)
        Dim GridGraphics As Graphics = Graphics.FromImage(Grid)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        GridGraphics.FillRectangle(Brushes.White, Rect1)
        Bkg = Grid.GetPixel(1, 1)
        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = 2
        Rect1.Height = 2
        GridGraphics.FillRectangle(Brushes.Black, Rect1)
        Black = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = I2 * XWordSizeHor
        Rect1.Height = I2 * XWordSizeVer
        GridGraphics.FillRectangle(Brushes.DarkGray, Rect1)
        LtGray = Grid.GetPixel(1, 1)

        Rect1.X = 0
        Rect1.Y = 0
        Rect1.Width = I2 * XWordSizeHor + 1
        Rect1.Height = I2 * XWordSizeVer + 1
        GridGraphics.DrawRectangle(Pens.Black, Rect1)
        Rect1.X = 1
        Rect1.Y = 1
        Rect1.Width = I2 * XWordSizeHor - 1
        Rect1.Height = I2 * XWordSizeVer - 1
        GridGraphics.DrawRectangle(Pens.Black, Rect1)

        Rect1.Width = I2
        Rect1.Height = I2

        For RR As Integer = 1 To XWordSizeHor
            Rect1.X = I2 * (RR - 1)
            For CC As Integer = 1 To XWordSizeVer
                Rect1.Y = I2 * (XWordSizeVer - CC)

                If BD(CC, RR).Letter <> "" Then

                    Rect2.Width = I2
                    Rect2.Height = I2
                    Rect2.X = Rect1.X + 1
                    Rect2.Y = Rect1.Y + 1
                    GridGraphics.FillRectangle(Brushes.White, Rect1)
                    GridGraphics.DrawRectangle(Pens.Black, Rect1)
                    GridGraphics.DrawRectangle(Pens.Black, Rect2)
                    ' Letters appear only in unnumbered cells whose row plus column is even, a
                    ' checkerboard pattern. For example, row 2 column 4 (sum 6) shows its letter
                    ' and row 2 column 3 does not.
                    If (CC + RR) Mod 2 = 0 And BD(CC, RR).Num = 0 Then
                        GridGraphics.DrawString(BD(CC, RR).Letter, LetFont2, Brushes.Black, Rect1.X, Rect1.Y)

                    End If
                    If BD(CC, RR).Num <> 0 Then
                        GridGraphics.DrawString(BD(CC, RR).Num.ToString, NumFont, Brushes.Black,
                            Rect1.X + 1, Rect1.Y + 1)

                        ' This pass runs only in numbered cells. Because of the Num = 0 condition
                        ' above, those cells never hold a drawn letter, so the letter text keeps
                        ' its original shading.
                        For X As Integer = Rect1.X To Rect1.X + I2 - 1
                            For y As Integer = Rect1.Y To Rect1.Y + I2 - 1
                                Dim col2 As Color = Grid.GetPixel(X, y)
                                If col2 <> Bkg And col2 <> LtGray And col2 <> Black Then
                                    Grid.SetPixel(X, y, Color.Black)
                                End If
                            Next
                        Next
                    End If

                End If
            Next
        Next
        GridGraphics.Dispose()


        GetGrid12FileName()


        Grid.Save(FileName)

    End Sub

End Class
