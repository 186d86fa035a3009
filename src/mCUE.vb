' Shared helpers for a CUE-sheet tool: global settings and report state, enums for CUE elements
' and operation results, text clean-up routines, file and folder renaming, and the cover-settings
' dialog. CorrectName chains ReplaceNoANSISymbols, an illegal-character regex, WordsReplacements
' and CYR2LAT, and these read Props.UserSet, so Props must be assigned before any of them runs.
' The rename and move functions catch file-system errors and return them as sFileReport or
' sFolderReport values, with a code and a message. CasingText and CorrectPunctuationMarks hand
' each regex match to a private evaluator that rebuilds the matched text.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Module mCUE
    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned; CorrectName, WordsReplacements,
    ''' ReplaceNoANSISymbols and CoverForm all dereference it.
    ''' </summary>
    Public Props As MyProps
    ''' <summary>
    ''' Being a structure, its Track list starts as Nothing and must be created before items are
    ''' added.
    ''' </summary>
    Public Report As sReport

    Public Enum TypeOfRip
        unknow
        image
        tracks
        [virtual]
    End Enum
    Public Enum sExtType
        asIt
        wav
        correct
    End Enum

    Public Enum ElType
        UnKnowElem = -1
        Genre = 0
        Year = 1
        Title = 2
        Comment = 3
        Performer = 4
        DiscID = 5
        File = 6
        Track = 7
        Catalog = 8
        SONGWRITER = 9
        COMPOSER = 10
        ARRANGER = 11
        MESSAGE = 12
        ISRC = 13
        [REM] = 14
        INDEX00 = 15
        INDEX01 = 16
        PREGAP = 17
        POSTGAP = 18
        FLAGS = 19
    End Enum

    ''' <summary>
    ''' isOK is -1, so a freshly initialised sFolderReport, whose Code is 0, reads as RootDir rather
    ''' than as success.
    ''' </summary>
    Public Enum FolderReport
        RootDir = 0
        DstExists = 1
        isOK = -1
        isError = 2
        NoFind = 3
    End Enum

    ''' <summary>
    ''' isError is 0, so an sFileReport whose Code was never set reads as isError; RenameFile relies
    ''' on this when it exits from its Catch.
    ''' </summary>
    Public Enum FileReport
        isOK = -1
        isError = 0
        NoSelect = 1
        NoFind = 2
        NoCreate = 3
        Created = 4
        Renamed = 5
        Preview = 6
        Copy = 7
        Update = 8
        NoInCUE = 9
    End Enum

#Region "Type Structures"
    Public Structure sFileReport
        Dim Msg As String
        Dim Code As FileReport
    End Structure
    Public Structure sFolderReport
        Dim Msg As String
        Dim Code As FolderReport
    End Structure
    Public Structure sReport

        Dim Folder As sFolderReport
        Dim LOG As sFileReport
        Dim WavCUE As sFileReport
        Dim Img As sFileReport
        Dim CUE As sFileReport
        Dim CDT As sFileReport
        Dim Track As List(Of sFileReport)
    End Structure
    Public Structure sTOCTitle
        Dim Performer As String
        Dim Title As String
    End Structure
#End Region

#Region "CUE Types"

    Public NEWCUE As New CUEer
    Public MyFreeDB As New cFreeDB
    Public TOC As New List(Of mEACLog.sTOC)

    Public TOCTitle As sTOCTitle
    Public myAppPref As New AppPref

    Public Structure FILEstr
        Dim srcFullLine As String
        Dim NameOnly As String
        Dim srcName As String
        Dim dstName As String
        Dim dstFullLine As String
        Dim ExtFromCUE As String
        Dim Ending As String
        Dim ExtFromFILE As String
    End Structure

    ''' <summary>
    ''' Pairs one CUE line's text with the element kind it was classified as.
    ''' </summary>
    Public Structure CUEString
        Dim Value As String
        Dim Type As ElType
    End Structure

    Public Structure CUETrack
        Dim items As List(Of CUEString)
    End Structure


#End Region

#Region " Number Formats "
    ''' <summary>
    ''' Because text is ByRef, the caller's variable is changed as well as returned. Values with
    ''' more digits than the format are never cut: "1234" under xxx stays "1234". Casings not listed
    ''' here are only trimmed of spaces.
    ''' </summary>
    Public Function NumFormat(ByRef text As String, _
        ByVal Casing As UserSet.NumberFormat) As String
        'strip any leading or trailing spaces
        text = text.Trim(" "c)
        'create the new string
        Select Case Casing
            Case UserSet.NumberFormat.x
                ' An all-zero value such as "000" trims to "" and is restored to "0".
                text = text.TrimStart("0"c)
                If text = "" Then text = "0"
            Case UserSet.NumberFormat.xx
                ' Example: " 007" becomes "7" after trimming, then PadLeft gives "07"; an empty
                ' string becomes "00".
                text = text.TrimStart("0"c)
                text = text.PadLeft(2, "0"c)
            Case UserSet.NumberFormat.xxx
                text = text.TrimStart("0"c)
                text = text.PadLeft(3, "0"c)
        End Select
        'return the result
        Return text
    End Function
