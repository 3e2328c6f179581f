''' <summary>
''' Shows the missed-words dialog with txtMissed deselected on load; OK closes it and re-enables
''' Main1.TimerSolve.
''' </summary>
Public Class MissedWords

    Private Sub MissedWords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMissed.DeselectAll()
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Me.Close()
        Main1.TimerSolve.Enabled = True
    End Sub
End Class
