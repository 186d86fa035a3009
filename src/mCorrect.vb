Imports System.IO

''' <summary>
''' Builds the CUE text of NEWCUE and corrects a rip: renames the track or image files, the CUE,
''' the LOG, the CDTEXTFILE and the folder by the masks in UserSet, moves images and video, and
''' writes the CUE. Every step goes into mCUE.Report.
''' </summary>
Module mCorrect
    Private ImageExtensions As String() = {"jpg", "jpeg", "png", "gif", "bmp", "tif", "tiff"}
    ''' <summary>
    ''' The images and video the last correction moved, a line each.
    ''' </summary>
    Public MovedFiles As New List(Of String)

#Region "CUE text"
    ''' <summary>
    ''' The value of the first element of EType in track Num, or "" when it has none.
    ''' </summary>
    Public Function GetTag(ByVal Num As Integer, ByVal EType As mCUE.ElType) As String
        For Each item As mCUE.CUEString In NEWCUE.Tracks(Num).items
            If item.Type = EType Then Return item.Value
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The FILE lines before the first TRACK: Files holds them first, then one per FILE element
    ''' of the tracks.
    ''' </summary>
    Public Function HeaderFileCount() As Integer
        Dim n As Integer = NEWCUE.Files.Count
        For Each t As mCUE.CUETrack In NEWCUE.Tracks
            For Each item As mCUE.CUEString In t.items
                If item.Type = mCUE.ElType.File Then n -= 1
            Next
        Next
        Return Math.Max(n, 0)
    End Function

    ''' <summary>
    ''' A FILE line as it will be written: Files' dstFullLine once a correction set it, else the
    ''' line as read.
    ''' </summary>
    Private Function FileLine(ByVal index As Integer, ByVal srcLine As String) As String
        If index < NEWCUE.Files.Count AndAlso NEWCUE.Files(index).dstFullLine <> "" Then Return NEWCUE.Files(index).dstFullLine
        Return srcLine.Trim(" "c)
    End Function

    Private Function Quoted(ByVal value As String) As String
        Return """" & value & """"
    End Function

    ''' <summary>
    ''' The CUE sheet text built from NEWCUE. Empty album fields and empty songwriters are left
    ''' out.
    ''' </summary>
    Public Function GetCUEText() As String
        Dim sb As New System.Text.StringBuilder
        With NEWCUE.Title
            If .Genre <> "" Then
                If .Genre.Contains(" ") Then sb.AppendLine("REM GENRE " & Quoted(.Genre)) Else sb.AppendLine("REM GENRE " & .Genre)
            End If
            If .Year <> "" Then sb.AppendLine("REM DATE " & .Year)
            If .DiscID <> "" Then sb.AppendLine("REM DISCID " & .DiscID)
            If .Comment <> "" Then sb.AppendLine("REM COMMENT " & Quoted(.Comment))
            If .Catalog <> "" Then sb.AppendLine("CATALOG " & .Catalog)
            If .Performer <> "" Then sb.AppendLine("PERFORMER " & Quoted(.Performer))
            If .Title <> "" Then sb.AppendLine("TITLE " & Quoted(.Title))
            If .CDTEXTFILE.enable Then
                If .CDTEXTFILE.dstFile <> "" Then sb.AppendLine("CDTEXTFILE " & Quoted(.CDTEXTFILE.dstFile)) Else sb.AppendLine("CDTEXTFILE " & Quoted(.CDTEXTFILE.srcFile))
            End If
            If .items IsNot Nothing Then
                For Each item As mCUE.CUEString In .items
                    sb.AppendLine(item.Value)
                Next
            End If
        End With
        Dim fileIndex As Integer = HeaderFileCount()
        For i As Integer = 0 To fileIndex - 1
            sb.AppendLine(FileLine(i, NEWCUE.Files(i).srcFullLine))
        Next
        For Each t As mCUE.CUETrack In NEWCUE.Tracks
            For Each item As mCUE.CUEString In t.items
                Select Case item.Type
                    Case mCUE.ElType.Track : sb.AppendLine("  TRACK " & item.Value)
                    Case mCUE.ElType.Title : sb.AppendLine("    TITLE " & Quoted(item.Value))
                    Case mCUE.ElType.Performer : sb.AppendLine("    PERFORMER " & Quoted(item.Value))
                    Case mCUE.ElType.SONGWRITER
                        If item.Value <> "" Then sb.AppendLine("    SONGWRITER " & Quoted(item.Value))
                    Case mCUE.ElType.ISRC : sb.AppendLine("    ISRC " & item.Value)
                    Case mCUE.ElType.[REM] : sb.AppendLine("    REM " & item.Value)
                    Case mCUE.ElType.FLAGS : sb.AppendLine("    FLAGS " & item.Value)
                    Case mCUE.ElType.PREGAP : sb.AppendLine("    PREGAP " & item.Value)
                    Case mCUE.ElType.INDEX00 : sb.AppendLine("    INDEX 00 " & item.Value)
                    Case mCUE.ElType.INDEX01 : sb.AppendLine("    INDEX 01 " & item.Value)
                    Case mCUE.ElType.POSTGAP : sb.AppendLine("    POSTGAP " & item.Value)
                    Case mCUE.ElType.File
                        sb.AppendLine(FileLine(fileIndex, item.Value))
                        fileIndex += 1
                    Case Else : sb.AppendLine(item.Value)
                End Select
            Next
        Next
        ' CUE sheets keep Windows line ends on every system.
        Return sb.ToString.Replace(Environment.NewLine, vbCrLf)
    End Function
#End Region

#Region "Masks"
    ''' <summary>
    ''' Fills a mask with the album fields and, for Track > -1, that track's fields and number;
    ''' the track placeholders are emptied otherwise.
    ''' </summary>
    Public Function FillMask(ByVal mask As String, ByVal Track As Integer) As String
        Dim s As String = mask
        With NEWCUE.Title
            s = s.Replace("%performer%", .Performer).Replace("%title%", .Title).Replace("%year%", .Year).Replace("%genre%", .Genre)
            s = s.Replace("%diskid%", .DiscID).Replace("%comment%", .Comment).Replace("%catalog%", .Catalog)
        End With
        s = s.Replace("%format%", FormatName())
        Dim num As String = "", trackTitle As String = "", trackPerformer As String = "", songwriter As String = "", fileName As String = ""
        If Track > -1 Then
            num = GetTag(Track, mCUE.ElType.Track).Split(" "c)(0)
            trackTitle = GetTag(Track, mCUE.ElType.Title)
            trackPerformer = GetTag(Track, mCUE.ElType.Performer)
            songwriter = GetTag(Track, mCUE.ElType.SONGWRITER)
            If Track < NEWCUE.Files.Count Then fileName = NEWCUE.Files(Track).srcName
            ' %NN% and %NNN% are replaced before %N% would eat their first letters.
            s = s.Replace("%NNN%", NumFormat(num, UserSet.NumberFormat.xxx)).Replace("%NN%", NumFormat(num, UserSet.NumberFormat.xx)).Replace("%N%", NumFormat(num, UserSet.NumberFormat.x))
        Else
            s = s.Replace("%NNN%", "").Replace("%NN%", "").Replace("%N%", "")
        End If
        Return s.Replace("%tracktitle%", trackTitle).Replace("%trackperformer%", trackPerformer).Replace("%songwriter%", songwriter).Replace("%file%", fileName)
    End Function

    ''' <summary>
    ''' The format of the rip's first audio file, as its extension in capitals ("FLAC").
    ''' </summary>
    Private Function FormatName() As String
        If NEWCUE.Files.Count = 0 Then Return ""
        Return Path.GetExtension(RealFile(NEWCUE.Files(0))).TrimStart("."c).ToUpper
    End Function

    ''' <summary>
    ''' The audio file a FILE line stands for: the name as written, else its base name with any
    ''' known audio extension; "" when there is none.
    ''' </summary>
    Public Function RealFile(ByVal f As mCUE.FILEstr) As String
        Dim folder As String = NEWCUE.Summary.srcFullPath
        If f.srcName Is Nothing OrElse folder Is Nothing Then Return ""
        Dim asWritten As String = Path.Combine(folder, f.srcName & If(f.ExtFromCUE <> "", "." & f.ExtFromCUE, ""))
        If File.Exists(asWritten) Then Return asWritten
        For Each ext As String In myAppPref.extAudioFiles
            If File.Exists(Path.Combine(folder, f.srcName & "." & ext)) Then Return Path.Combine(folder, f.srcName & "." & ext)
        Next
        Return ""
    End Function