#End Region

#Region " Text Casing "
    ''' <summary>
    ''' text is ByRef, so the caller's variable also receives the new casing.
    ''' </summary>
    Public Function CasingText(ByRef text As String, _
    ByVal Casing As UserSet.TextCasing) As String
        Select Case Casing
            Case UserSet.TextCasing.lower
                text = text.ToLower()
            Case UserSet.TextCasing.UPPER
                text = text.ToUpper()
                'Test case for the Proper and Sentence casings
            Case UserSet.TextCasing.Sentece
                ' With Multiline, "^.*" matches each line (an empty line gives an empty match), so
                ' each line's first cased letter is raised and the rest lowered: "hello WORLD"
                ' becomes "Hello world".
                Dim pattern As String = "^.*"
                Dim evaluator As MatchEvaluator = New MatchEvaluator(AddressOf CapText)
                Dim reg As Regex
                reg = New Regex(pattern, RegexOptions.Multiline)
                text = reg.Replace(text, evaluator)
            Case UserSet.TextCasing.Proper
                ' Each run of word characters and apostrophes is cased on its own, so "o'NEIL the
                ' GREAT" becomes "O'neil The Great".
                Dim pattern As String = "[\w']+"
                Dim evaluator As MatchEvaluator = New MatchEvaluator(AddressOf CapText)
                Dim reg As New Regex(pattern)
                text = reg.Replace(text, evaluator)
        End Select
        'return the result
        Return text
    End Function
#End Region

#Region " Correct Punctuation Marks "
    ''' <summary>
    ''' Spaces around most marks are rewritten by the evaluator, and afterwards each line is
    ''' trimmed, so spacing comes out the same however the source was typed.
    ''' </summary>
    Public Function CorrectPunctuationMarks(ByVal srcString As String) As String
        ' A comma or period between digits, as in "2.0" or "1,000", is part of a number.
        Dim pattern As String = _
        "([\W]+|)((?<!\d)[,.]|[,.](?!\d)|\?|!|\(|\)|\-|\+)([\W]+|)"
        Dim evaluator As MatchEvaluator = _
        New MatchEvaluator(AddressOf CapCorrectPunctuationMarks)
        Dim reg As Regex
        reg = New Regex(pattern)
        ' Example: "Song(live)" gives " (" for the bracket and ") " for the closing one, so the
        ' result is "Song (live) ", and the trim below leaves "Song (live)".
        srcString = reg.Replace(srcString, evaluator)
        Dim pattern1 As String = "^([\s]+)|([\s]+)$"
        ' Multiline makes ^ and $ apply to each line, removing the trailing space the evaluator
        ' adds after a mark at the end of a line.
        Return Regex.Replace(srcString, pattern1, "", RegexOptions.Multiline)
    End Function
    ''' <summary>
    ''' The match may include surrounding non-word characters; after trimming spaces, "-" and "+"
    ''' are joined to both neighbours, "(" gets a space before it, and any other mark gets one
    ''' after: " , " becomes ", ".
    ''' </summary>
    Public Function CapCorrectPunctuationMarks(ByVal m As Match) As String
        Dim NewString As String = m.ToString.Trim(" "c)
        Select Case NewString
            Case " ", "-", "+" : Return NewString
            Case "(" : Return " " & NewString
            Case Else : Return NewString & " "
        End Select
    End Function
#End Region

