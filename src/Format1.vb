' Previews the data file and lets the user pick one of seven line layouts and a separator string.
' Load shows at most the first 100 non-empty lines and sets Cancel to True. OK clears Cancel,
' closes the form and then calls GetWords. Closing the form, however it happens, copies the
' checked layout number into FileFormat. Separator edits rewrite the labels of formats 4 to 6 and
' store the text in Sep, while Cancel puts OldFileName back in the main form's file box.
Imports System.IO
Public Class Format1

    Private Sub txtSeparator_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSeparator.TextChanged
        String1 = txtSeparator.Text

        ' Chr(13) & Chr(10) is a CRLF, so each label shows a heading and two sample lines. For
        ' example, the separator "=" gives "[Word1] = [Clue1]".
        radFormat4.Text = "FORMAT 4: " & Chr(13) & Chr(10) & "[Word1] " & String1 & " [Clue1]" & Chr(13) & Chr(10) & "[Word2] " & String1 & " [Clue2]"
        radFormat5.Text = "FORMAT 5: " & Chr(13) & Chr(10) & "[Clue1] " & String1 & " [Word1]" & Chr(13) & Chr(10) & "[Clue2] " & String1 & " [Word2]"
        radFormat6.Text = "FORMAT 6: " & Chr(13) & Chr(10) & "[Clue1/Word1] " & String1 & " [Word1/Clue1]" & Chr(13) & Chr(10) & "[Clue2/Word2] " & String1 & " [Word2/Clue2]"
        ' Sep keeps the separator, because String1 is shared and Load reuses it for the preview
        ' text.
        Sep = String1
    End Sub
    Private Sub butOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butOK.Click
        ' Cancel stays True from Load unless this button is used, so only OK leaves it False.
        Cancel = False
        Me.Close()
        GetWords()
    End Sub
    Private Sub Format1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each check is independent, so if several were checked the highest number would win. If
        ' none is checked, FileFormat keeps its previous value.
        If radFormat1.Checked = True Then FileFormat = 1
        If radFormat2.Checked = True Then FileFormat = 2
        If radFormat3.Checked = True Then FileFormat = 3
        If radFormat4.Checked = True Then FileFormat = 4
        If radFormat5.Checked = True Then FileFormat = 5
        If radFormat6.Checked = True Then FileFormat = 6
        If radFormat7.Checked = True Then FileFormat = 7
        ' Restarts the main form's timer only when CWMade is True.
        If CWMade = True Then Main1.Timer1.Enabled = True
    End Sub
    Private Sub Format1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cancel = True
        Dim Myreader As StreamReader
        Myreader = New StreamReader(DataFileName)
        String1 = ""
        Cnt = 0
        ' At most 100 non-empty lines are read. Blank lines are skipped and do not count toward
        ' the limit.
        Do Until Myreader.EndOfStream Or Cnt >= 100
            String2 = Myreader.ReadLine()
            If String2 = "" Then Continue Do
            String1 = String1 & String2 & Chr(13) & Chr(10)
            Cnt = Cnt + 1
        Loop
        txtPreview.Text = String1
        ' "etc." is added whenever 100 lines were counted, even if the file has exactly 100
        ' non-empty lines.
        If Cnt >= 100 Then txtPreview.Text = txtPreview.Text & "etc."
        Myreader.Close()
    End Sub
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        ' Restores the main form's file name box without running GetWords.
        Main1.TxtFile.Text = OldFileName
        Me.Close()
    End Sub
    Private Sub radFormat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat1.CheckedChanged
        ' The checked option is drawn green and the others black. All seven handlers follow this
        ' same pattern.
        If radFormat1.Checked = True Then
            radFormat1.ForeColor = Color.Green
        Else
            radFormat1.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat2.CheckedChanged
        If radFormat2.Checked = True Then
            radFormat2.ForeColor = Color.Green
        Else
            radFormat2.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat3.CheckedChanged
        If radFormat3.Checked = True Then
            radFormat3.ForeColor = Color.Green
        Else
            radFormat3.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat4.CheckedChanged
        If radFormat4.Checked = True Then
            radFormat4.ForeColor = Color.Green
        Else
            radFormat4.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat5.CheckedChanged
        If radFormat5.Checked = True Then
            radFormat5.ForeColor = Color.Green
        Else
            radFormat5.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat6.CheckedChanged
        If radFormat6.Checked = True Then
            radFormat6.ForeColor = Color.Green
        Else
            radFormat6.ForeColor = Color.Black
        End If
    End Sub
    Private Sub radFormat7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFormat7.CheckedChanged
        If radFormat7.Checked = True Then
            radFormat7.ForeColor = Color.Green
        Else
            radFormat7.ForeColor = Color.Black
        End If
    End Sub
End Class
