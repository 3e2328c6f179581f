<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Format1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radFormat7 = New System.Windows.Forms.RadioButton
        Me.txtSeparator = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.radFormat6 = New System.Windows.Forms.RadioButton
        Me.radFormat5 = New System.Windows.Forms.RadioButton
        Me.radFormat4 = New System.Windows.Forms.RadioButton
        Me.radFormat3 = New System.Windows.Forms.RadioButton
        Me.radFormat2 = New System.Windows.Forms.RadioButton
        Me.radFormat1 = New System.Windows.Forms.RadioButton
        Me.butOK = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.txtPreview = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radFormat7)
        Me.GroupBox1.Controls.Add(Me.txtSeparator)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.radFormat6)
        Me.GroupBox1.Controls.Add(Me.radFormat5)
        Me.GroupBox1.Controls.Add(Me.radFormat4)
        Me.GroupBox1.Controls.Add(Me.radFormat3)
        Me.GroupBox1.Controls.Add(Me.radFormat2)
        Me.GroupBox1.Controls.Add(Me.radFormat1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(13, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 331)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select File Format (Escoja el Formato de Fichero)"
        '
        'radFormat7
        '
        Me.radFormat7.AutoSize = True
        Me.radFormat7.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat7.ForeColor = System.Drawing.Color.Black
        Me.radFormat7.Location = New System.Drawing.Point(246, 261)
        Me.radFormat7.Name = "radFormat7"
        Me.radFormat7.Size = New System.Drawing.Size(116, 58)
        Me.radFormat7.TabIndex = 8
        Me.radFormat7.Text = "FORMAT 7:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word2]"
        Me.ToolTip1.SetToolTip(Me.radFormat7, "[Palabra1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Palabra2]")
        Me.radFormat7.UseVisualStyleBackColor = True
        '
        'txtSeparator
        '
        Me.txtSeparator.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeparator.Location = New System.Drawing.Point(357, 222)
        Me.txtSeparator.Name = "txtSeparator"
        Me.txtSeparator.Size = New System.Drawing.Size(58, 26)
        Me.txtSeparator.TabIndex = 7
        Me.txtSeparator.Text = ";"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(243, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Separator:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Seperador")
        '
        'radFormat6
        '
        Me.radFormat6.AutoSize = True
        Me.radFormat6.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat6.ForeColor = System.Drawing.Color.Black
        Me.radFormat6.Location = New System.Drawing.Point(246, 153)
        Me.radFormat6.Name = "radFormat6"
        Me.radFormat6.Size = New System.Drawing.Size(326, 58)
        Me.radFormat6.TabIndex = 5
        Me.radFormat6.Text = "FORMAT 6:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue1/Word1] ; [Word1/Clue1] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue2/Word2] ; [Word2/Clue2]"
        Me.ToolTip1.SetToolTip(Me.radFormat6, "[Indicación1/Palabra1] ; [Palabra1/Indicación1] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicación2/Palabra2] ; [Palabra2/Indica" & _
                "ción2] ")
        Me.radFormat6.UseVisualStyleBackColor = True
        '
        'radFormat5
        '
        Me.radFormat5.AutoSize = True
        Me.radFormat5.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat5.ForeColor = System.Drawing.Color.Black
        Me.radFormat5.Location = New System.Drawing.Point(246, 89)
        Me.radFormat5.Name = "radFormat5"
        Me.radFormat5.Size = New System.Drawing.Size(206, 58)
        Me.radFormat5.TabIndex = 4
        Me.radFormat5.Text = "FORMAT 5:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue1] ; [Word1] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue2] ; [Word2]"
        Me.ToolTip1.SetToolTip(Me.radFormat5, "[Indicación1] ; [Palabra1] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicación2] ; [Palabra2]")
        Me.radFormat5.UseVisualStyleBackColor = True
        '
        'radFormat4
        '
        Me.radFormat4.AutoSize = True
        Me.radFormat4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat4.ForeColor = System.Drawing.Color.Black
        Me.radFormat4.Location = New System.Drawing.Point(246, 25)
        Me.radFormat4.Name = "radFormat4"
        Me.radFormat4.Size = New System.Drawing.Size(196, 58)
        Me.radFormat4.TabIndex = 3
        Me.radFormat4.Text = "FORMAT 4:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word1] ; [Clue1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word2] ; [Clue2]"
        Me.ToolTip1.SetToolTip(Me.radFormat4, "[Palabra1] ; [Indicación1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Palabra2] ; [Indicación2]")
        Me.radFormat4.UseVisualStyleBackColor = True
        '
        'radFormat3
        '
        Me.radFormat3.AutoSize = True
        Me.radFormat3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat3.ForeColor = System.Drawing.Color.Black
        Me.radFormat3.Location = New System.Drawing.Point(6, 225)
        Me.radFormat3.Name = "radFormat3"
        Me.radFormat3.Size = New System.Drawing.Size(156, 94)
        Me.radFormat3.TabIndex = 2
        Me.radFormat3.Text = "FORMAT 3:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue1/Word1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word1/Clue1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue2/Word2]" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word2/Clue2]"
        Me.ToolTip1.SetToolTip(Me.radFormat3, "[Indicación1/Palabra1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Palabra1/Indicación1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicación2/Palabra2]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[P" & _
                "alabra2/Indicación2]")
        Me.radFormat3.UseVisualStyleBackColor = True
        '
        'radFormat2
        '
        Me.radFormat2.AutoSize = True
        Me.radFormat2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat2.ForeColor = System.Drawing.Color.Black
        Me.radFormat2.Location = New System.Drawing.Point(6, 125)
        Me.radFormat2.Name = "radFormat2"
        Me.radFormat2.Size = New System.Drawing.Size(116, 94)
        Me.radFormat2.TabIndex = 1
        Me.radFormat2.Text = "FORMAT 2:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue2]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word2]"
        Me.ToolTip1.SetToolTip(Me.radFormat2, "[Indicación1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Palabra1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicación2]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[" & _
                "Palabra2]")
        Me.radFormat2.UseVisualStyleBackColor = True
        '
        'radFormat1
        '
        Me.radFormat1.AutoSize = True
        Me.radFormat1.Checked = True
        Me.radFormat1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFormat1.ForeColor = System.Drawing.Color.Green
        Me.radFormat1.Location = New System.Drawing.Point(6, 25)
        Me.radFormat1.Name = "radFormat1"
        Me.radFormat1.Size = New System.Drawing.Size(116, 94)
        Me.radFormat1.TabIndex = 0
        Me.radFormat1.TabStop = True
        Me.radFormat1.Text = "FORMAT 1:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Word2]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Clue2]"
        Me.ToolTip1.SetToolTip(Me.radFormat1, "[Palabra1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicación1]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Palabra2]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Indicac" & _
                "ión2]")
        Me.radFormat1.UseVisualStyleBackColor = True
        '
        'butOK
        '
        Me.butOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOK.Location = New System.Drawing.Point(510, 496)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(113, 30)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.butOK, "Sí")
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(391, 496)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(113, 30)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.butCancel, "Anular")
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'txtPreview
        '
        Me.txtPreview.BackColor = System.Drawing.Color.White
        Me.txtPreview.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreview.Location = New System.Drawing.Point(13, 49)
        Me.txtPreview.Multiline = True
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ReadOnly = True
        Me.txtPreview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPreview.Size = New System.Drawing.Size(610, 104)
        Me.txtPreview.TabIndex = 3
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFileName.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(13, 12)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFileName.Size = New System.Drawing.Size(610, 24)
        Me.txtFileName.TabIndex = 4
        '
        'Format1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 535)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.txtPreview)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximumSize = New System.Drawing.Size(651, 571)
        Me.MinimumSize = New System.Drawing.Size(651, 571)
        Me.Name = "Format1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Format (Formato de Fichero)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radFormat3 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat6 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat5 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat4 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSeparator As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents radFormat7 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPreview As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
End Class