#Region " Custom Functions "
    'Sentence
    Private Function Sentence(ByVal m As Match) As String
        ' Expects a non-empty match, since it reads v(0) directly.
        Dim v As String = m.ToString()
        Return Char.ToUpper(v(0)) + v.Substring(1, v.Length - 1).ToLower()
    End Function

    'Proper Case
    Private Function CapText(ByVal m As Match) As String
        ' Finds the first character whose upper and lower forms differ, uppercases everything up
        ' to and including it, and lowercases the rest. Example: "'hello" stops at index 1 and
        ' gives "'Hello"; "123abc" gives "123Abc".
        Dim v As String = m.ToString()
        Dim firstChar As Integer
        Dim lastChar As Integer
        'set the last test char
        lastChar = v.Length
        'test for zero length string
        If v.Length = 0 Then Return ""
        'start at first char
        firstChar = 0
        'loop until a cased char is located, or we hit end
        While firstChar < lastChar AndAlso _
          Char.ToLower(v(firstChar)) = Char.ToUpper(v(firstChar))
            firstChar += 1
        End While
        ' No cased character at all, as in "123": uppercasing the first character and lowercasing
        ' the rest leaves it unchanged.
        If firstChar = lastChar Then
            'no cased values, return string in sentence case
            Return Char.ToUpper(v(0)) & v.Substring(1, v.Length - 1).ToLower
        Else
            'we found a cased char, change it to uppercase
            Return v.Substring(0, firstChar + 1).ToUpper & _
                v.Substring(firstChar + 1, v.Length - firstChar - 1).ToLower
        End If
    End Function
#End Region

