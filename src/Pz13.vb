''' <summary>
''' Builds and draws one fixed 8 by 8 layout. ResetBoard13 wipes every BD cell, fills the 8 by 8
''' area with a placeholder letter and blanks eight straight runs. Create13Puzzle resets the board
''' and sets the size before clearing the grid and enabling the draw timer. Drawboard123 paints each
''' cell whose Letter is not empty.
''' </summary>
Module Pz13
    Public Sub ResetBoard13()
        Dim RR As Integer
        Dim CC As Integer
        Dim I As Integer
        Dim K As Integer

        For RR = 0 To 30
            For CC = 0 To 30
                BD(RR, CC).Num = 0
                BD(RR, CC).Letter = ""
                BD(RR, CC).HorClue = False
                BD(RR, CC).VerClue = False
                BD(RR, CC).HorWord = ""
                BD(RR, CC).VerWord = ""
                BD(RR, CC).HorClueS = ""
                BD(RR, CC).VerClueS = ""
                BD(RR, CC).HorNum = ""
                BD(RR, CC).VerNum = ""
            Next
        Next

        ' Any non-empty Letter makes Drawboard123 paint the cell, so the runs cleared below become
        ' the unpainted gaps.
        For I = 1 To 8
            For K = 1 To 8
                BD(I, K).Letter = "AB"
            Next
        Next

        ' R and C are not declared in this routine, so these assignments change the outer R and C.
        C = 1
        For RR = 4 To 8
            BD(RR, C).Letter = ""
        Next
        R = 5
        For CC = 1 To 3
            BD(R, CC).Letter = ""
        Next
        C = 5
        For RR = 6 To 8
            BD(RR, C).Letter = ""
        Next
        R = 8
        For CC = 4 To 8
            BD(R, CC).Letter = ""
        Next
        C = 8
        For RR = 1 To 5
            BD(RR, C).Letter = ""
        Next
        R = 4
        For CC = 6 To 8
            BD(R, CC).Letter = ""
        Next
        C = 4
        For RR = 1 To 3
            BD(RR, C).Letter = ""
        Next
        R = 1
        For CC = 1 To 5
            BD(R, CC).Letter = ""
        Next
    End Sub

    Public Sub Create13Puzzle()
        ResetBoard13()
        XWordSizeHor = 8
        XWordSizeVer = 8
        ClearGrid(False)
        Main1.TimerDraw123.Enabled = True
    End Sub

    Public Sub Drawboard123(ByVal Numbers As Boolean, ByVal Letters As Boolean)
        Dim R As Integer
        Dim C As Integer

        GraphOb1 = Main1.picGrid.CreateGraphics
        XScale = (Main1.picGrid.Width - 5) / XWordSizeHor
        ' Halving YScale fits the eight rows into the top half; a height of 485 gives 480 / 8 / 2
        ' = 30 pixels per row, and Trans is about 2.02.
        YScale = (Main1.picGrid.Height - 5) / XWordSizeVer / 2
        Trans = YScale / 14.83

        Rect1.Width = Main1.picGrid.Width + 5
        Rect1.Height = Main1.picGrid.Height + 5
        Rect1.X = -2
        Rect1.Y = -2
        GraphOb1.DrawRectangle(Pens.Black, Rect1)

        Rect1.Width = Int(XScale)
        Rect1.Height = Int(YScale)

        For C = 1 To XWordSizeHor
            Rect1.X = Int(C * XScale - XScale)
            For R = 1 To XWordSizeVer
                ' Rows are flipped: R = 8 gives Y = 0 at the top, and R = 1 gives Y = 7 * YScale.
                Rect1.Y = Int((XWordSizeVer - R + 1) * YScale - YScale)
                If BD(R, C).Letter <> "" Then
                    GraphOb1.FillRectangle(Brushes.White, Rect1)
                    GraphOb1.DrawRectangle(Pens.Black, Rect1)
                    If Main1.radShowWords.Checked = True Then
                        ' The text is scaled by Trans and its position is divided by Trans, so it
                        ' lands at the cell corner; the inverse scale restores the transform for
                        ' the cells that follow.
                        GraphOb1.ScaleTransform(Trans, Trans)
                        GraphOb1.DrawString(BD(R, C).Letter, Font10, Brushes.Black, Rect1.X / Trans, Rect1.Y / Trans)
                        GraphOb1.ScaleTransform(1 / Trans, 1 / Trans)
                    End If
                End If
            Next
        Next
        GraphOb1.Dispose()
    End Sub
End Module
