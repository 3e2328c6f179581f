<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WriteClues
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPrevClues = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.butQuit = New System.Windows.Forms.Button
        Me.butPrev = New System.Windows.Forms.Button
        Me.butNext = New System.Windows.Forms.Button
        Me.lblWord = New System.Windows.Forms.Label
        Me.txtClue = New System.Windows.Forms.TextBox
        Me.txtLong = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Clue:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(134, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Word:"
        '
        'txtPrevClues
        '
        Me.txtPrevClues.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPrevClues.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevClues.Location = New System.Drawing.Point(12, 44)
        Me.txtPrevClues.Multiline = True
        Me.txtPrevClues.Name = "txtPrevClues"
        Me.txtPrevClues.ReadOnly = True
        Me.txtPrevClues.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrevClues.Size = New System.Drawing.Size(655, 77)
        Me.txtPrevClues.TabIndex = 57
        Me.txtPrevClues.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(572, 14)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(72, 24)
        Me.lblStatus.TabIndex = 56
        Me.lblStatus.Text = "0 of 36"
        '
        'butQuit
        '
        Me.butQuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butQuit.Location = New System.Drawing.Point(504, 181)
        Me.butQuit.Name = "butQuit"
        Me.butQuit.Size = New System.Drawing.Size(163, 29)
        Me.butQuit.TabIndex = 55
        Me.butQuit.TabStop = False
        Me.butQuit.Text = "Save / Quit"
        Me.butQuit.UseVisualStyleBackColor = True
        '
        'butPrev
        '
        Me.butPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrev.Location = New System.Drawing.Point(227, 181)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.Size = New System.Drawing.Size(163, 29)
        Me.butPrev.TabIndex = 54
        Me.butPrev.Text = "Previous Word"
        Me.butPrev.UseVisualStyleBackColor = True
        '
        'butNext
        '
        Me.butNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNext.Location = New System.Drawing.Point(58, 181)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(163, 29)
        Me.butNext.TabIndex = 53
        Me.butNext.Text = "Next Word"
        Me.butNext.UseVisualStyleBackColor = True
        '
        'lblWord
        '
        Me.lblWord.AutoSize = True
        Me.lblWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWord.Location = New System.Drawing.Point(12, 22)
        Me.lblWord.Name = "lblWord"
        Me.lblWord.Size = New System.Drawing.Size(116, 16)
        Me.lblWord.TabIndex = 52
        Me.lblWord.Text = "Previous Clues:"
        '
        'txtClue
        '
        Me.txtClue.BackColor = System.Drawing.Color.White
        Me.txtClue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClue.Location = New System.Drawing.Point(58, 127)
        Me.txtClue.Multiline = True
        Me.txtClue.Name = "txtClue"
        Me.txtClue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtClue.Size = New System.Drawing.Size(609, 48)
        Me.txtClue.TabIndex = 51
        '
        'txtLong
        '
        Me.txtLong.BackColor = System.Drawing.Color.White
        Me.txtLong.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLong.Location = New System.Drawing.Point(189, 10)
        Me.txtLong.Name = "txtLong"
        Me.txtLong.ReadOnly = True
        Me.txtLong.Size = New System.Drawing.Size(377, 26)
        Me.txtLong.TabIndex = 50
        Me.txtLong.TabStop = False
        '
        'WriteClues
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 221)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrevClues)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.butQuit)
        Me.Controls.Add(Me.butPrev)
        Me.Controls.Add(Me.butNext)
        Me.Controls.Add(Me.lblWord)
        Me.Controls.Add(Me.txtClue)
        Me.Controls.Add(Me.txtLong)
        Me.Name = "WriteClues"
        Me.Text = "Write Clues"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrevClues As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents butQuit As System.Windows.Forms.Button
    Friend WithEvents butPrev As System.Windows.Forms.Button
    Friend WithEvents butNext As System.Windows.Forms.Button
    Friend WithEvents lblWord As System.Windows.Forms.Label
    Friend WithEvents txtClue As System.Windows.Forms.TextBox
    Friend WithEvents txtLong As System.Windows.Forms.TextBox
End Class
