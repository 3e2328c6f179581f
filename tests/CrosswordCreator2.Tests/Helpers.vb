Imports System.Reflection
Imports System.Threading

''' <summary>
''' The program opens its files beside its .exe (Application.StartupPath); under the test host that
''' is the host's own folder, so the build's copies are put there for the run and taken away after.
''' Scratch folders for the tests' own files go under one temporary folder, removed at the end too.
''' </summary>
Public Class ProgramFiles
    Implements IDisposable
    Private ReadOnly Shipped As String() = {"Folders", "Words", "HelpFile.txt"}

    Public Sub New()
        For Each name In Shipped
            Dim source = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
            Dim target = Path.Combine(Application.StartupPath, name)
            If Directory.Exists(source) Then My.Computer.FileSystem.CopyDirectory(source, target, True) Else File.Copy(source, target, True)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each target In Shipped.Select(Function(name) Path.Combine(Application.StartupPath, name)).Concat({ScratchRoot})
            If Directory.Exists(target) Then Directory.Delete(target, True) Else File.Delete(target)
        Next
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFiles)
End Class

Friend Module Helpers
    Public Boxes As Answers
    Public ReadOnly ScratchRoot As String = Path.Combine(Path.GetTempPath(), "cw-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Jobs As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job In Jobs.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs a test on the one thread that owns the program's forms, as the program's own UI thread
    ''' does, on a fresh Main1 that is shown as the program shows it.
    ''' </summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim()
        Jobs.Add(Sub()
                     Try
                         Boxes?.Dispose()
                         Boxes = New Answers()
                         For Each open In Application.OpenForms.Cast(Of Form)().ToArray()
                             open.Dispose()
                         Next
                         Crossword_Creator_2.My.MyProject.Forms.Main1 = Nothing
                         Main1.Show()
                         Application.DoEvents()
                         Reply()
                         body()
                         Boxes.Dispose()
                         Assert.Empty(Boxes.Unexpected)
                     Catch ex As Exception
                         failure = ex
                     End Try
                     finished.Set()
                 End Sub)
        If Not finished.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The test did not finish.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public ReadOnly Property Main1 As Crossword_Creator_2.Main1
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.Main1
        End Get
    End Property

    Public ReadOnly Property Format1 As Crossword_Creator_2.Format1
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.Format1
        End Get
    End Property

    Public ReadOnly Property Help1 As Crossword_Creator_2.Help1
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.Help1
        End Get
    End Property

    Public ReadOnly Property MissedWords As Crossword_Creator_2.MissedWords
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.MissedWords
        End Get
    End Property

    Public ReadOnly Property QuizForm As Crossword_Creator_2.QuizForm
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.QuizForm
        End Get
    End Property

    Public ReadOnly Property WriteClues As Crossword_Creator_2.WriteClues
        Get
            Return Crossword_Creator_2.My.MyProject.Forms.WriteClues
        End Get
    End Property

    ''' <summary>
    ''' A new empty folder for one test's files.
    ''' </summary>
    Public Function Scratch() As String
        Return Directory.CreateDirectory(Path.Combine(ScratchRoot, Guid.NewGuid().ToString("N").Substring(0, 8))).FullName
    End Function

    ''' <summary>
    ''' Raises KeyDown on a control, as a key press does.
    ''' </summary>
    Public Sub Press(target As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>
    ''' Lets the program's timers run until the condition holds or some seconds pass.
    ''' </summary>
    Public Sub Pump(condition As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(10)
        Do Until condition() OrElse DateTime.Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Create Puzzle -> Load Text File on the list, then the format in Format1 and OK.
    ''' </summary>
    Public Sub LoadWords(list As String, format As Integer, separator As String, ParamArray replies As String())
        Reply({list}.Concat(replies).ToArray())
        Main1.toolLoadText.PerformClick()
        CType(Format1.Controls.Find("radFormat" & format, True)(0), RadioButton).Checked = True
        Format1.txtSeparator.Text = separator
        Format1.butOK.PerformClick()
    End Sub

    ''' <summary>
    ''' Loads the lines as a list of the format, places them all at minimum size and saves the
    ''' crossword as folder/name/name CW.bin through Save Crossword; returns its path.
    ''' </summary>
    Public Function MakeCrossword(name As String, format As Integer, ParamArray lines As String()) As String
        Dim folder = Scratch()
        File.WriteAllLines(Path.Combine(folder, name & ".txt"), lines)
        LoadWords(Path.Combine(folder, name & ".txt"), format, ";")
        Main1.RadMinimum.Checked = True
        Main1.butPlaceWords.PerformClick()
        Reply(folder & "/" & name)
        Main1.toolSaveCreation.PerformClick()
        Return folder & "/" & name & "/" & name & " CW.bin"
    End Function

    Public ReadOnly Farm As String() = {"perro", "dog", "gato", "cat", "caballo", "horse", "vaca", "cow",
        "oveja", "sheep", "cerdo", "pig", "pato", "duck", "tortuga", "turtle"}

    ''' <summary>
    ''' Every word of BD as (start row, start column, across, word, clue).
    ''' </summary>
    Public Function Entries() As List(Of Tuple(Of Integer, Integer, Boolean, String, String))
        Dim found As New List(Of Tuple(Of Integer, Integer, Boolean, String, String))
        For row = XWordSizeVer To 1 Step -1
            For col = 1 To XWordSizeHor
                If BD(row, col).HorWord <> "" Then found.Add(Tuple.Create(row, col, True, BD(row, col).HorWord, BD(row, col).HorClueS))
                If BD(row, col).VerWord <> "" Then found.Add(Tuple.Create(row, col, False, BD(row, col).VerWord, BD(row, col).VerClueS))
            Next
        Next
        Return found
    End Function

    ''' <summary>
    ''' The cells of an entry: across runs to higher columns, down to lower rows.
    ''' </summary>
    Public Function Cells(entry As Tuple(Of Integer, Integer, Boolean, String, String)) As IEnumerable(Of Tuple(Of Integer, Integer))
        Return Enumerable.Range(0, entry.Item4.Length).Select(Function(k) If(entry.Item3, Tuple.Create(entry.Item1, entry.Item2 + k), Tuple.Create(entry.Item1 - k, entry.Item2)))
    End Function

    ''' <summary>
    ''' The replies for the boxes that the next steps open; the messages and listings seen so far are
    ''' forgotten.
    ''' </summary>
    Public Sub Reply(ParamArray replies As String())
        Boxes.Replies.Clear()
        Array.ForEach(replies, AddressOf Boxes.Replies.Enqueue)
        Boxes.Messages.Clear()
        Boxes.Listed.Clear()
    End Sub
