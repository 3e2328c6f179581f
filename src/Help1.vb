''' <summary>
''' Shows the help text. Load starts Timer1, and its tick reads HelpFile.txt from the startup folder
''' line by line into txtHelp, then stops the timer so the file is read once. If the file is
''' missing, it stops the timer and shows a message in English and Spanish.
''' </summary>
Public Class Help1

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Help1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        HelpFile = Application.StartupPath + "\HelpFile.txt"
        fileInfo = My.Computer.FileSystem.GetFileInfo(HelpFile)
        If Not fileInfo.Exists Then
            ' The timer is stopped before MsgBox because a modal box still processes messages, so
            ' a running timer would tick again and open more boxes.
            Timer1.Enabled = False
            MsgBox("Help file does not exist." + vbCrLf + vbCrLf + "El fichero de ayuda no existe.")
            Exit Sub
        End If

        HelpFile = Application.StartupPath + "\HelpFile.txt"
        Dim MyReader As FileIO.TextFieldParser
        MyReader = New FileIO.TextFieldParser(HelpFile)
        String1 = ""
        Do While Not MyReader.EndOfData

            ' ReadLine drops line ends, so each line gets vbCrLf back. The text keeps its lines
            ' and ends with one trailing break.
            String1 = String1 + MyReader.ReadLine() + vbCrLf

        Loop
        MyReader.Close()

        txtHelp.Text = String1
        txtHelp.DeselectAll()

        Timer1.Enabled = False

    End Sub
End Class
