<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents picGrid As System.Windows.Forms.PictureBox
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents RadMinimum As System.Windows.Forms.RadioButton
    Friend WithEvents RadCustom As System.Windows.Forms.RadioButton
    Friend WithEvents GBoxSize As System.Windows.Forms.GroupBox
    Friend WithEvents LblRows As System.Windows.Forms.Label
    Friend WithEvents LblCols As System.Windows.Forms.Label
    Friend WithEvents txtRows As System.Windows.Forms.TextBox
    Friend WithEvents txtCols As System.Windows.Forms.TextBox
    Friend WithEvents LblPercent As System.Windows.Forms.Label
    Friend WithEvents LblPerNum As System.Windows.Forms.Label
    Friend WithEvents txtWords As System.Windows.Forms.TextBox
    Friend WithEvents txtClues As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblWords As System.Windows.Forms.Label
    Friend WithEvents lblPlaced As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuCreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolLoadText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolSaveCreation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolPaper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMaxTime As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMinWord As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMaxWord As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radHideWords As System.Windows.Forms.RadioButton
    Friend WithEvents radShowWords As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butRedraw As System.Windows.Forms.Button
    Friend WithEvents ToolPaperQuiz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolLoadPuzzle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolSavePuzzle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents item0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents item15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents item14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents item13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents item12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolErrors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerSolve As System.Windows.Forms.Timer
    Friend WithEvents butQuit As System.Windows.Forms.Button
    Friend WithEvents itemNewPuzzle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itemSavedPuzzle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllLettersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerDraw123 As System.Windows.Forms.Timer
    Friend WithEvents butReset As System.Windows.Forms.Button
    Friend WithEvents butPlaceWords As System.Windows.Forms.Button
    Friend WithEvents toolExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMissed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReviewMissed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Item34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerMC As System.Windows.Forms.Timer
    Friend WithEvents toolEditClues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolMake13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkQuizToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