End Module

''' <summary>
''' Answers, in order, the message boxes, input boxes and file dialogs that the program opens during
''' a test: a file dialog gets the reply typed as its file name ("" cancels it), an input box gets the
''' reply as its text, a message box gets "Yes", "No" or else OK. It keeps each message's text and
''' the names each file dialog listed; a box that comes with no reply left is cancelled or given OK,
''' and one still open after five seconds is cancelled, both noted as unexpected.
''' </summary>
Public Class Answers
    Implements IDisposable
    Public ReadOnly Replies As New Queue(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Listed As New List(Of String)
    Public ReadOnly Unexpected As New List(Of String)
    Private ReadOnly Ticks As New Dictionary(Of Form, Integer)
    Private WithEvents Clock As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Dim shown = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
        ' A dialog shown again (the same one is reused) counts as a new box.
        For Each gone In Ticks.Keys.Except(shown).ToArray()
            Ticks.Remove(gone)
        Next
        For Each box In shown
            Dim views = box.Controls.OfType(Of ListView)().ToArray()
            Ticks(box) = If(Ticks.ContainsKey(box), Ticks(box), 0) + 1
            If Ticks(box) = 50 Then
                Unexpected.Add("Left open: " & box.Text)
                box.DialogResult = DialogResult.Cancel
            End If
            ' A file dialog is answered once its listing has settled: closing it sooner can deadlock
            ' Mono's file view, which makes thumbnails on a thread of its own.
            If Ticks(box) <> If(views.Length > 0, 5, 1) Then Continue For
            Dim reply = If(Replies.Count > 0, Replies.Dequeue(), Nothing)
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If reply Is Nothing Then Unexpected.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(box)))
                box.DialogResult = If(reply = "Yes", DialogResult.Yes, If(reply = "No", DialogResult.No, DialogResult.OK))
                Continue For
            End If
            For Each view In views
                Listed.AddRange(view.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
            Next
            Dim entry As Control = box.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(combo) combo.GetType() Is GetType(ComboBox) AndAlso combo.DropDownStyle = ComboBoxStyle.DropDown)
            If entry Is Nothing Then entry = box.Controls.OfType(Of TextBox)().FirstOrDefault()
            If String.IsNullOrEmpty(reply) OrElse entry Is Nothing Then
                box.DialogResult = DialogResult.Cancel
            Else
                entry.Text = reply
                ' Clicked after this tick, so that a box the click opens is answered too.
                box.BeginInvoke(New Action(AddressOf box.AcceptButton.PerformClick))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
