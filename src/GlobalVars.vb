''' <summary>
''' Holds the program's shared state as public module fields, so every form and routine reads and
''' writes the same values without passing them as arguments. The board is kept in two 31-by-31
''' grids of SpaceRecord. Word, definition and match lists are large fixed arrays sized here, and
''' fonts and character sets are created once. Loop counters and scratch strings such as I, J, S and
''' String1 are shared as well, so two routines that use the same one overwrite each other's value,
''' and a value held in one cannot be relied on after calling another routine that also uses it.
''' </summary>
Module GlobalVars

    Public VerCross As Boolean
    Public HorCross As Boolean
    Public strNum1 As String
    Public strNum2 As String
    Public Dir As String
    Public StartupDir As String
    Public XN1 As Integer
    Public YN1 As Integer

    Public XN2 As Integer
    Public YN2 As Integer

    Public GroupN As Integer
    Public StartN As Integer
    Public EndN As Integer
    Public QuizN As Integer
    Public ClueN As Integer
    Public INum As Integer
    Public I4 As Integer
    Public NRight As Integer
    Public RR As Integer
    Public CC As Integer
    Public RRprev As Integer
    Public CCprev As Integer

    Public J2 As Integer

    Public CI As Integer
    Public RI As Integer

    Public ShowErrors As Boolean
    Public PuzzleSolved As Boolean
    Public BlackResult As Boolean
    Public NDefWords As Integer
    Public NWords As Integer
    Public II As Integer
    Public CurrWord As Integer
    Public Rcurr As Integer
    Public Ccurr As Integer
    Public Rfirst As Integer
    Public Cfirst As Integer
    Public Rlast As Integer
    Public Clast As Integer
    Public DX As Integer
    Public DY As Integer
    Public TimeUp As Boolean
    Public CWMade As Boolean
    Public CWSolve As Boolean
    Public Custom As Boolean
    Public FileIn As Boolean
    Public Saved As Boolean
    Public WordIn As Boolean
    Public DefIn As Boolean
    Public XScale As Double
    Public YScale As Double
    Public Trans As Single
    Public EndTime As Integer
    Public StartTime As Integer
    Public ElapsedTime As Integer
    Public MinWord As Integer
    Public MaxWord As Integer
    Public GraphOb1 As Graphics
    Public Rect1 As Rectangle
    Public Rect2 As Rectangle
    Public MarksIn As Boolean

    ''' <summary>
    ''' A VB array bound is the last index, not the count, so Letters(26) holds 27 integers (indices
    ''' 0 to 26) and Lets(30) holds 31 strings, all starting as Nothing.
    ''' </summary>
    Public Letters(26) As Integer
    Public Lets(30) As String

    ''' <summary>
    ''' This is a value type, so copying WordDef(i, j) into a local copies the record, and changes
    ''' must be written back through the array element itself.
    ''' </summary>
    Public Structure PrevDefsType
        Dim Word As String
        Dim Def As String
        Dim Rating As Integer
        Dim NDefs As Integer
    End Structure

    ''' <summary>
    ''' With bounds 80000 and 100 this holds 80,001 × 101 = 8,080,101 records, allocated along with
    ''' the module's other fields. At sixteen bytes or more per record, it takes well over a hundred
    ''' megabytes before any word is stored.
    ''' </summary>
    Public WordDef(80000, 100) As PrevDefsType

    ''' <summary>
    ''' GraphicsUnit.Pixel makes each size a height in pixels rather than points, so text drawn with
    ''' these fonts keeps the same pixel size at any display DPI setting.
    ''' </summary>
    Public NumFont As New Font("Microsoft Sans Serif", 20, FontStyle.Bold, GraphicsUnit.Pixel)
    Public LetFont As New Font("Microsoft Sans Serif", 36, FontStyle.Regular, GraphicsUnit.Pixel)
    Public LetFont2 As New Font("Microsoft Sans Serif", 36, FontStyle.Bold, GraphicsUnit.Pixel)
    ''' <summary>
    ''' Despite its name, Font10 is 12 pixels high.
    ''' </summary>
    Public Font10 As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

    Public TotNumWords As Integer
    Public Cnt2 As Integer
    Public MaxLength As Integer
    Public FirstIndex As Integer

    Public Structure WordArray
        Dim Word As String
        Dim Clue As String
        ''' <summary>
        ''' This NWords is a String and is separate from the module-level NWords, which is an
        ''' Integer.
        ''' </summary>
        Dim NWords As String
        Dim Used As Boolean
    End Structure
    ''' <summary>
    ''' This array has 500,001 entries, indices 0 to 500000. In every entry, Used starts False and
    ''' Word and Clue start as Nothing.
    ''' </summary>
    Public Wrds(500000) As WordArray

    Public Structure MatchRecord
        Dim Clue As String
        Dim Word As String
        Dim Num As Integer
        Dim NumW As Integer
        Dim NumC As Integer
    End Structure
    ''' <summary>
    ''' Match and MatchMade both run from 0 to 10000, so each holds 10,001 entries.
    ''' </summary>
    Public Match(10000) As MatchRecord

    Public String1ToWord As String
    Public String2ToWord As String
    Public String4 As String
    Public Sep As String

    Public Structure GerEngRec
        Dim Word As String
        Dim Clue As String
    End Structure

    Public Structure ClueRec
        Dim Hor As Boolean
        Dim Clue As String
        Dim Row As Integer
        Dim Col As Integer
    End Structure

    Public Structure Match2
        Dim NumC As Integer
        Dim NumW As Integer
    End Structure
    Public MatchMade(10000) As Match2

    Public Structure SpaceRecord
        Dim Width As String
        Dim Height As String
        Dim Num As Integer
        Dim HorClue As Boolean
        Dim VerClue As Boolean
        Dim HorWord As String
        Dim VerWord As String
        Dim HorClueS As String
        Dim VerClueS As String
        Dim HorNum As String
        Dim VerNum As String
        Dim Letter As String
    End Structure
    ''' <summary>
    ''' BD and BD2 are separate grids with indices 0 to 30 each way, 961 cells each. Because
    ''' SpaceRecord is a structure, BD2(R, C) = BD(R, C) copies the cell's fields instead of sharing
    ''' them.
    ''' </summary>
    Public BD(30, 30) As SpaceRecord
    Public BD2(30, 30) As SpaceRecord

    Public DefsName As String
    Public OldFileName As String
    Public DataName As String
    Public HelpFile As String

    ''' <summary>
    ''' dirInfo and fileInfo are shared scratch references. Help1 replaces fileInfo whenever it
    ''' checks for its help file, so whatever was held there before is lost.
    ''' </summary>
    Public dirInfo As System.IO.DirectoryInfo
    Public fileInfo As System.IO.FileInfo
    Public MyResult As Integer

    Public DirName As String
    Public DataFileName As String
    Public PuzzleName As String
    Public WordDir As String
    Public WordDirPrev As String
    Public WordArr(500) As String

    Public Match1 As MatchRecord
    Public NMatches As Integer
    Public ChIn As Boolean

    Public NumFree As Integer
    Public NumT As Integer
    Public NumNew As Integer
    Public NumOld As Integer
    Public Bool1 As Boolean
    Public Bool2 As Boolean
    Public Bool3 As Boolean
    Public Bool4 As Boolean
    Public Bool10 As Boolean
    Public Bool20 As Boolean
    Public Bool30 As Boolean
    Public Bool40 As Boolean
    Public Cancel As Boolean
    Public FileFormat As Integer
    Public Ct As Integer
    Public Rate As Integer

    Public S100 As String
    Public String1 As String
    Public String2 As String
    Public String3 As String
    Public S As String
    Public S2 As String
    Public GM As Integer
    Public GD As Integer
    Public PS As Integer
    Public Answers As Boolean

    Public VName As String
    Public FName As String

    Public Spanish As String
    Public English As String

    ''' <summary>
    ''' Marks lists the seven marked letters that also open every AlphaChars set, in the same order.
    ''' </summary>
    Public Marks As String = "ÁÉÍÓÚÑÜ"
    ''' <summary>
    ''' The sets differ only at the end: AlphaChars adds a space, AlphaCharsX has none, AlphaCharsXP
    ''' adds an asterisk and leaves out the hyphen, which GetWords drops as a word break, and
    ''' AlphaCharsPH adds both.
    ''' </summary>
    Public AlphaChars As String = "ÁÉÍÓÚÑÜABCDEFGHIJKLMNOPQRSTUVWXYZ-\/ "
    Public AlphaCharsX As String = "ÁÉÍÓÚÑÜABCDEFGHIJKLMNOPQRSTUVWXYZ-\/"
    ''' <summary>
    ''' Positions differ between the sets: "A" is at zero-based position 7 in AlphaChars, after the
    ''' seven marked letters, but at 0 in AlphaCh. A position found in one set therefore cannot be
    ''' used directly in the other.
    ''' </summary>
    Public AlphaCh As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public AlphaCharsXP As String = "ÁÉÍÓÚÑÜABCDEFGHIJKLMNOPQRSTUVWXYZ*\/"
    Public AlphaCharsPH As String = "ÁÉÍÓÚÑÜABCDEFGHIJKLMNOPQRSTUVWXYZ*-\/ "

    Public BDRecord As SpaceRecord
    Public RecNum As Long
    Public I As Integer
    Public I2 As Integer
    Public I3 As Integer
    Public I20 As Integer
    Public J As Integer
    Public K As Integer
    Public K1 As Integer
    Public K2 As Integer
    Public Choice As Integer
    Public Choice2 As Integer
    Public Choice3 As Integer

    ''' <summary>
    ''' This is a value type, so Rec1 and DualRecord are independent records, and assigning one to
    ''' the other copies its fields.
    ''' </summary>
    Public Structure ChinEngRec
        Dim Sp As String
        Dim En As String
        Dim Words As Integer
        Dim Used As Boolean
        Dim WithTo As Boolean
    End Structure

    Public Rec1 As ChinEngRec

    Public DualRecord As ChinEngRec
    Public XWordSizeHor As Integer
    Public XWordSizeVer As Integer
    Public TotalRecords As Integer

    Public MaxWordHor As Integer
    Public MaxWordVer As Integer
    Public MinWordVer As Integer
    Public MinWordHor As Integer
    Public VolumeNum As Integer
    Public PuzzleNum As Integer
    Public R As Integer
    Public C As Integer
    Public R1 As Integer
    Public C1 As Integer
    Public R0 As Integer
    Public C0 As Integer
    Public RB As Integer
    Public CB As Integer
    Public Strng As String
    Public Strng2 As String
    Public Str1 As String

    Public FileName As String
    Public FileName1 As String
    Public FileName2 As String
    Public FileName3 As String
    Public Code As Integer
    Public Index As Integer
    Public Cnt As Integer
    Public WordLength As Integer
    Public WL As Integer
    Public TotSpaces As Integer
    Public NumSpaces As Integer
    Public NumWords As Integer
    Public FilledSpaces As Integer
    Public NotFit As Boolean
    Public NoVerFit As Boolean
    Public NoHorFit As Boolean
    Public AnyFit As Boolean
    Public GerEng As Boolean
    Public Fit As Boolean
    Public Bool As Boolean
    Public AvLen As Double
    Public Percent As Double

    Public Word As String
    Public Clue As String
    Public Ch As String
    Public Line1 As String
    Public Line2 As String
    Public Line3 As String
    Public Line4 As String
    Public L1 As Integer
    Public L2 As Integer
    Public LetIn As Boolean

    Public FitHor2 As Boolean
    Public FitVer2 As Boolean
    Public WordsLoaded As Boolean

    Public STot As String
    Public S1 As String
    Public D10 As Integer

End Module
