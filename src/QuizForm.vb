Public Class QuizForm

    Private Sub QuizForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'sets Group everything around Group of First Group

        QuizN = 0

        'resets MatchMade array

        Dim n As Integer
        ' Answers are cleared across the whole list, so changing groups discards any answers
        ' already entered.
        For n = 1 To NMatches
            MatchMade(n).NumW = 0
            MatchMade(n).NumC = 0
        Next

        'sets start and end words of Group

        StartN = QuizN * GroupN + 1
        ' The last group may be short: with GroupN 10 and NMatches 25, group 2 runs from 21 to 30,
        ' cut to 25.
        EndN = StartN + GroupN - 1
        If EndN > NMatches Then EndN = NMatches

        'sets first clue in Group

        ClueN = 1

        'redraws words in texboxes

        RedrawWords()

        'sets focus to text box for entering new word numbers

        txtNum.Focus()

    End Sub
    Public Sub RedrawWords()

        'redraws words and clues in text boxes

        'prints clue

        Dim n As Integer

        For n = StartN To EndN
            If Match(n).NumC = ClueN Then
                txtClue.Text = Match(n).Clue & "  (" & ClueN.ToString & " of " & StartN.ToString & "-" & EndN.ToString & ")"
            End If
        Next

        'prints words

        txtWords.Text = ""

        Dim C As Integer
        For C = StartN To EndN
            For n = StartN To EndN
                If Match(n).NumW = C Then
                    txtWords.Text &= C.ToString & " " & Match(n).Word
                    Dim d As Integer
                    For d = StartN To EndN
                        If MatchMade(d).NumW = C Then
                            Dim e As Integer
                            For e = StartN To EndN
                                ' This finds the clue the learner paired with word C and shows it
                                ' beside that word.
                                If MatchMade(d).NumC = Match(e).NumC Then
                                    txtWords.Text &= " = " & Match(e).Clue
                                End If
                            Next e
                        End If
                    Next d
                End If
            Next n
            txtWords.Text &= vbNewLine
        Next C

        'prints word numbers matched to in their boxes

        txtOldNum.Text = ""
        Dim f As Integer
        For f = StartN To EndN
            ' This shows the number already entered for the current clue, if there is one.
            If MatchMade(f).NumC = ClueN Then txtOldNum.Text = MatchMade(f).NumW.ToString
        Next f

    End Sub

    Private Sub butQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butQuit.Click

        'click to quit

        Main1.Show()
        Me.Close()

    End Sub

    Private Sub txtNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNum.KeyDown

        'do checks before enter

        If e.KeyData = Keys.Enter Then

            ' do if no text so just change word or right enter

            If txtNum.Text = "" Then

                txtNum.Text = ""
                ClueN += 1
                ' Pressing Enter with no text skips to the next clue, wrapping round inside the
                ' group.
                If ClueN > EndN Then ClueN = StartN
                RedrawWords()
                txtNum.Focus()
                Exit Sub

            End If

            ' do normal ckecks

            If Val(txtNum.Text) <= EndN And Val(txtNum.Text) >= StartN Then

                ' set MatchMade array

                MatchMade(ClueN).NumC = ClueN
                MatchMade(ClueN).NumW = Val(txtNum.Text)

                ' take out previous match, if it exists

                Dim n, m As Integer
                For n = StartN To EndN
                    For m = StartN To EndN
                        If m <> n Then
                            ' Only one clue may claim a word number. The entry just typed at ClueN
                            ' wins and the older one is cleared.
                            If MatchMade(n).NumW = MatchMade(m).NumW Then
                                If n = ClueN Then
                                    MatchMade(m).NumW = 0
                                    MatchMade(m).NumC = 0
                                Else
                                    MatchMade(n).NumW = 0
                                    MatchMade(n).NumC = 0
                                End If
                            End If
                        End If
                    Next m
                Next n

                ' set LetIn to true & if everything is in allow to check

                LetIn = True
                Dim f As Integer
                For f = StartN To EndN
                    ' Answers are allowed only once every entry in the group has a word number.
                    ' Typing a number can clear another entry, so this check comes after the
                    ' clearing.
                    If MatchMade(f).NumW = 0 Then LetIn = False
                Next f
                If LetIn Then butAnswers.Enabled = True

                'change to next clue

                txtNum.Text = ""
                ClueN += 1
                If ClueN > EndN Then ClueN = StartN
                RedrawWords()
                txtNum.Focus()


            Else

                ' if is not right clear enter box

                txtNum.Text = ""

            End If

        End If

    End Sub

    Private Sub butNextClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNextClue.Click

        'go to next clue

        ClueN += 1
        If ClueN > EndN Then ClueN = StartN

        Cnt = 0
        ' Skip clues that already have an answer. Cnt stops the loop after one pass over the
        ' group, so it still ends when every clue is answered.
        While MatchMade(ClueN).NumC <> 0 And Cnt < (EndN - StartN + 1)
            ClueN += 1
            Cnt += 1
            If ClueN > EndN Then ClueN = StartN
        End While

        RedrawWords()
        txtNum.Focus()

    End Sub

    Private Sub butPrevClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrevClue.Click

        'go to previous clue

        ClueN -= 1
        If ClueN < StartN Then ClueN = EndN

        Cnt = 0
        ' Same bounded pass as Next Clue, but stepping backwards.
        While MatchMade(ClueN).NumC <> 0 And Cnt < (EndN - StartN + 1)
            ClueN -= 1
            Cnt += 1
            If ClueN < StartN Then ClueN = EndN
        End While

        RedrawWords()
        txtNum.Focus()

    End Sub

    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click

        ' set to next Group of words

        butAnswers.Enabled = False
        QuizN += 1

        'resets MatchMade array

        Dim n As Integer
        For n = 1 To NMatches
            MatchMade(n).NumW = 0
            MatchMade(n).NumC = 0
        Next

        'sets start and end

        StartN = QuizN * GroupN + 1

        ' Going past the last group wraps back to the first.
        If StartN > NMatches Then
            QuizN = 0
            StartN = QuizN * GroupN + 1
        End If

        EndN = StartN + GroupN - 1
        If EndN > NMatches Then EndN = NMatches

        'sets first clue in Group

        ClueN = StartN

        'redraws words in texboxes

        RedrawWords()

        'sets focus to text box for entering new word numbers

        txtNum.Focus()

    End Sub

    Private Sub butPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrev.Click

        ' set to previous Group of words

        butAnswers.Enabled = False
        QuizN -= 1
        ' Groups do not wrap backwards. The first group stays put.
        If QuizN < 0 Then
            QuizN = 0
        End If

        'resets MatchMade array

        Dim n As Integer
        For n = 1 To NMatches
            MatchMade(n).NumW = 0
            MatchMade(n).NumC = 0
        Next

        'sets start and end

        StartN = QuizN * GroupN + 1

        If StartN > NMatches Then
            QuizN = 0
            StartN = QuizN * GroupN + 1
        End If

        EndN = StartN + GroupN - 1
        If EndN > NMatches Then EndN = NMatches

        'sets first clue in Group

        ClueN = StartN

        'redraws words in texboxes

        RedrawWords()

        'sets focus to text box for entering new word numbers

        txtNum.Focus()

    End Sub

    Public Sub RedrawAnswers()

        'redraws answers in texboxes

        'prints clues

        Dim n As Integer

        For n = StartN To EndN
            If Match(n).NumC = ClueN Then txtClue.Text = Match(n).Clue

        Next

        'prints words

        NRight = 0
        String2 = ""
        Dim C As Integer
        For C = StartN To EndN
            For n = StartN To EndN
                If Match(n).NumW = C Then
                    String2 &= C.ToString & " " & Match(n).Word
                    Dim d As Integer
                    For d = StartN To EndN
                        If MatchMade(d).NumW = C Then
                            Dim e As Integer
                            For e = StartN To EndN
                                If MatchMade(d).NumC = Match(e).NumC Then String1 = Match(e).Clue
                            Next e
                            ' Right and wrong are judged by clue text, so two identical clues
                            ' count as right for either word.
                            If Match(n).Clue = String1 Then
                                NRight += 1
                                String2 &= " = " & String1
                            Else
                                ' A wrong pairing shows the learner's clue in angle brackets and
                                ' the correct clue after it.
                                String2 &= " <" & String1 & "> (= " & Match(n).Clue & ")"
                            End If
                        End If
                    Next d
                End If
            Next n
            String2 &= vbNewLine
        Next C
        ' The score is the share of the group answered right, rounded to a whole number by F0, so
        ' 2 right out of 3 shows as 67%.
        txtWords.Text = (100 * NRight / (EndN - StartN + 1)).ToString("F0") & "% Correct" & vbNewLine & vbNewLine & String2

        'prints word numbers matched to in their boxes

        txtOldNum.Text = ""
        Dim f As Integer
        For f = StartN To EndN
            If MatchMade(f).NumC = ClueN Then txtOldNum.Text = MatchMade(f).NumW.ToString
        Next f

    End Sub

    Private Sub butAnswers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAnswers.Click

        'display answers

        RedrawAnswers()

    End Sub

End Class
