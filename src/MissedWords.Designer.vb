<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MissedWords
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
        Me.txtMissed = New System.Windows.Forms.TextBox
        Me.butOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtMissed
        '
        Me.txtMissed.BackColor = System.Drawing.Color.White
        Me.txtMissed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMissed.Location = New System.Drawing.Point(12, 12)
        Me.txtMissed.Multiline = True
        Me.txtMissed.Name = "txtMissed"
        Me.txtMissed.ReadOnly = True
        Me.txtMissed.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMissed.Size = New System.Drawing.Size(393, 382)
        Me.txtMissed.TabIndex = 0
        Me.txtMissed.Text = "Word; Clue"
        '
        'butOK
        '
        Me.butOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butOK.Location = New System.Drawing.Point(285, 405)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(120, 33)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'MissedWords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 447)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.txtMissed)
        Me.MaximumSize = New System.Drawing.Size(433, 483)
        Me.MinimumSize = New System.Drawing.Size(433, 483)
        Me.Name = "MissedWords"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Missed Words"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMissed As System.Windows.Forms.TextBox
    Friend WithEvents butOK As System.Windows.Forms.Button
End Class