#End Region

#Region "Correct"
    ''' <summary>
    ''' Corrects the open rip and returns the path of the CUE it wrote, or "" when there was
    ''' nothing to correct.
    ''' </summary>
    Public Function CorrectRip() As String
        Report = New sReport
        If NEWCUE.Tracks.Count = 0 OrElse NEWCUE.Files.Count = 0 OrElse Not Directory.Exists(NEWCUE.Summary.srcFullPath) Then Return ""
        Report.Track = New List(Of sFileReport)
        Report.Img.Code = FileReport.NoSelect
        Report.WavCUE.Code = FileReport.NoSelect
        MovedFiles.Clear()
        Dim us As UserSet = Props.UserSet
        Dim folder As String = NEWCUE.Summary.srcFullPath
        Dim cueName As String = CorrectName(FillMask(us.CUEMask, -1), us.ReplaceSymbol, False)
        NEWCUE.Summary.srcCUEFullName = If(Path.GetExtension(NEWCUE.Summary.srcFullName).ToLower = ".cue", NEWCUE.Summary.srcFullName, "")
        NEWCUE.Summary.dstCUEFullName = Path.Combine(folder, cueName & ".cue")

        ' Audio: each track's file in a tracks rip, the one image file otherwise.
        Dim isImage As Boolean = NEWCUE.Files.Count = 1
        For i As Integer = 0 To NEWCUE.Files.Count - 1
            Dim f As mCUE.FILEstr = NEWCUE.Files(i)
            Dim src As String = RealFile(f)
            Dim dstName As String
            If isImage Then dstName = cueName Else dstName = CorrectName(FillMask(us.TrackMask, Math.Min(i, NEWCUE.Tracks.Count - 1)), us.ReplaceSymbol, False)
            Dim r As sFileReport
            If src = "" Then
                r.Code = FileReport.NoFind
                r.Msg = f.srcName
            Else
                r = RenameFile(src, Path.Combine(folder, dstName & Path.GetExtension(src)))
                If r.Code = FileReport.Renamed Then
                    Dim ext As String
                    Select Case CType(us.ExtType, mCUE.sExtType)
                        Case mCUE.sExtType.asIt : ext = f.ExtFromCUE
                        Case mCUE.sExtType.wav : ext = "wav"
                        Case Else : ext = Path.GetExtension(src).TrimStart("."c)
                    End Select
                    f.ExtFromFILE = Path.GetExtension(src).TrimStart("."c)
                    f.dstName = dstName
                    f.dstFullLine = "FILE """ & dstName & If(ext <> "", "." & ext, "") & """ " & If(f.Ending <> "", f.Ending, "WAVE")
                    NEWCUE.Files(i) = f
                End If
            End If
            If isImage Then
                NEWCUE.Summary.srcImgFullName = src
                NEWCUE.Summary.dstImgFullName = Path.Combine(folder, dstName & Path.GetExtension(src))
                Report.Img = r
            Else
                Report.Track.Add(r)
            End If
        Next

        ' The LOG named like the CUE, else the only LOG in the folder.
        Dim logs As String() = Directory.GetFiles(folder, "*.log")
        Dim srcLog As String = ""
        If NEWCUE.Summary.srcCUEFullName <> "" AndAlso File.Exists(Path.ChangeExtension(NEWCUE.Summary.srcCUEFullName, ".log")) Then
            srcLog = Path.ChangeExtension(NEWCUE.Summary.srcCUEFullName, ".log")
        ElseIf logs.Length = 1 Then
            srcLog = logs(0)
        End If
        If srcLog = "" Then
            Report.LOG.Code = FileReport.NoFind
        Else
            NEWCUE.Summary.srcLOGFullName = srcLog
            NEWCUE.Summary.dstLOGFullName = Path.Combine(folder, cueName & ".log")
            Report.LOG = RenameFile(srcLog, NEWCUE.Summary.dstLOGFullName)
        End If

        If NEWCUE.Title.CDTEXTFILE.enable Then
            Dim srcCdt As String = Path.Combine(folder, NEWCUE.Title.CDTEXTFILE.srcFile)
            If File.Exists(srcCdt) Then
                Report.CDT = RenameFile(srcCdt, Path.Combine(folder, cueName & Path.GetExtension(srcCdt)))
                If Report.CDT.Code = FileReport.Renamed Then NEWCUE.Title.CDTEXTFILE.dstFile = cueName & Path.GetExtension(srcCdt)
            Else
                Report.CDT.Code = FileReport.NoFind
            End If
        Else
            Report.CDT.Code = FileReport.NoSelect
        End If

        ' The CUE: the old one takes the new name, then the new text is written in EncodingOut.
        If NEWCUE.Summary.srcCUEFullName <> "" AndAlso File.Exists(NEWCUE.Summary.srcCUEFullName) Then
            Report.CUE = RenameFile(NEWCUE.Summary.srcCUEFullName, NEWCUE.Summary.dstCUEFullName)
        Else
            Report.CUE.Code = FileReport.Created
            Report.CUE.Msg = cueName & ".cue has been created"
        End If
        If Report.CUE.Code <> FileReport.isError Then
            Dim text As String = GetCUEText()
            If us.Transliterate.All Then text = CYR2LAT(text)
            File.WriteAllText(NEWCUE.Summary.dstCUEFullName, text, getEncoding(us.EncodingOut))
        End If

        MoveFiles(folder, us.MoveImages, us.ImagesFolder, us.ImagesAltFolders, us.ImagesSearchOption, ImageExtensions)
        MoveFiles(folder, us.MoveVideo, us.VideoFolder, us.VideoAltFolders, us.VideoSearchOption, us.VideoFormats.Split(";"c))

        ' The folder goes last, since every path above lies in it.
        Dim written As String = NEWCUE.Summary.dstCUEFullName
        If NEWCUE.Summary.isRoot Then
            Report.Folder.Code = FolderReport.RootDir
        Else
            NEWCUE.Summary.dstFolder = CorrectName(FillMask(us.FolderMask, -1), us.ReplaceSymbol, True)
            NEWCUE.Summary.dstFullPath = Path.Combine(NEWCUE.Summary.srcPath, NEWCUE.Summary.dstFolder)
            Report.Folder = RenameFolder(folder, NEWCUE.Summary.dstFullPath)
            If Report.Folder.Code = FolderReport.isOK Then written = Path.Combine(NEWCUE.Summary.dstFullPath, Path.GetFileName(written))
        End If
        us.Statistics.EditedCUE += 1
        Return written
    End Function

    ''' <summary>
    ''' With moving on, moves the files of the given extensions found in folder (and its
    ''' subfolders, as searchOption says) and in the alternative folders into folder\target.
    ''' </summary>
    Private Sub MoveFiles(ByVal folder As String, ByVal isOn As Boolean, ByVal target As String, ByVal altFolders As String, ByVal searchOption As SearchOption, ByVal extensions As String())
        If Not isOn OrElse target = "" Then Exit Sub
        Dim targetPath As String = Path.Combine(folder, target)
        Dim sources As New List(Of String)
        sources.Add(folder)
        For Each alt As String In altFolders.Split(";"c)
            If alt.Trim <> "" Then sources.Add(Path.Combine(folder, alt.Trim))
        Next
        For Each source As String In sources
            If Not Directory.Exists(source) Then Continue For
            For Each fileName As String In Directory.GetFiles(source, "*", If(source = folder, searchOption, SearchOption.AllDirectories))
                If Array.IndexOf(extensions, Path.GetExtension(fileName).TrimStart("."c).ToLower) < 0 Then Continue For
                If String.Compare(Path.GetDirectoryName(fileName), targetPath, True) = 0 Then Continue For
                Directory.CreateDirectory(targetPath)
                Dim r As sFileReport = MoveFile(fileName, Path.Combine(targetPath, Path.GetFileName(fileName)))
                If r.Code = FileReport.isOK Then
                    MovedFiles.Add(Path.GetFileName(fileName) & " has been moved to " & target)
                Else
                    MovedFiles.Add(Path.GetFileName(fileName) & ": error " & r.Msg)
                End If
            Next
        Next
    End Sub

    Private Function FileReportText(ByVal name As String, ByVal r As sFileReport) As String
        Select Case r.Code
            Case FileReport.Renamed, FileReport.Created : Return name & ": " & r.Msg
            Case FileReport.NoFind : Return name & ": not found " & r.Msg
            Case FileReport.NoSelect : Return ""
            Case Else : Return name & ": error " & r.Msg
        End Select
    End Function

    ''' <summary>
    ''' What the last correction did, a line a step.
    ''' </summary>
    Public Function ReportText() As String
        Dim lines As New List(Of String)
        If Report.Track Is Nothing Then Return "Nothing to correct"
        lines.Add(FileReportText("CUE", Report.CUE))
        lines.Add(FileReportText("LOG", Report.LOG))
        lines.Add(FileReportText("CDTEXTFILE", Report.CDT))
        lines.Add(FileReportText("Image", Report.Img))
        For i As Integer = 0 To Report.Track.Count - 1
            lines.Add(FileReportText("File " & (i + 1), Report.Track(i)))
        Next
        lines.AddRange(MovedFiles)
        Select Case Report.Folder.Code
            Case FolderReport.isOK : lines.Add(Report.Folder.Msg)
            Case FolderReport.RootDir : lines.Add("Folder: a drive's root is not renamed")
            Case FolderReport.DstExists : lines.Add("Folder: " & Report.Folder.Msg & " exists already")
            Case Else : lines.Add("Folder: error " & Report.Folder.Msg)
        End Select
        Return String.Join(vbCrLf, lines.Where(Function(l) l <> ""))
    End Function
#End Region
End Module
