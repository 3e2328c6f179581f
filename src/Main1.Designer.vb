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

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picGrid = New System.Windows.Forms.PictureBox
        Me.TxtFile = New System.Windows.Forms.TextBox
        Me.RadMinimum = New System.Windows.Forms.RadioButton
        Me.RadCustom = New System.Windows.Forms.RadioButton
        Me.GBoxSize = New System.Windows.Forms.GroupBox
        Me.LblRows = New System.Windows.Forms.Label
        Me.LblCols = New System.Windows.Forms.Label
        Me.txtRows = New System.Windows.Forms.TextBox
        Me.txtCols = New System.Windows.Forms.TextBox
        Me.LblPercent = New System.Windows.Forms.Label
        Me.LblPerNum = New System.Windows.Forms.Label
        Me.txtWords = New System.Windows.Forms.TextBox
        Me.txtClues = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblWords = New System.Windows.Forms.Label
        Me.lblPlaced = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuCreate = New System.Windows.Forms.ToolStripMenuItem
        Me.toolLoadText = New System.Windows.Forms.ToolStripMenuItem
        Me.toolSaveCreation = New System.Windows.Forms.ToolStripMenuItem
        Me.toolEditClues = New System.Windows.Forms.ToolStripMenuItem
        Me.toolPaper = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolPaperQuiz = New System.Windows.Forms.ToolStripMenuItem
        Me.toolMake13 = New System.Windows.Forms.ToolStripMenuItem
        Me.toolExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuWork = New System.Windows.Forms.ToolStripMenuItem
        Me.toolLoadPuzzle = New System.Windows.Forms.ToolStripMenuItem
        Me.itemNewPuzzle = New System.Windows.Forms.ToolStripMenuItem
        Me.itemSavedPuzzle = New System.Windows.Forms.ToolStripMenuItem
        Me.toolSavePuzzle = New System.Windows.Forms.ToolStripMenuItem
        Me.toolReset = New System.Windows.Forms.ToolStripMenuItem
        Me.item0 = New System.Windows.Forms.ToolStripMenuItem
        Me.item15 = New System.Windows.Forms.ToolStripMenuItem
        Me.item14 = New System.Windows.Forms.ToolStripMenuItem
        Me.item13 = New System.Windows.Forms.ToolStripMenuItem
        Me.item12 = New System.Windows.Forms.ToolStripMenuItem
        Me.AllLettersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Item34 = New System.Windows.Forms.ToolStripMenuItem
        Me.Item23 = New System.Windows.Forms.ToolStripMenuItem
        Me.toolErrors = New System.Windows.Forms.ToolStripMenuItem
        Me.toolClose = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveMissed = New System.Windows.Forms.ToolStripMenuItem
        Me.ReviewMissed = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkQuizToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtIter = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMaxTime = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMinWord = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMaxWord = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.radHideWords = New System.Windows.Forms.RadioButton
        Me.radShowWords = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butRedraw = New System.Windows.Forms.Button
        Me.TimerSolve = New System.Windows.Forms.Timer(Me.components)
        Me.butQuit = New System.Windows.Forms.Button
        Me.TimerDraw123 = New System.Windows.Forms.Timer(Me.components)
        Me.butReset = New System.Windows.Forms.Button
        Me.butPlaceWords = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerMC = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBoxSize.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picGrid
        '
        Me.picGrid.BackColor = System.Drawing.Color.White
        Me.picGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGrid.Location = New System.Drawing.Point(12, 65)
        Me.picGrid.Name = "picGrid"
        Me.picGrid.Size = New System.Drawing.Size(450, 450)
        Me.picGrid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGrid.TabIndex = 0
        Me.picGrid.TabStop = False
        '
        'TxtFile
        '
        Me.TxtFile.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFile.Location = New System.Drawing.Point(12, 37)
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.Size = New System.Drawing.Size(758, 22)
        Me.TxtFile.TabIndex = 2
        Me.TxtFile.TabStop = False
        '
        'RadMinimum
        '
        Me.RadMinimum.AutoSize = True
        Me.RadMinimum.Checked = True
        Me.RadMinimum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadMinimum.Location = New System.Drawing.Point(6, 19)
        Me.RadMinimum.Name = "RadMinimum"
        Me.RadMinimum.Size = New System.Drawing.Size(175, 36)
        Me.RadMinimum.TabIndex = 15
        Me.RadMinimum.TabStop = True
        Me.RadMinimum.Text = "Fixed Number of Words" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Minimum Crossword Size"
        Me.ToolTip1.SetToolTip(Me.RadMinimum, "Número de Palabras Fijo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tamaño del Crucigrama Mínimo")
        Me.RadMinimum.UseVisualStyleBackColor = True
        '
        'RadCustom
        '
        Me.RadCustom.AutoSize = True
        Me.RadCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadCustom.Location = New System.Drawing.Point(6, 61)
        Me.RadCustom.Name = "RadCustom"
        Me.RadCustom.Size = New System.Drawing.Size(159, 36)
        Me.RadCustom.TabIndex = 16
        Me.RadCustom.Text = "Max Number of Words" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fixed Crossword Size"
        Me.RadCustom.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.RadCustom, "Tamaño de Crucigrama Fijo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Número de Palabras Máximo")
        Me.RadCustom.UseVisualStyleBackColor = True
        '
        'GBoxSize
        '
        Me.GBoxSize.Controls.Add(Me.RadCustom)
        Me.GBoxSize.Controls.Add(Me.RadMinimum)
        Me.GBoxSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBoxSize.Location = New System.Drawing.Point(468, 65)
        Me.GBoxSize.Name = "GBoxSize"
        Me.GBoxSize.Size = New System.Drawing.Size(183, 110)
        Me.GBoxSize.TabIndex = 17
        Me.GBoxSize.TabStop = False
        Me.GBoxSize.Text = "Crossword Type"
        Me.ToolTip1.SetToolTip(Me.GBoxSize, "Clase de Crucigrama")
        '
        'LblRows
        '
        Me.LblRows.AutoSize = True
        Me.LblRows.Enabled = False
        Me.LblRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRows.Location = New System.Drawing.Point(663, 110)
        Me.LblRows.Name = "LblRows"
        Me.LblRows.Size = New System.Drawing.Size(50, 16)
        Me.LblRows.TabIndex = 18
        Me.LblRows.Text = "Rows:"
        Me.ToolTip1.SetToolTip(Me.LblRows, "Filas")
        '
        'LblCols
        '
        Me.LblCols.AutoSize = True
        Me.LblCols.Enabled = False
        Me.LblCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCols.Location = New System.Drawing.Point(667, 140)
        Me.LblCols.Name = "LblCols"
        Me.LblCols.Size = New System.Drawing.Size(43, 16)
        Me.LblCols.TabIndex = 19
        Me.LblCols.Text = "Cols:"
        Me.ToolTip1.SetToolTip(Me.LblCols, "Columnas")
        '
        'txtRows
        '
        Me.txtRows.Enabled = False
        Me.txtRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRows.Location = New System.Drawing.Point(719, 105)
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(51, 24)
        Me.txtRows.TabIndex = 20
        Me.txtRows.Text = "20"
        '
        'txtCols
        '
        Me.txtCols.Enabled = False
        Me.txtCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCols.Location = New System.Drawing.Point(719, 135)
        Me.txtCols.Name = "txtCols"
        Me.txtCols.Size = New System.Drawing.Size(51, 24)
        Me.txtCols.TabIndex = 21
        Me.txtCols.Text = "20"
        '
        'LblPercent
        '
        Me.LblPercent.AutoSize = True
        Me.LblPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPercent.Location = New System.Drawing.Point(471, 203)
        Me.LblPercent.Name = "LblPercent"
        Me.LblPercent.Size = New System.Drawing.Size(61, 32)
        Me.LblPercent.TabIndex = 22
        Me.LblPercent.Text = "Percent" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Full:"
        Me.ToolTip1.SetToolTip(Me.LblPercent, "Por Ciento Lleno")
        '
        'LblPerNum
        '
        Me.LblPerNum.AutoSize = True
        Me.LblPerNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPerNum.Location = New System.Drawing.Point(538, 210)
        Me.LblPerNum.Name = "LblPerNum"
        Me.LblPerNum.Size = New System.Drawing.Size(25, 25)
        Me.LblPerNum.TabIndex = 23
        Me.LblPerNum.Text = "0"
        Me.ToolTip1.SetToolTip(Me.LblPerNum, "Por Ciento Lleno")
        '
        'txtWords
        '
        Me.txtWords.AcceptsTab = True
        Me.txtWords.BackColor = System.Drawing.Color.White
        Me.txtWords.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWords.Location = New System.Drawing.Point(468, 493)
        Me.txtWords.Name = "txtWords"
        Me.txtWords.Size = New System.Drawing.Size(143, 22)
        Me.txtWords.TabIndex = 25
        Me.txtWords.TabStop = False
        '
        'txtClues
        '
        Me.txtClues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtClues.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClues.Location = New System.Drawing.Point(468, 428)
        Me.txtClues.Multiline = True
        Me.txtClues.Name = "txtClues"
        Me.txtClues.ReadOnly = True
        Me.txtClues.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtClues.Size = New System.Drawing.Size(302, 57)
        Me.txtClues.TabIndex = 24
        Me.txtClues.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtClues, "Indicación")
        '
        'Timer1
        '
        Me.Timer1.Interval = 220
        '
        'lblWords
        '
        Me.lblWords.AutoSize = True
        Me.lblWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWords.Location = New System.Drawing.Point(471, 244)
        Me.lblWords.Name = "lblWords"
        Me.lblWords.Size = New System.Drawing.Size(61, 32)
        Me.lblWords.TabIndex = 29
        Me.lblWords.Text = "Words" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Placed:"
        Me.ToolTip1.SetToolTip(Me.lblWords, "Palabras Puestas")
        '
        'lblPlaced
        '
        Me.lblPlaced.AutoSize = True
        Me.lblPlaced.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaced.Location = New System.Drawing.Point(538, 251)
        Me.lblPlaced.Name = "lblPlaced"
        Me.lblPlaced.Size = New System.Drawing.Size(25, 25)
        Me.lblPlaced.TabIndex = 30
        Me.lblPlaced.Text = "0"
        Me.ToolTip1.SetToolTip(Me.lblPlaced, "Palabras Puestas")
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.Location = New System.Drawing.Point(538, 328)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(25, 25)
        Me.lblSize.TabIndex = 32
        Me.lblSize.Text = "0"
        Me.ToolTip1.SetToolTip(Me.lblSize, "Tamaño")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(471, 331)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Size:"
        Me.ToolTip1.SetToolTip(Me.Label2, "Tamaño")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCreate, Me.MenuWork, Me.menuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(782, 24)
        Me.MenuStrip1.TabIndex = 33
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuCreate
        '
        Me.MenuCreate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolLoadText, Me.toolSaveCreation, Me.toolEditClues, Me.toolPaper, Me.ToolPaperQuiz, Me.toolMake13, Me.toolExit})
        Me.MenuCreate.Name = "MenuCreate"
        Me.MenuCreate.Size = New System.Drawing.Size(89, 20)
        Me.MenuCreate.Text = "Create Puzzle"
        Me.MenuCreate.ToolTipText = "Crear Crucigrama"
        '
        'toolLoadText
        '
        Me.toolLoadText.Name = "toolLoadText"
        Me.toolLoadText.Size = New System.Drawing.Size(163, 22)
        Me.toolLoadText.Text = "Load Text File"
        Me.toolLoadText.ToolTipText = "Cargar Fichero de Texto"
        '
        'toolSaveCreation
        '
        Me.toolSaveCreation.Enabled = False
        Me.toolSaveCreation.ForeColor = System.Drawing.Color.Green
        Me.toolSaveCreation.Name = "toolSaveCreation"
        Me.toolSaveCreation.Size = New System.Drawing.Size(163, 22)
        Me.toolSaveCreation.Text = "Save Crossword"
        Me.toolSaveCreation.ToolTipText = "Archivar Crucigrama"
        '
        'toolEditClues
        '
        Me.toolEditClues.Name = "toolEditClues"
        Me.toolEditClues.Size = New System.Drawing.Size(163, 22)
        Me.toolEditClues.Text = "Edit Clues"
        Me.toolEditClues.ToolTipText = "Escribir Indicaciones"
        '
        'toolPaper
        '
        Me.toolPaper.Name = "toolPaper"
        Me.toolPaper.Size = New System.Drawing.Size(163, 22)
        Me.toolPaper.Text = "Paper Crossword"
        Me.toolPaper.ToolTipText = "Crucigrama de Papel"
        '
        'ToolPaperQuiz
        '
        Me.ToolPaperQuiz.Name = "ToolPaperQuiz"
        Me.ToolPaperQuiz.Size = New System.Drawing.Size(163, 22)
        Me.ToolPaperQuiz.Text = "Paper Quizzes"
        Me.ToolPaperQuiz.ToolTipText = "Pruebas de Papel"
        '
        'toolMake13
        '
        Me.toolMake13.Name = "toolMake13"
        Me.toolMake13.Size = New System.Drawing.Size(163, 22)
        Me.toolMake13.Text = "8 x 8 Layout"
        Me.toolMake13.ToolTipText = "Tablero de 8 x 8"
        '
        'toolExit
        '
        Me.toolExit.Name = "toolExit"
        Me.toolExit.Size = New System.Drawing.Size(163, 22)
        Me.toolExit.Text = "Exit"
        Me.toolExit.ToolTipText = "Terminar"
        '
        'MenuWork
        '
        Me.MenuWork.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolLoadPuzzle, Me.toolSavePuzzle, Me.toolReset, Me.toolErrors, Me.toolClose, Me.SaveMissed, Me.ReviewMissed, Me.WorkQuizToolStripMenuItem})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(83, 20)
        Me.MenuWork.Text = "Work Puzzle"
        Me.MenuWork.ToolTipText = "Jugar Crucigrama"
        '
        'toolLoadPuzzle
        '
        Me.toolLoadPuzzle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itemNewPuzzle, Me.itemSavedPuzzle})
        Me.toolLoadPuzzle.Name = "toolLoadPuzzle"
        Me.toolLoadPuzzle.Size = New System.Drawing.Size(188, 22)
        Me.toolLoadPuzzle.Text = "Load Puzzle"
        Me.toolLoadPuzzle.ToolTipText = "Cargar el Crucigrama"
        '
        'itemNewPuzzle
        '
        Me.itemNewPuzzle.Name = "itemNewPuzzle"
        Me.itemNewPuzzle.Size = New System.Drawing.Size(141, 22)
        Me.itemNewPuzzle.Text = "New Puzzle"
        Me.itemNewPuzzle.ToolTipText = "Crucigrama Nuevo"
        '
        'itemSavedPuzzle
        '
        Me.itemSavedPuzzle.Name = "itemSavedPuzzle"
        Me.itemSavedPuzzle.Size = New System.Drawing.Size(141, 22)
        Me.itemSavedPuzzle.Text = "Saved Puzzle"
        Me.itemSavedPuzzle.ToolTipText = "Crucigrama Archivado"
        '
        'toolSavePuzzle
        '
        Me.toolSavePuzzle.Enabled = False
        Me.toolSavePuzzle.Name = "toolSavePuzzle"
        Me.toolSavePuzzle.Size = New System.Drawing.Size(188, 22)
        Me.toolSavePuzzle.Text = "Save Puzzle"
        Me.toolSavePuzzle.ToolTipText = "Archivar el Crucigrama"
        '
        'toolReset
        '
        Me.toolReset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.item0, Me.item15, Me.item14, Me.item13, Me.item12, Me.Item23, Me.Item34, Me.AllLettersToolStripMenuItem})
        Me.toolReset.Enabled = False
        Me.toolReset.Name = "toolReset"
        Me.toolReset.Size = New System.Drawing.Size(188, 22)
        Me.toolReset.Text = "Reset Puzzle"
        Me.toolReset.ToolTipText = "Ajustar el Crucigrama"
        '
        'item0
        '
        Me.item0.Name = "item0"
        Me.item0.Size = New System.Drawing.Size(129, 22)
        Me.item0.Text = "0 Letters"
        Me.item0.ToolTipText = "0 Letras"
        '
        'item15
        '
        Me.item15.Name = "item15"
        Me.item15.Size = New System.Drawing.Size(129, 22)
        Me.item15.Text = "1/5 Letters"
        Me.item15.ToolTipText = "1/5 Letras"
        '
        'item14
        '
        Me.item14.Name = "item14"
        Me.item14.Size = New System.Drawing.Size(129, 22)
        Me.item14.Text = "1/4 Letters"
        Me.item14.ToolTipText = "1/4 Letras"
        '
        'item13
        '
        Me.item13.Name = "item13"
        Me.item13.Size = New System.Drawing.Size(129, 22)
        Me.item13.Text = "1/3 Letters"
        Me.item13.ToolTipText = "1/3 Letras"
        '
        'item12
        '
        Me.item12.Name = "item12"
        Me.item12.Size = New System.Drawing.Size(129, 22)
        Me.item12.Text = "1/2 Letters"
        Me.item12.ToolTipText = "1/2 Letras"
        '
        'AllLettersToolStripMenuItem
        '
        Me.AllLettersToolStripMenuItem.Name = "AllLettersToolStripMenuItem"
        Me.AllLettersToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AllLettersToolStripMenuItem.Text = "All Letters"
        Me.AllLettersToolStripMenuItem.ToolTipText = "Todas las Letras"
        '
        'Item34
        '
        Me.Item34.Name = "Item34"
        Me.Item34.Size = New System.Drawing.Size(129, 22)
        Me.Item34.Text = "3/4 Letters"
        Me.Item34.ToolTipText = "3/4 Letras"
        '
        'Item23
        '
        Me.Item23.Name = "Item23"
        Me.Item23.Size = New System.Drawing.Size(129, 22)
        Me.Item23.Text = "2/3 Letters"
        Me.Item23.ToolTipText = "2/3 Letras"
        '
        'toolErrors
        '
        Me.toolErrors.Enabled = False
        Me.toolErrors.Name = "toolErrors"
        Me.toolErrors.Size = New System.Drawing.Size(188, 22)
        Me.toolErrors.Text = "Show Errors"
        Me.toolErrors.ToolTipText = "Mostrar los Errores"
        '
        'toolClose
        '
        Me.toolClose.Enabled = False
        Me.toolClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.toolClose.Name = "toolClose"
        Me.toolClose.Size = New System.Drawing.Size(188, 22)
        Me.toolClose.Text = "Close Puzzle"
        Me.toolClose.ToolTipText = "Cerrar el Crucigrama"
        '
        'SaveMissed
        '
        Me.SaveMissed.Enabled = False
        Me.SaveMissed.Name = "SaveMissed"
        Me.SaveMissed.Size = New System.Drawing.Size(188, 22)
        Me.SaveMissed.Text = "Save Missed Words"
        Me.SaveMissed.ToolTipText = "Archivar Palabras Incorrectas"
        '
        'ReviewMissed
        '
        Me.ReviewMissed.Name = "ReviewMissed"
        Me.ReviewMissed.Size = New System.Drawing.Size(188, 22)
        Me.ReviewMissed.Text = "Review Missed Words"
        Me.ReviewMissed.ToolTipText = "Revisar de Palabras Incorrectas"
        '
        'WorkQuizToolStripMenuItem
        '
        Me.WorkQuizToolStripMenuItem.Name = "WorkQuizToolStripMenuItem"
        Me.WorkQuizToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.WorkQuizToolStripMenuItem.Text = "Work Quiz"
        Me.WorkQuizToolStripMenuItem.ToolTipText = "Hacer Prueba"
        '
        'menuHelp
        '
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(89, 20)
        Me.menuHelp.Text = "Help (Ayuda)"
        Me.menuHelp.ToolTipText = "Ayuda"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(538, 295)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(25, 25)
        Me.lblTotal.TabIndex = 35
        Me.lblTotal.Text = "0"
        Me.ToolTip1.SetToolTip(Me.lblTotal, "El Total de Palabras")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(471, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 32)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Words:"
        Me.ToolTip1.SetToolTip(Me.Label3, "El Total de Palabras")
        '
        'txtIter
        '
        Me.txtIter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIter.Location = New System.Drawing.Point(719, 65)
        Me.txtIter.Name = "txtIter"
        Me.txtIter.Size = New System.Drawing.Size(51, 24)
        Me.txtIter.TabIndex = 37
        Me.txtIter.Text = "50"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(663, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Loops:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Bucles")
        '
        'txtMaxTime
        '
        Me.txtMaxTime.Enabled = False
        Me.txtMaxTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTime.Location = New System.Drawing.Point(719, 181)
        Me.txtMaxTime.Name = "txtMaxTime"
        Me.txtMaxTime.Size = New System.Drawing.Size(51, 24)
        Me.txtMaxTime.TabIndex = 39
        Me.txtMaxTime.Text = "30"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(663, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 32)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Max." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Time:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label4, "Tiempo Máximo")
        '
        'txtMinWord
        '
        Me.txtMinWord.Enabled = False
        Me.txtMinWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinWord.Location = New System.Drawing.Point(719, 227)
        Me.txtMinWord.Name = "txtMinWord"
        Me.txtMinWord.Size = New System.Drawing.Size(51, 24)
        Me.txtMinWord.TabIndex = 41
        Me.txtMinWord.Tag = ""
        Me.txtMinWord.Text = "2"
        Me.ToolTip1.SetToolTip(Me.txtMinWord, "Letras Mínimas de cada Palabra")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(639, 219)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 32)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Min. Word" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Length:"
        Me.ToolTip1.SetToolTip(Me.Label5, "Letras Mínimas de cada Palabra")
        '
        'txtMaxWord
        '
        Me.txtMaxWord.Enabled = False
        Me.txtMaxWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxWord.Location = New System.Drawing.Point(719, 268)
        Me.txtMaxWord.Name = "txtMaxWord"
        Me.txtMaxWord.Size = New System.Drawing.Size(51, 24)
        Me.txtMaxWord.TabIndex = 43
        Me.txtMaxWord.Text = "30"
        Me.ToolTip1.SetToolTip(Me.txtMaxWord, "Letras Máximas de cada Palabra")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(639, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 32)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Max. Word" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Length:"
        Me.ToolTip1.SetToolTip(Me.Label6, "Letras Máximas de cada Palabra")
        '
        'radHideWords
        '
        Me.radHideWords.AutoSize = True
        Me.radHideWords.Checked = True
        Me.radHideWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radHideWords.Location = New System.Drawing.Point(6, 47)
        Me.radHideWords.Name = "radHideWords"
        Me.radHideWords.Size = New System.Drawing.Size(55, 20)
        Me.radHideWords.TabIndex = 16
        Me.radHideWords.TabStop = True
        Me.radHideWords.Text = "Hide"
        Me.radHideWords.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.radHideWords, "Esconder")
        Me.radHideWords.UseVisualStyleBackColor = True
        '
        'radShowWords
        '
        Me.radShowWords.AutoSize = True
        Me.radShowWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radShowWords.Location = New System.Drawing.Point(6, 21)
        Me.radShowWords.Name = "radShowWords"
        Me.radShowWords.Size = New System.Drawing.Size(59, 20)
        Me.radShowWords.TabIndex = 15
        Me.radShowWords.Text = "Show"
        Me.ToolTip1.SetToolTip(Me.radShowWords, "Mostrar")
        Me.radShowWords.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radHideWords)
        Me.GroupBox1.Controls.Add(Me.radShowWords)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(675, 298)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(95, 73)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Words"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Palabras")
        '
        'butRedraw
        '
        Me.butRedraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRedraw.Location = New System.Drawing.Point(468, 362)
        Me.butRedraw.Name = "butRedraw"
        Me.butRedraw.Size = New System.Drawing.Size(196, 24)
        Me.butRedraw.TabIndex = 44
        Me.butRedraw.TabStop = False
        Me.butRedraw.Text = "Redraw (Dibujar)"
        Me.ToolTip1.SetToolTip(Me.butRedraw, "Dibujar")
        Me.butRedraw.UseVisualStyleBackColor = True
        '
        'TimerSolve
        '
        Me.TimerSolve.Interval = 220
        '
        'butQuit
        '
        Me.butQuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butQuit.Location = New System.Drawing.Point(625, 491)
        Me.butQuit.Name = "butQuit"
        Me.butQuit.Size = New System.Drawing.Size(145, 24)
        Me.butQuit.TabIndex = 47
        Me.butQuit.TabStop = False
        Me.butQuit.Text = "Quit (Terminar)"
        Me.ToolTip1.SetToolTip(Me.butQuit, "Terminar")
        Me.butQuit.UseVisualStyleBackColor = True
        '
        'TimerDraw123
        '
        Me.TimerDraw123.Interval = 200
        '
        'butReset
        '
        Me.butReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butReset.Location = New System.Drawing.Point(625, 392)
        Me.butReset.Name = "butReset"
        Me.butReset.Size = New System.Drawing.Size(145, 30)
        Me.butReset.TabIndex = 48
        Me.butReset.TabStop = False
        Me.butReset.Text = "Remove Words"
        Me.ToolTip1.SetToolTip(Me.butReset, "Quitar Palabras")
        Me.butReset.UseVisualStyleBackColor = True
        '
        'butPlaceWords
        '
        Me.butPlaceWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPlaceWords.Location = New System.Drawing.Point(468, 392)
        Me.butPlaceWords.Name = "butPlaceWords"
        Me.butPlaceWords.Size = New System.Drawing.Size(145, 30)
        Me.butPlaceWords.TabIndex = 49
        Me.butPlaceWords.TabStop = False
        Me.butPlaceWords.Text = "Place Words"
        Me.ToolTip1.SetToolTip(Me.butPlaceWords, "Poner Palabras")
        Me.butPlaceWords.UseVisualStyleBackColor = True
        '
        'TimerMC
        '
        Me.TimerMC.Interval = 220
        '
        'Main1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 527)
        Me.Controls.Add(Me.butPlaceWords)
        Me.Controls.Add(Me.butReset)
        Me.Controls.Add(Me.butQuit)
        Me.Controls.Add(Me.butRedraw)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtMaxWord)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMinWord)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMaxTime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtIter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPlaced)
        Me.Controls.Add(Me.lblWords)
        Me.Controls.Add(Me.txtWords)
        Me.Controls.Add(Me.txtClues)
        Me.Controls.Add(Me.LblPerNum)
        Me.Controls.Add(Me.LblPercent)
        Me.Controls.Add(Me.txtCols)
        Me.Controls.Add(Me.txtRows)
        Me.Controls.Add(Me.LblCols)
        Me.Controls.Add(Me.LblRows)
        Me.Controls.Add(Me.GBoxSize)
        Me.Controls.Add(Me.TxtFile)
        Me.Controls.Add(Me.picGrid)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(798, 563)
        Me.MinimumSize = New System.Drawing.Size(798, 563)
        Me.Name = "Main1"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crossword Creator 2.0 (Creador de Crucigramas 2.0)"
        Me.ToolTip1.SetToolTip(Me, "Creador de Crucigramas")
        CType(Me.picGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBoxSize.ResumeLayout(False)
        Me.GBoxSize.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
