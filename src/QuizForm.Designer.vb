<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuizForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtClue = New System.Windows.Forms.TextBox()
        Me.txtWords = New System.Windows.Forms.TextBox()
        Me.txtNum = New System.Windows.Forms.TextBox()
        Me.butQuit = New System.Windows.Forms.Button()
        Me.butPrev = New System.Windows.Forms.Button()
        Me.butNext = New System.Windows.Forms.Button()
        Me.txtOldNum = New System.Windows.Forms.TextBox()
        Me.butNextClue = New System.Windows.Forms.Button()
        Me.butPrevClue = New System.Windows.Forms.Button()
        Me.butAnswers = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtClue
        '
        Me.txtClue.BackColor = System.Drawing.Color.White
        Me.txtClue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClue.Location = New System.Drawing.Point(12, 12)
        Me.txtClue.Multiline = True
        Me.txtClue.Name = "txtClue"
        Me.txtClue.ReadOnly = True
        Me.txtClue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtClue.Size = New System.Drawing.Size(540, 52)
        Me.txtClue.TabIndex = 0
        Me.txtClue.TabStop = False
        '
        'txtWords
        '
        Me.txtWords.BackColor = System.Drawing.Color.White
        Me.txtWords.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWords.Location = New System.Drawing.Point(12, 70)
        Me.txtWords.Multiline = True
        Me.txtWords.Name = "txtWords"
        Me.txtWords.ReadOnly = True
        Me.txtWords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWords.Size = New System.Drawing.Size(722, 398)
        Me.txtWords.TabIndex = 1
        Me.txtWords.TabStop = False
        '
        'txtNum
        '
        Me.txtNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNum.Location = New System.Drawing.Point(558, 12)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(85, 47)
        Me.txtNum.TabIndex = 2
        '
        'butQuit
        '
        Me.butQuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butQuit.Location = New System.Drawing.Point(609, 474)
        Me.butQuit.Name = "butQuit"
        Me.butQuit.Size = New System.Drawing.Size(125, 33)
        Me.butQuit.TabIndex = 3
        Me.butQuit.Text = "Quit"
        Me.butQuit.UseVisualStyleBackColor = True
        '
        'butPrev
        '
        Me.butPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrev.Location = New System.Drawing.Point(503, 474)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.Size = New System.Drawing.Size(100, 33)
        Me.butPrev.TabIndex = 4
        Me.butPrev.Text = "Prev Group"
        Me.butPrev.UseVisualStyleBackColor = True
        '
        'butNext
        '
        Me.butNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNext.Location = New System.Drawing.Point(397, 474)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(100, 33)
        Me.butNext.TabIndex = 5
        Me.butNext.Text = "Next Group"
        Me.butNext.UseVisualStyleBackColor = True
        '
        'txtOldNum
        '
        Me.txtOldNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldNum.Location = New System.Drawing.Point(649, 12)
        Me.txtOldNum.Name = "txtOldNum"
        Me.txtOldNum.Size = New System.Drawing.Size(85, 47)
        Me.txtOldNum.TabIndex = 6
        '
        'butNextClue
        '
        Me.butNextClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNextClue.Location = New System.Drawing.Point(12, 474)
        Me.butNextClue.Name = "butNextClue"
        Me.butNextClue.Size = New System.Drawing.Size(100, 33)
        Me.butNextClue.TabIndex = 8
        Me.butNextClue.Text = "Next Clue"
        Me.butNextClue.UseVisualStyleBackColor = True
        '
        'butPrevClue
        '
        Me.butPrevClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrevClue.Location = New System.Drawing.Point(118, 474)
        Me.butPrevClue.Name = "butPrevClue"
        Me.butPrevClue.Size = New System.Drawing.Size(100, 33)
        Me.butPrevClue.TabIndex = 7
        Me.butPrevClue.Text = "Prev Clue"
        Me.butPrevClue.UseVisualStyleBackColor = True
        '
        'butAnswers
        '
        Me.butAnswers.Enabled = False
        Me.butAnswers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAnswers.Location = New System.Drawing.Point(224, 474)
        Me.butAnswers.Name = "butAnswers"
        Me.butAnswers.Size = New System.Drawing.Size(167, 33)
        Me.butAnswers.TabIndex = 9
        Me.butAnswers.Text = "Show Answers"
        Me.butAnswers.UseVisualStyleBackColor = True
        '
        'QuizForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 525)
        Me.Controls.Add(Me.butAnswers)
        Me.Controls.Add(Me.butNextClue)
        Me.Controls.Add(Me.butPrevClue)
        Me.Controls.Add(Me.txtOldNum)
        Me.Controls.Add(Me.butNext)
        Me.Controls.Add(Me.butPrev)
        Me.Controls.Add(Me.butQuit)
        Me.Controls.Add(Me.txtNum)
        Me.Controls.Add(Me.txtWords)
        Me.Controls.Add(Me.txtClue)
        Me.Name = "QuizForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quizzes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtClue As System.Windows.Forms.TextBox
    Friend WithEvents txtWords As System.Windows.Forms.TextBox
    Friend WithEvents txtNum As System.Windows.Forms.TextBox
    Friend WithEvents butQuit As System.Windows.Forms.Button
    Friend WithEvents butPrev As System.Windows.Forms.Button
    Friend WithEvents butNext As System.Windows.Forms.Button
    Friend WithEvents txtOldNum As System.Windows.Forms.TextBox
    Friend WithEvents butNextClue As System.Windows.Forms.Button
    Friend WithEvents butPrevClue As System.Windows.Forms.Button
    Friend WithEvents butAnswers As System.Windows.Forms.Button
End Class