#Region "File System"
    ''' <summary>
    ''' Returns Renamed with a message on success; any other outcome is isError with an empty
    ''' message.
    ''' </summary>
    Public Function RenameFile(ByVal srcFileName As String, ByVal dstFileName As String) As sFileReport
        RenameFile.Msg = ""
        ' Runs of backslashes, with any spaces just before them, collapse to one backslash, so "a
        ' \\b" becomes "a\b"; a UNC path's leading "\\" stays. This keeps the case-insensitive
        ' name comparison below from failing on doubled separators.
        srcFileName = Regex.Replace(srcFileName, "(?!^)([ \\]+|)[\\]+( [ \\]+|)", "\")
        dstFileName = Regex.Replace(dstFileName, "(?!^)([ \\]+|)[\\]+( [ \\]+|)", "\")
        ' Names that differ only in letter case go through AppPref.MoveFileEx with flags 0 rather
        ' than through the shell move below.
        If srcFileName.ToLower = dstFileName.ToLower Then
            If AppPref.MoveFileEx(srcFileName, dstFileName, 0) Then
                RenameFile.Code = FileReport.isOK
            Else
                RenameFile.Code = FileReport.isError
            End If
        Else
            Try
                ' AllDialogs shows the shell's progress and confirmation dialogs; cancelling them
                ' raises an exception, which lands in the Catch. Success is then confirmed by
                ' checking that the destination exists.
                My.Computer.FileSystem.MoveFile(srcFileName, dstFileName, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs)
                If File.Exists(dstFileName) Then
                    RenameFile.Code = FileReport.isOK
                Else
                    RenameFile.Code = FileReport.isError
                End If
            Catch e As Exception
                ' Code was never set on this path, so it stays 0, which is FileReport.isError, and
                ' Msg stays empty.
                Exit Function
            End Try
        End If
        ' isOK is only an intermediate state here; callers of RenameFile see Renamed, while
        ' MoveFile keeps isOK.
        If RenameFile.Code = FileReport.isOK Then
            RenameFile.Code = FileReport.Renamed
            RenameFile.Msg = System.IO.Path.GetFileNameWithoutExtension(srcFileName) & " has been successfully renamed to " & System.IO.Path.GetFileNameWithoutExtension(dstFileName)
        End If
    End Function

    ''' <summary>
    ''' Unlike RenameFile, success here stays isOK, and a missing source gives NoFind without trying
    ''' the move.
    ''' </summary>
    Public Function MoveFile(ByVal srcFileName As String, ByVal dstFileName As String) As sFileReport
        MoveFile.Msg = ""
        If System.IO.File.Exists(srcFileName) Then
            Try
                System.IO.File.Move(srcFileName, dstFileName)
                MoveFile.Code = FileReport.isOK
            Catch err As Exception
                MoveFile.Code = FileReport.isError
                MoveFile.Msg = err.Message
            End Try
        Else
            MoveFile.Code = FileReport.NoFind
        End If
    End Function

    ''' <summary>
    ''' Values below 10 are a settings index (0 to 6); 7 to 9 and negatives fall back to the system
    ''' default. Values of 10 or more are passed straight to Encoding.GetEncoding as a code page
    ''' number.
    ''' </summary>
    Public Function getEncoding(ByVal EncodingIn As Integer) As Encoding
        If EncodingIn < 10 Then
            Select Case EncodingIn
                Case 0
                    Return System.Text.Encoding.Default
                Case 1
                    Return System.Text.Encoding.UTF8
                Case 3
                    Return Encoding.GetEncoding(1251)
                Case 4
                    Return Encoding.GetEncoding(1252)
                Case 5
                    Return Encoding.GetEncoding(28591)
                Case 6
                    Return Encoding.GetEncoding(20866)
                ' Index 2 is UTF-8 without a byte order mark, while index 1 uses Encoding.UTF8,
                ' which writes one.
                Case 2
                    Return New UTF8Encoding(False)
                Case Else
                    Return System.Text.Encoding.Default
            End Select
        End If
        ' An unknown code page number makes GetEncoding throw; nothing here catches it.
        Return Encoding.GetEncoding(EncodingIn)
    End Function


    ''' <summary>
    ''' An existing destination is acceptable only when it matches the source ignoring case, which
    ''' makes the call a case-only rename; any other existing destination gives DstExists without
    ''' touching the disk.
    ''' </summary>
    Public Function RenameFolder(ByVal srcFolder As String, ByVal dstFolder As String) As sFolderReport
        Dim tmpFolder As String
        If System.IO.Directory.Exists(dstFolder) Then
            If String.Compare(srcFolder, dstFolder, True) = 0 Then
                ' The case-only rename takes two moves through "<dst>tmp". If the second move
                ' fails, the folder is left under the temporary name and that move's report is
                ' returned.
                tmpFolder = dstFolder & "tmp"
                RenameFolder = MoveFolder(srcFolder, tmpFolder)
                If RenameFolder.Code = FolderReport.isOK Then
                    RenameFolder = MoveFolder(tmpFolder, dstFolder)
                End If
            Else
                ' The message is taken from NEWCUE.Summary.dstFolder, not from the dstFolder
                ' argument.
                RenameFolder.Msg = NEWCUE.Summary.dstFolder
                RenameFolder.Code = FolderReport.DstExists
            End If
        Else
            RenameFolder = MoveFolder(srcFolder, dstFolder)
        End If
        If RenameFolder.Code = FolderReport.isOK Then
            RenameFolder.Msg = System.IO.Path.GetFileName(srcFolder) & " has been successfully renamed to " & System.IO.Path.GetFileName(dstFolder)
        End If
    End Function

    ''' <summary>
    ''' A missing source gives NoFind without attempting the move; errors from Directory.Move come
    ''' back as isError with the exception message.
    ''' </summary>
    Public Function MoveFolder(ByVal srcFolder As String, ByVal dstFolder As String) As sFolderReport
        MoveFolder = New sFolderReport
        If System.IO.Directory.Exists(srcFolder) Then
            Try
                System.IO.Directory.Move(srcFolder, dstFolder)
                MoveFolder.Code = FolderReport.isOK
            Catch e As Exception
                MoveFolder.Code = FolderReport.isError
                MoveFolder.Msg = e.Message
            End Try
        Else
            MoveFolder.Code = FolderReport.NoFind
        End If
    End Function
#End Region

#Region "String Replacement"

    Private tmpWordsReplacements As UserSet.sReplacement
    ''' <summary>
    ''' Trims the text, collapses whitespace runs to single spaces, then moves the last word to the
    ''' front. A single word has no space, so LastIndexOf gives -1 and the text is returned
    ''' unchanged.
    ''' </summary>
    Public Function ChangeInText(ByVal str As String) As String
        str = str.Trim(" "c)
        str = Regex.Replace(str, "\s+", " ")
        'ReadFile.GetText - обрезание пробелов и замена нескольких пробелов на один
        Dim I As Integer = str.LastIndexOf(" ")
        If I > 0 Then
            ' Example: "Ludwig van Beethoven" has its last space at index 10, giving "Beethoven
            ' Ludwig van".
            str = str.Substring(I + 1) & " " & str.Substring(0, I)
        End If
        Return str
    End Function
    ''' <summary>
    ''' Types 0 and 2 turn paired marks into « and »; types 1 and 3 turn marks back into two
    ''' apostrophes; 4 and 5 wrap the whole text. Any other type returns "".
    ''' </summary>
    Public Function quotes(ByVal srcText As String, ByVal type As Integer) As String
        quotes = ""
        Select Case type
            Case 0
                ' A doubled apostrophe counts as opening at the start of a line or after a space
                ' or "(", and as closing before the line end, a space, ")", "," or ".". Example:
                ' "''Hi'' there" becomes "«Hi» there". The opening rule runs first, so a pair
                ' between two spaces becomes «.
                Dim OpenLeft As String = "(^| |\()('')"
                Dim CloseRight As String = "('')($| |\)|,|\.)"
                quotes = Regex.Replace(srcText, OpenLeft, "$1«", RegexOptions.Multiline)
                quotes = Regex.Replace(quotes, CloseRight, "»$2", RegexOptions.Multiline)
            Case 1
                ' Both guillemets become the same two apostrophes, so type 0 followed by type 1
                ' gives back the original text.
                Dim Open_Close As String = "(«|»)"
                quotes = Regex.Replace(srcText, Open_Close, "''", RegexOptions.Multiline)
            Case 2
                Dim OpenLeft As String = "(^| |\()("")"
                Dim CloseRight As String = "("")($| |\)|,|\.)"
                quotes = Regex.Replace(srcText, OpenLeft, "$1«", RegexOptions.Multiline)
                quotes = Regex.Replace(quotes, CloseRight, "»$2", RegexOptions.Multiline)
            Case 3
                Dim Open_Close As String = """"
                quotes = Regex.Replace(srcText, Open_Close, "''", RegexOptions.Multiline)
            Case 4
                ' Wraps the text as-is without checking for quotes already present.
                quotes = "«" & srcText & "»"
            Case 5
                quotes = "''" & srcText & "''"
        End Select
    End Function

    ''' <summary>
    ''' Characters the output encoding can't hold are replaced first, so a replacement symbol that
    ''' is itself illegal in names is caught by the next step. User word replacements and,
    ''' optionally, transliteration follow.
    ''' </summary>
    Public Function CorrectName(ByVal srcName As String, ByVal ReplaceSymbol As String, ByVal isFolder As Boolean) As String
        Dim Pattern As String
        Dim Root As String
        If isFolder Then
            'Windows Filename Rules for Folders/Дирректории - Windows
            'https://learn.microsoft.com/en-us/windows/win32/fileio/filename-conventions
            Pattern = "[/|<>?*""]"
            ' Folders keep "\" as a separator and keep the colon of the path root; every other
            ' colon is replaced.
            CorrectName = ReplaceNoANSISymbols(srcName)
            CorrectName = Regex.Replace(CorrectName, Pattern, ReplaceSymbol)
            ' Backslashes are trimmed before the rooted test, so a path beginning with "\" alone
            ' counts as not rooted and all of its colons are replaced. Example: with "_" as the
            ' symbol, "C:\Music\A:B" keeps the root "C:\" and becomes "C:\Music\A_B".
            If IO.Path.IsPathRooted(CorrectName.Trim("\")) Then
                Root = System.IO.Path.GetPathRoot(CorrectName)
                CorrectName = Root & Regex.Replace(CorrectName.Substring(Root.Length), ":", ReplaceSymbol)
            Else
                CorrectName = Regex.Replace(CorrectName, ":", ReplaceSymbol)
            End If
        Else
            ' File names may contain no separator at all, so "\" and ":" are replaced along with
            ' the other illegal characters.
            Pattern = "[/\\<>:?*|""]"
            srcName = ReplaceNoANSISymbols(srcName)
            CorrectName = Regex.Replace(srcName, Pattern, ReplaceSymbol)
        End If
        CorrectName = WordsReplacements(CorrectName)
        ' Either transliteration option applies it, and it runs last, so it also sees text added
        ' by word replacements.
        If Props.UserSet.Transliterate.All Or Props.UserSet.Transliterate.NameOnly Then
            CorrectName = CYR2LAT(CorrectName)
        End If
    End Function

    ''' <summary>
    ''' Transliterates Cyrillic to Latin using paired tables, where the same index in CYR and LAT
    ''' gives the Latin form. Ь and Ъ map to "".
    ''' </summary>
    Public Function CYR2LAT(ByVal sCYR As String) As String
        Dim CYR(63) As String 'Массив для полного соответствия русских букв латинским
        Dim LAT(63) As String
        CYR(0) = "а" : CYR(1) = "б" : CYR(2) = "в" : CYR(3) = "г" : CYR(4) = "д" : CYR(5) = "е" : CYR(6) = "ж" : CYR(7) = "з"
        CYR(8) = "и" : CYR(9) = "й" : CYR(10) = "к" : CYR(11) = "л" : CYR(12) = "м" : CYR(13) = "н" : CYR(14) = "о" : CYR(15) = "п"
        CYR(16) = "р" : CYR(17) = "с" : CYR(18) = "т" : CYR(19) = "у" : CYR(20) = "ф" : CYR(21) = "х" : CYR(22) = "ц" : CYR(23) = "ч" : CYR(24) = "ш"
        CYR(25) = "щ" : CYR(26) = "ь" : CYR(27) = "ъ" : CYR(28) = "ы" : CYR(29) = "э" : CYR(30) = "ю" : CYR(31) = "я"
        CYR(32) = "А" : CYR(33) = "Б" : CYR(34) = "В" : CYR(35) = "Г" : CYR(36) = "Д" : CYR(37) = "Е" : CYR(38) = "Ж" : CYR(39) = "З"
        CYR(40) = "И" : CYR(41) = "Й" : CYR(42) = "К" : CYR(43) = "Л" : CYR(44) = "М" : CYR(45) = "Н" : CYR(46) = "О" : CYR(47) = "П"
        CYR(48) = "Р" : CYR(49) = "С" : CYR(50) = "Т" : CYR(51) = "У" : CYR(52) = "Ф" : CYR(53) = "Х" : CYR(54) = "Ц" : CYR(55) = "Ч" : CYR(56) = "Ш"
        CYR(57) = "Щ" : CYR(58) = "Ь" : CYR(59) = "Ъ" : CYR(60) = "Ы" : CYR(61) = "Э" : CYR(62) = "Ю" : CYR(63) = "Я"

        LAT(0) = "a" : LAT(1) = "b" : LAT(2) = "v" : LAT(3) = "g" : LAT(4) = "d" : LAT(5) = "e" : LAT(6) = "zh" : LAT(7) = "z"
        LAT(8) = "i" : LAT(9) = "y" : LAT(10) = "k" : LAT(11) = "l" : LAT(12) = "m" : LAT(13) = "n" : LAT(14) = "o" : LAT(15) = "p"
        LAT(16) = "r" : LAT(17) = "s" : LAT(18) = "t" : LAT(19) = "u" : LAT(20) = "f" : LAT(21) = "kh" : LAT(22) = "ts" : LAT(23) = "ch" : LAT(24) = "sh"
        LAT(25) = "shch" : LAT(26) = "" : LAT(27) = "" : LAT(28) = "y" : LAT(29) = "e" : LAT(30) = "yu" : LAT(31) = "ya"
        LAT(32) = "A" : LAT(33) = "B" : LAT(34) = "V" : LAT(35) = "G" : LAT(36) = "D" : LAT(37) = "E" : LAT(38) = "Zh" : LAT(39) = "Z"
        LAT(40) = "I" : LAT(41) = "Y" : LAT(42) = "K" : LAT(43) = "L" : LAT(44) = "M" : LAT(45) = "N" : LAT(46) = "O" : LAT(47) = "P"
        LAT(48) = "R" : LAT(49) = "S" : LAT(50) = "T" : LAT(51) = "U" : LAT(52) = "F" : LAT(53) = "Kh" : LAT(54) = "Ts" : LAT(55) = "Ch" : LAT(56) = "Sh"
        LAT(57) = "Shch" : LAT(58) = "" : LAT(59) = "" : LAT(60) = "Y" : LAT(61) = "E" : LAT(62) = "Yu" : LAT(63) = "Ya"
        ''Заменяем в строке русские буквы на латинские
        Dim I As Integer = UBound(CYR)  'получаем количество русских букв
        CYR2LAT = sCYR                  'задаём входное Русское слово / строку как то, что подлежит замене до первой замены

        ' замена "ё" на "е"
        CYR2LAT = Replace(CYR2LAT, "Ё", "Е")
        CYR2LAT = Replace(CYR2LAT, "ё", "е")

        ' Е at the start of a word, or after a vowel or a soft or hard sign, becomes "ye" before
        ' the table runs; other Е later become plain "e". Example: "ель" gives "yel" after the
        ' table maps л and drops ь.
        CYR2LAT = ReReplace(CYR2LAT, "(^|[^А-Яа-я])Е", "$1Ye") 'исправление ошибки - транслитерация буквосочетания Е в начале слова или не после русской буквы
        CYR2LAT = ReReplace(CYR2LAT, "(^|[^А-Яа-я])е", "$1ye") 'исправление ошибки - транслитерация буквосочетания Еначале слова или не после русской буквы
        CYR2LAT = ReReplace(CYR2LAT, "([аяоёыиэеуюъьАЯОЁЫИЭЕУЮЪЬ])е", "$1ye")
        CYR2LAT = ReReplace(CYR2LAT, "([аяоёыиэеуюъьАЯОЁЫИЭЕУЮЪЬ])Е", "$1Ye")

        ' замена букв
        For J As Integer = 0 To I
            ' Replace is case-sensitive, so lowercase indexes 0 to 31 and uppercase 32 to 63 each
            ' match only their own case. The multi-letter outputs are Latin, so later table
            ' entries can't match them again.
            CYR2LAT = Replace(CYR2LAT, CYR(J), LAT(J))
        Next

    End Function

    ''' <summary>
    ''' VBScript.RegExp is created through COM on every call; Global = True replaces every match,
    ''' and "$1" in ReplaceWith refers to the first group.
    ''' </summary>
    Public Function ReReplace(ByVal ReplaceIn As String, ByVal ReplaceWhat As String, _
                              ByVal ReplaceWith As String, Optional ByVal IgnoreCase As Boolean = False) As String
        ' VBScript.RegExp is late-bound through COM.
        Dim Replacer As Object : Replacer = CreateObject("vbscript.regexp")
        Replacer.IgnoreCase = IgnoreCase
        Replacer.Pattern = ReplaceWhat
        Replacer.Global = True
        ReReplace = Replacer.Replace(ReplaceIn, ReplaceWith)
    End Function

    ''' <summary>
    ''' Rules apply in list order, each to the output of the previous one; inactive rules and rules
    ''' with an empty Before are skipped, and an After of Nothing counts as "".
    ''' </summary>
    Public Function WordsReplacements(ByVal srcName As String) As String
        WordsReplacements = srcName
        For Each tmpReplacement As UserSet.sReplacement In Props.UserSet.WordsReplacements
            If tmpReplacement.Active AndAlso tmpReplacement.Before <> "" Then
                If tmpReplacement.After Is Nothing Then
                    tmpReplacement.After = ""
                End If
                If tmpReplacement.IgnoreCase Then
                    ' A one-character pair ignoring case is done as two plain replacements: ё to е
                    ' also turns Ё into Е.
                    If tmpReplacement.Before.Length = 1 AndAlso tmpReplacement.After.Length = 1 Then
                        WordsReplacements = WordsReplacements.Replace( _
                            tmpReplacement.Before.ToLower, tmpReplacement.After.ToLower)
                        WordsReplacements = WordsReplacements.Replace( _
                            tmpReplacement.Before.ToUpper, tmpReplacement.After.ToUpper)
                    Else
                        ' Here Before is a regular-expression pattern, so its metacharacters are
                        ' live, and "$" in After is a substitution.
                        Dim rgx As New Regex(tmpReplacement.Before, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                        WordsReplacements = rgx.Replace(WordsReplacements, tmpReplacement.After)
                    End If
                Else
                    ' Case-sensitive literal replacement with no regex meaning.
                    WordsReplacements = WordsReplacements.Replace( _
                        tmpReplacement.Before, tmpReplacement.After)
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Each character is round-tripped through the target encoding, and one that comes back as "?"
    ''' could not be encoded, so it is swapped for ReplaceNoANSISymbol.
    ''' </summary>
    Public Function ReplaceNoANSISymbols(ByVal s As String) As String
        ' Indexes 1 and 2 are UTF-8, which can hold any character, so the filtering is skipped
        ' for them unless it is forced.
        If Props.UserSet.ReplaceNoANSISymbols Or (Props.UserSet.EncodingOut <> 1 And Props.UserSet.EncodingOut <> 2) Then
            Dim c As Char
            Dim ResultStr As New StringBuilder
            Dim FromEncoding As Encoding = Encoding.UTF8
            Dim ToEncoding As Encoding
            If Props.UserSet.ReplaceNoANSISymbols Then
                ' The ANSI code page itself, since Encoding.Default is UTF-8 under Mono.
                ToEncoding = Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
            Else
                'ToNonUnicodeEncoding
                ToEncoding = getEncoding(Props.UserSet.EncodingOut)
            End If
            For I As Integer = 0 To s.Length - 1
                c = s(I)
                ' A literal "?" in the input is copied unchanged so that it is not taken for a
                ' failed conversion.
                If c <> "?" Then
                    c = ToEncoding.GetString(Encoding.Convert(FromEncoding, ToEncoding, FromEncoding.GetBytes(s(I))))
                    If c = "?" Then c = Props.UserSet.ReplaceNoANSISymbol
                End If
                ResultStr.Append(c)
            Next
            Return ResultStr.ToString
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' Replacement runs left to right, so "...." becomes "…." and six periods give two ellipses.
    ''' </summary>
    Public Function ThreeDotsToEllipsis(ByVal str As String) As String
        Return str.Replace("...", "…")
    End Function

    Public Function EllipsisToThreeDots(ByVal str As String) As String
        Return str.Replace("…", "...")
    End Function


#End Region

    ''' <summary>
    ''' Loads the cover settings into the dialog and writes them back only when it closes with OK;
    ''' cancelling leaves Props.UserSet unchanged.
    ''' </summary>
    Public Sub CoverForm()
        Dim f As New frmCover
        f.tbCoverName.Text = Props.UserSet.CoverFileName
        f.tbCoverWidth.Text = Props.UserSet.CoverWidth
        f.tbCoverHeight.Text = Props.UserSet.CoverHeight
        f.cbPreview.Checked = Props.UserSet.CoverPreview
        f.cbRenamingCover.Checked = Props.UserSet.RenamingCover
        f.cbCopySrcFile.Checked = Props.UserSet.CopySourceFile
        ' The checkbox means "top folder only"; unchecked maps back to AllDirectories when the
        ' dialog is saved.
        f.cbCoverSearchOption.Checked = Props.UserSet.CoverSearchOption = SearchOption.TopDirectoryOnly
        Select Case Props.UserSet.CoverFormat
            Case mImage.ePictureFormat.tif
                f.rbTIF.Checked = True
            Case mImage.ePictureFormat.png
                f.rbPNG.Checked = True
            Case mImage.ePictureFormat.jpg
                f.rbJPG.Checked = True
            Case mImage.ePictureFormat.gif
                f.rbGIF.Checked = True
            Case mImage.ePictureFormat.bmp
                f.rbBMP.Checked = True
            ' Any format not listed, including AsIs, selects the As-Is option.
            Case Else
                f.rbAsIs.Checked = True
        End Select
        ' Width and height are copied from the text boxes as typed.
        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Props.UserSet.CoverFileName = f.tbCoverName.Text
            Props.UserSet.CoverWidth = f.tbCoverWidth.Text
            Props.UserSet.CoverHeight = f.tbCoverHeight.Text
            Props.UserSet.CoverPreview = f.cbPreview.Checked
            Props.UserSet.RenamingCover = f.cbRenamingCover.Checked
            Props.UserSet.CopySourceFile = f.cbCopySrcFile.Checked
            If f.cbCoverSearchOption.Checked Then
                Props.UserSet.CoverSearchOption = SearchOption.TopDirectoryOnly
            Else
                Props.UserSet.CoverSearchOption = SearchOption.AllDirectories
            End If
            If f.rbJPG.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.jpg
            ElseIf f.rbPNG.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.png
            ElseIf f.rbGIF.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.gif
            ElseIf f.rbBMP.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.bmp
            ElseIf f.rbTIF.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.tif
            ElseIf f.rbAsIs.Checked Then
                Props.UserSet.CoverFormat = mImage.ePictureFormat.AsIs
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its values have been read.
        f.Dispose()
    End Sub

End Module
