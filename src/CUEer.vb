''' <summary>
''' Holds one cue sheet in memory: disc-level values in Title, source paths and rip kind in Summary,
''' FILE lines in Files and an element list per track in Tracks. ReadCUEFromFile parses an existing
''' sheet, while VirtuelCUE builds one from a TOC already loaded into mCUE.TOC or from the audio
''' files of a folder, and hands off to VirtuelNoncompliantCUE when the TOC names a file per track.
''' All three append to Files and Tracks without emptying them, so Clear is what resets them between
''' sheets, and Clear leaves Summary and Pref untouched. ParsingCUEFILESstr splits each collected
''' FILE line into name, extension and ending. Times move between code and text as
''' minutes:seconds:frames at 75 frames per second through FrameToTime, TimeToFrame and
''' PregapToFrame.
''' </summary>
Class CUEer
   ''' <summary>
   ''' Disc-level values; items keeps, whole and untrimmed, every header line that ReadCUEFromFile
   ''' matches to no known keyword.
   ''' </summary>
   Structure CUETitle
      Public Genre As String
      Public Performer As String
      Public Title As String
      Public Year As String
      Public DiscID As String
      Public Comment As String
      Public Catalog As String
      Public CDTEXTFILE As sCDTEXTFILE
      Public items As List(Of mCUE.CUEString)
   End Structure
   ''' <summary>
   ''' Filled from a CDTEXTFILE header line, where srcFile gets the unquoted name and enable turns
   ''' True; the reader and both builders first set enable to False.
   ''' </summary>
   Structure sCDTEXTFILE
      Public srcFile As String
      Public dstFile As String
      Public enable As Boolean
   End Structure
   ''' <summary>
   ''' The builders and the reader fill srcFullName, srcFullPath, srcPath, srcFolder, isRoot and
   ''' TypeOfRip; srcFolder keeps its old value when the source folder is a drive root.
   ''' </summary>
   Structure CUEFile
      Public srcFullName As String
      Public srcFolder As String
      Public srcPath As String
      Public srcFullPath As String
      Public isRoot As Boolean
      Public dstFullName As String
      Public dstFolder As String
      Public dstFileName As String
      Public dstFullPath As String
      Public srcLOGFullName As String
      Public dstLOGFullName As String
      Public srcWavCUEFullName As String
      Public dstWavCUEFullName As String
      Public srcCUEFullName As String
      Public dstCUEFullName As String
      Public srcImgFullName As String
      Public dstImgFullName As String
      Public TypeOfRip As mCUE.TypeOfRip
   End Structure
   Structure CUEPref
      Public comparison As StringComparison
      ''' <summary>
      ''' A space and a double quote; as delimiter, both characters are trimmed from each end of
      ''' keyword values, so PERFORMER "Artist" yields Artist.
      ''' </summary>
      Public delimStr As String
      Public delimiter As Char()
   End Structure
   Public Title As CUETitle
   Public Summary As CUEFile
   Public Pref As CUEPref
   Public Files As List(Of mCUE.FILEstr)
   Public Tracks As List(Of mCUE.CUETrack)
   Sub New()
      ' Ordinal ignore-case matching makes lines such as track 01 audio or Title "x" count as
      ' TRACK and TITLE.
      Pref.comparison = StringComparison.OrdinalIgnoreCase
      Pref.delimStr = " """
      Pref.delimiter = Pref.delimStr.ToCharArray
      Title.items = New List(Of mCUE.CUEString)()
      Tracks = New List(Of mCUE.CUETrack)()
      Files = New List(Of mCUE.FILEstr)()
   End Sub
   ''' <summary>
   ''' Replaces the lists and Title with new empty ones; Summary survives, including TypeOfRip,
   ''' which ReadCUEFromFile checks to choose between the file on disk and the lines it is given.
   ''' </summary>
   Sub Clear()
      Tracks = New List(Of mCUE.CUETrack)()
      Files = New List(Of mCUE.FILEstr)()
      Title = New CUETitle()
      Title.items = New List(Of mCUE.CUEString)()
   End Sub
   ''' <summary>
   ''' Builds a sheet from mCUE.TOC when each entry names its own file: one .wav per entry, in the
   ''' folder of FileName and named after the entry. A gap before any later track goes at the end of
   ''' the previous file as INDEX 00, ahead of that track's FILE line, and the first track's start
   ''' offset becomes a PREGAP. mCUE.TOC needs at least one entry, since tmpFILe(0) is read.
   ''' </summary>
   Sub VirtuelNoncompliantCUE(FileName As String)
      Dim tmpFILe As New List(Of String)()
      Dim FILE As New mCUE.FILEstr
      For i = 0 To mCUE.TOC.Count - 1
         ' Each entry supplies both a full path, used for Summary and for FILE lines inside
         ' tracks, and a FILE line in Files.
         tmpFILe.Add(IO.Path.GetDirectoryName(FileName) & "\" & mCUE.TOC(i).FileName & ".wav")
         FILE.srcFullLine = "FILE """ & mCUE.TOC(i).FileName & ".wav"" WAVE"
         Files.Add(FILE)
      Next
      Summary.srcFullName = tmpFILe(0)
      ' "C:\TempFolder\AC-Clippingred\AC-Clippingred.cwav"
      Summary.srcFullPath = IO.Path.GetDirectoryName(tmpFILe(0))
      ' "C:\TempFolder\AC-Clippingred"
      Dim PathRoot As String = IO.Path.GetPathRoot(FileName)
      ' "C:\"
      If String.Compare(Summary.srcFullPath, PathRoot, Pref.comparison) = 0 Then
         ' Reached when the audio sits directly in a drive root, e.g. C:\x.toc gives directory
         ' C:\, equal to its root C:\; srcPath is then the root itself.
         Summary.isRoot = True
         Summary.srcPath = Summary.srcFullPath
      Else
         Summary.isRoot = False
         Summary.srcPath = IO.Path.GetDirectoryName(Summary.srcFullPath)
         ' "C:\TempFolder"
         Summary.srcFolder = IO.Path.GetFileName(Summary.srcFullPath)
         ' "AC-Clippingred"
      End If
      ' One CUETrack serves every pass; each pass gives it a new items list before filling it and
      ' adding it to Tracks.
      Dim Track As New mCUE.CUETrack
      Title.CDTEXTFILE.enable = False
      Dim s As String = ""
      ' A TOC carries none of these, so they get fixed placeholders.
      Title.Genre = "Other"
      Title.Year = "----"
      Title.DiscID = ""
      Title.Comment = "CUE Corrector"
      ' s holds the disc performer, which is copied into the PERFORMER of every track below.
      s = mCUE.TOCTitle.Performer
      Title.Title = mCUE.TOCTitle.Title
      Title.Performer = s
      Title.Catalog = ""
      Dim lastTocTrack As Integer = mCUE.TOC.Count - 1
      Dim Cumulated As Integer = 0
      For j = 0 To lastTocTrack
         Track.items = New List(Of mCUE.CUEstring)()
         Dim TRAC As mCUE.CUEstring
         ' Two layouts: the first track, or any track without a gap, opens with its file and has
         ' INDEX 01 at 00:00:00; a later track with a gap gets INDEX 00 inside the previous file,
         ' then its own FILE line and INDEX 01.
         If mCUE.TOC(j).PreGapLenght = "" OrElse j = 0 Then
            ' For later tracks the FILE line comes before TRACK; the first track's file appears
            ' only in Files.
            If j <> 0 Then
               TRAC.Type = mCUE.ElType.File
               TRAC.Value = "FILE """ & IO.Path.GetFileName(tmpFILe(j)) & """ WAVE"
               Track.items.Add(TRAC)
            Else
               If mCUE.TOC(0).PreGapLenght = "" Then
               Else
                  Cumulated = PregapToFrame(mCUE.TOC(0).PreGapLenght) - mCUE.TOC(0).StartSector - 150
               End If
            End If
            TRAC.Type = mCUE.ElType.Track
            TRAC.Value = CStr(j + 1) & " AUDIO"
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.Title
            Dim str = ""
            If mCUE.TOC(j).FileName = "" Then
               str = "Unknown Title"
            Else
               str = mCUE.TOC(j).FileName
            End If
            TRAC.Value = str
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.Performer
            TRAC.Value = s
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.SONGWRITER
            TRAC.Value = ""
            Track.items.Add(TRAC)
            If j = 0 Then
               If mCUE.TOC(0).StartSector = 0 Then
               Else
                  ' The track's file starts at INDEX 01, so the audio before it is a PREGAP.
                  TRAC.Type = mCUE.ElType.PREGAP
                  ' Example: StartSector 150 gives FrameToTime(150) = 00:02:00, a two-second
                  ' PREGAP.
                  TRAC.Value = FrameToTime(mCUE.TOC(0).StartSector)
                  Track.items.Add(TRAC)
               End If
            End If
            TRAC.Type = mCUE.ElType.INDEX01
            TRAC.Value = "00:00:00"
            Track.items.Add(TRAC)
         Else
            TRAC.Type = mCUE.ElType.Track
            TRAC.Value = CStr(j + 1) & " AUDIO"
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.Title
            Dim str = ""
            If mCUE.TOC(j).FileName = "" Then
               str = "Unknown Title"
            Else
               str = mCUE.TOC(j).FileName
            End If
            TRAC.Value = str
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.Performer
            TRAC.Value = s
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.SONGWRITER
            TRAC.Value = ""
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.INDEX00
            ' Measured from the start of the previous file: Length 04:10:00 is (4*60+10)*75 =
            ' 18750 frames, a gap of 0:00:02.00 is 150 frames, so INDEX 00 = FrameToTime(18600) =
            ' 04:08:00.
            TRAC.Value = FrameToTime(TimeToFrame(mCUE.TOC(j - 1).Length) - PregapToFrame(mCUE.TOC(j).PreGapLenght))
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.File
            ' The track's own file opens after INDEX 00, so its INDEX 01 is 00:00:00 within that
            ' file.
            TRAC.Value = "FILE """ & IO.Path.GetFileName(tmpFILe(j)) & """ WAVE"
            Track.items.Add(TRAC)
            TRAC.Type = mCUE.ElType.INDEX01
            TRAC.Value = "00:00:00"
            Track.items.Add(TRAC)
         End If
         Tracks.Add(Track)
      Next
      ' Marks the sheet as virtual, which makes a later ReadCUEFromFile on this instance use the
      ' lines it is passed instead of reading FileName.
      Summary.TypeOfRip = mCUE.TypeOfRip.virtual
   End Sub
   ''' <summary>
   ''' Builds a sheet without a cue file. With isTOC, FileName is a TOC file whose tracks, already
   ''' in mCUE.TOC, all lie in one .wav of the same name; without it, FileName is a folder and each
   ''' audio file found there becomes one track starting at 00:00:00.
   ''' </summary>
   Sub VirtuelCUE(FileName As String, isTOC As Boolean)
      Dim tmpFILe As New List(Of String)()
      If isTOC Then
         ' One image beside the TOC: C:\a\disc.toc gives C:\a\disc.wav.
         tmpFILe.Add(IO.Path.GetDirectoryName(FileName) & "\" & IO.Path.GetFileNameWithoutExtension(FileName) & ".wav")
         ' A file name on the first TOC entry means one file per track, which
         ' VirtuelNoncompliantCUE builds instead.
         If mCUE.TOC(0).FileName <> "" Then
            VirtuelNoncompliantCUE(FileName)
            Exit Sub
         End If
      Else
         ' Track numbers follow this collection order: grouped by extension as listed in
         ' extAudioFiles, then by name, the order GetFiles gives on Windows (Mono gives none).
         For Each ext As String In mCUE.myAppPref.extAudioFiles
            tmpFILe.AddRange(IO.Directory.GetFiles(FileName, "*." & ext, IO.SearchOption.TopDirectoryOnly).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase))
         Next
         ' With no audio files, only TypeOfRip changes; the title and lists are left as they
         ' were.
         If tmpFILe.Count = 0 Then
            Summary.TypeOfRip = mCUE.TypeOfRip.unknow
            Exit Sub
         End If
      End If
      ' In folder mode the path comes from the first audio file, so srcFullPath is the scanned
      ' folder.
      Summary.srcFullName = tmpFILe(0)
      ' "C:\TempFolder\AC-Clippingred\AC-Clippingred.cwav"
      Summary.srcFullPath = IO.Path.GetDirectoryName(tmpFILe(0))
      ' "C:\TempFolder\AC-Clippingred"
      Dim PathRoot As String = IO.Path.GetPathRoot(FileName)
      ' "C:\"
      If String.Compare(Summary.srcFullPath, PathRoot, Pref.comparison) = 0 Then
         Summary.isRoot = True
         Summary.srcPath = Summary.srcFullPath
      Else
         Summary.isRoot = False
         Summary.srcPath = IO.Path.GetDirectoryName(Summary.srcFullPath)
         ' "C:\TempFolder"
         Summary.srcFolder = IO.Path.GetFileName(Summary.srcFullPath)
         ' "AC-Clippingred"
      End If
      Dim FILE As New mCUE.FILEstr
      Dim Track As New mCUE.CUETrack
      Title.CDTEXTFILE.enable = False
      Dim s As String = ""
      Title.Genre = "Other"
      Title.Year = "----"
      Title.DiscID = ""
      Title.Comment = "CUE Corrector"
      ' A TOC supplies the disc performer and title; a folder only gets placeholders.
      If isTOC Then
         s = mCUE.TOCTitle.Performer
         Title.Title = mCUE.TOCTitle.Title
      Else
         s = "Unknown Performer"
         Title.Title = "Unknown Title"
      End If
      Title.Performer = s
      Title.Catalog = ""
      Dim lastTocTrack As Integer = tmpFILe.Count - 1
      ' TOC mode has one file but mCUE.TOC.Count tracks, so the loop runs over TOC entries while
      ' lastFileTrack stays 0; folder mode has one track per file.
      If isTOC Then lastTocTrack = mCUE.TOC.Count - 1 Else lastTocTrack = tmpFILe.Count - 1
      Dim lastFileTrack As Integer = tmpFILe.Count - 1
      For j = 0 To lastTocTrack
         Track.items = New List(Of mCUE.CUEstring)()
         ' A FILE line goes to Files only while a file exists for j, so TOC mode adds exactly one.
         If j <= lastFileTrack Then
            FILE.srcFullLine = "FILE """ & IO.Path.GetFileName(tmpFILe(j)) & """ WAVE"
            Files.Add(FILE)
         End If
         Dim TRAC As mCUE.CUEstring
         TRAC.Type = mCUE.ElType.Track
         TRAC.Value = CStr(j + 1) & " AUDIO"
         Track.items.Add(TRAC)
         TRAC.Type = mCUE.ElType.Title
         Dim fileTitle As String
         Dim trackTitle As String
         If isTOC Then
            If mCUE.TOC(j).FileName = "" Then
               trackTitle = "Unknown Title"
            Else
               trackTitle = mCUE.TOC(j).FileName
            End If
         Else
            fileTitle = IO.Path.GetFileNameWithoutExtension(tmpFILe(j))
            ' Strips a leading run of digits and non-word characters, so 01 - Intro becomes Intro;
            ' a name made only of those, such as 1999, would come out empty and is kept whole
            ' instead.
            trackTitle = Text.RegularExpressions.Regex.Replace(fileTitle, "^([\d\W]+)", "").Trim(" "c)
            If trackTitle.Length = 0 Then trackTitle = fileTitle
         End If
         TRAC.Value = trackTitle
         Track.items.Add(TRAC)
         TRAC.Type = mCUE.ElType.Performer
         TRAC.Value = s
         Track.items.Add(TRAC)
         TRAC.Type = mCUE.ElType.SONGWRITER
         TRAC.Value = ""
         Track.items.Add(TRAC)
         ' The type is set to INDEX01 first, switched to INDEX00 only while a gap is added, and
         ' set back, so the element added after the If is always INDEX 01.
         TRAC.Type = mCUE.ElType.INDEX01
         If isTOC Then
            If j > 0 Then
               If mCUE.TOC(j).PreGapLenght = "" Then
               Else
                  TRAC.Type = mCUE.ElType.INDEX00
                  ' Positions are absolute within the single image: StartSector 18750 with a gap
                  ' of 0:00:02.00 (150 frames) gives INDEX 00 04:08:00 and INDEX 01 04:10:00. The
                  ' first track's gap is never written here.
                  TRAC.Value = FrameToTime(mCUE.TOC(j).StartSector - PregapToFrame(mCUE.TOC(j).PreGapLenght))
                  Track.items.Add(TRAC)
                  TRAC.Type = mCUE.ElType.INDEX01
               End If
            End If
            TRAC.Value = FrameToTime(mCUE.TOC(j).StartSector)
         Else
            TRAC.Value = "00:00:00"
         End If
         Track.items.Add(TRAC)
         ' The next file's FILE line goes at the end of this track, so in item order it comes
         ' before the next TRACK; the last file gets none, and neither does any track in TOC mode.
         If j = lastFileTrack Then
         Else
            If j < lastFileTrack Then
               TRAC.Type = mCUE.ElType.File
               TRAC.Value = "FILE """ & IO.Path.GetFileName(tmpFILe(j + 1)) & """ WAVE"
               Track.items.Add(TRAC)
            End If
         End If
         Tracks.Add(Track)
      Next
      Summary.TypeOfRip = mCUE.TypeOfRip.virtual
   End Sub
   ''' <summary>
   ''' Turns a frame count into mm:ss:ff at 75 frames per second, with m holding whole seconds and h
   ''' whole minutes: 18600 gives m 248, h 4 and 04:08:00. Past 99 minutes the field just widens,
   ''' e.g. 450000 gives 100:00:00.
   ''' </summary>
   Function FrameToTime(Frame As Integer) As String
      Dim m As Integer = Frame \ 75
      Dim h As Integer = m \ 60
      FrameToTime = h.ToString.PadLeft(2, "0"c) & ":" & (m - h * 60).ToString.PadLeft(2, "0"c) & ":" & (Frame - m * 75).ToString.PadLeft(2, "0"c)
   End Function
   ''' <summary>
   ''' Reads hours, minutes, seconds and frames split on colons or dots: 0:00:02.10 gives
   ''' (0+0+2)*75+10 = 160 frames. An empty string gives 0, while fewer than four parts or a
   ''' non-numeric part throws.
   ''' </summary>
   Function PregapToFrame(Time As String) As Integer
      If Time = "" Then Return 0
      Dim timeParts As String() = Time.Split(New Char() {":"c, "."c})
      Return (CInt(timeParts(0)) * 3600 + CInt(timeParts(1)) * 60 + CInt(timeParts(2))) * 75 + CInt(timeParts(3))
   End Function
   ''' <summary>
   ''' Reads mm:ss:ff, so 04:10:00 gives (4*60+10)*75 = 18750; with no empty check, an empty string
   ''' throws in CInt.
   ''' </summary>
   Function TimeToFrame(Time As String) As Integer
      Dim timeParts As String() = Time.Split(New Char() {":"c, "."c})
      Return (CInt(timeParts(0)) * 60 + CInt(timeParts(1))) * 75 + CInt(timeParts(2))
   End Function
   ''' <summary>
   ''' Parses a cue sheet line by line, doing nothing unless FileName exists, even when the lines
   ''' come from CUEContent. CUEContent replaces the file only when Summary.TypeOfRip is already
   ''' virtual. Lines before the first TRACK fill Title and Files, later ones become elements of the
   ''' open track, and a track missing TITLE, PERFORMER or SONGWRITER has them filled in before it
   ''' is added. Title fields the sheet lacks keep whatever Title already held.
   ''' </summary>
   Public Sub ReadCUEFromFile(FileName As String, CUEContent As String())
      If IO.File.Exists(FileName) Then
         Summary.srcFullName = FileName
         ' "C:\TempFolder\AC-Clippingred\AC-Clippingred.cwav"
         Summary.srcFullPath = IO.Path.GetDirectoryName(FileName)
         ' "C:\TempFolder\AC-Clippingred"
         Dim PathRoot As String = IO.Path.GetPathRoot(FileName)
         ' "C:\"
         If String.Compare(Summary.srcFullPath, PathRoot, Pref.comparison) = 0 Then
            Summary.isRoot = True
            Summary.srcPath = Summary.srcFullPath
         Else
            Summary.isRoot = False
            Summary.srcPath = IO.Path.GetDirectoryName(Summary.srcFullPath)
            ' "C:\TempFolder"
            Summary.srcFolder = IO.Path.GetFileName(Summary.srcFullPath)
            ' "AC-Clippingred"
         End If
         Dim FILE As New mCUE.FILEstr
         Dim Track As New mCUE.CUETrack
         Dim s As String
         Dim ReadFromFile As String()
         Dim CUEFileEncoding As System.Text.Encoding
         ' The file is decoded with the encoding chosen in the user settings.
         If Summary.TypeOfRip <> mCUE.TypeOfRip.virtual Then
            CUEFileEncoding = mCUE.getEncoding(mCUE.Props.UserSet.EncodingIn)
            ReadFromFile = IO.File.ReadAllLines(FileName, CUEFileEncoding)
         Else
            ReadFromFile = CUEContent
         End If
         Dim BoolTITLE As Boolean = True ' Title.Title = ""
         ' BoolTRACK means a track is open; the other three flags stay True while that track still
         ' lacks its PERFORMER, TITLE or SONGWRITER.
         Dim BoolTRACK As Boolean = False
         Dim BoolPerformer As Boolean
         Dim BoolTrackTitle As Boolean
         Dim BoolSONGWRITER As Boolean
         Title.CDTEXTFILE.enable = False
         Dim NumberOfFile As Integer
         For Each line In ReadFromFile
            ' Only spaces are trimmed, so a line indented with a tab keeps the tab and matches no
            ' keyword.
            s = line.Trim(" "c)
            If s = "" Then Continue For
            ' The first TRACK line ends header mode for good, and later header keywords are stored
            ' as track elements.
            If s.StartsWith("TRACK", Pref.comparison) Then BoolTITLE = False
            If BoolTITLE Then
               If s.StartsWith("REM GENRE", Pref.comparison) Then
                  ' Substring offsets equal the keyword lengths: REM GENRE is 9 characters, so REM
                  ' GENRE "Rock" leaves "Rock" with its spaces and quotes removed. REM DATE and
                  ' REM DISCID lose spaces only.
                  Title.Genre = s.Substring(9).Trim(Pref.delimiter)
               ElseIf s.StartsWith("REM DATE", Pref.comparison) Then
                  Title.Year = s.Substring(8).Trim(" "c)
               ElseIf s.StartsWith("REM DISCID", Pref.comparison) Then
                  Title.DiscID = s.Substring(10).Trim(" "c)
               ElseIf s.StartsWith("REM COMMENT", Pref.comparison) Then
                  Title.Comment = s.Substring(11).Trim(Pref.delimiter)
               ElseIf s.StartsWith("PERFORMER", Pref.comparison) Then
                  Title.Performer = s.Substring(9).Trim(Pref.delimiter)
               ElseIf s.StartsWith("TITLE", Pref.comparison) Then
                  Title.Title = s.Substring(5).Trim(Pref.delimiter)
               ElseIf s.StartsWith("CATALOG", Pref.comparison) Then
                  Title.Catalog = s.Substring(7).Trim(Pref.delimiter)
               ElseIf s.StartsWith("FILE", Pref.comparison) Then
                  NumberOfFile += 1
                  FILE.srcFullLine = s
                  Files.Add(FILE)
               ElseIf s.StartsWith("CDTEXTFILE", Pref.comparison) Then
                  Title.CDTEXTFILE.srcFile = s.Substring(10).Trim(Pref.delimiter)
                  Title.CDTEXTFILE.enable = True
               Else
                  Dim Element As mCUE.CUEstring
                  Element.Type = mCUE.ElType.UnKnowElem
                  ' Unknown header lines are kept as read, with their indentation.
                  Element.Value = line
                  Title.items.Add(Element)
               End If
            Else
               ' A new TRACK closes the open track. A missing TITLE goes in at index 1, just after
               ' the TRACK element that starts every list, a missing PERFORMER after the TITLE and
               ' a missing SONGWRITER after the PERFORMER, giving TRACK, TITLE, PERFORMER,
               ' SONGWRITER.
               If s.StartsWith("TRACK", Pref.comparison) Then
                  If BoolTRACK Then
                     If BoolTrackTitle Then
                        Dim TRAC As mCUE.CUEstring
                        TRAC.Type = mCUE.ElType.Title
                        TRAC.Value = "Unknown Title"
                        Track.items.Insert(1, TRAC)
                     End If
                     If BoolPerformer Then
                        Dim TRAC As mCUE.CUEstring
                        TRAC.Type = mCUE.ElType.Performer
                        Dim str As String
                        ' A missing track performer takes the disc performer, or Unknown Performer
                        ' when that is empty or was never set, since VB treats Nothing as equal to
                        ' "".
                        If Title.Performer <> "" Then
                           str = Title.Performer
                        Else
                           str = "Unknown Performer"
                        End If
                        TRAC.Value = str
                        Track.items.Insert(GetIndex(Track, mCUE.ElType.Title), TRAC)
                     End If
                     If BoolSONGWRITER Then
                        Dim TRAC As mCUE.CUEstring
                        TRAC.Type = mCUE.ElType.SONGWRITER
                        TRAC.Value = ""
                        Track.items.Insert(GetIndex(Track, mCUE.ElType.Performer), TRAC)
                     End If
                     Tracks.Add(Track)
                  End If
                  ' The new list also receives the TRACK element, added further down for this same
                  ' line.
                  Track.items = New List(Of mCUE.CUEstring)()
                  BoolTRACK = True
                  BoolPerformer = True
                  BoolTrackTitle = True
                  BoolSONGWRITER = True
               End If
               If s.StartsWith("PERFORMER", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.Performer
                  TRAC.Value = s.Substring(9).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
                  BoolPerformer = False
               ElseIf s.StartsWith("TITLE", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.Title
                  TRAC.Value = s.Substring(5).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
                  BoolTrackTitle = False
               ElseIf s.StartsWith("ISRC", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.ISRC
                  TRAC.Value = s.Substring(4).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("TRACK", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.Track
                  TRAC.Value = s.Substring(5).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("REM", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.[REM]
                  TRAC.Value = s.Substring(3).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("INDEX 00", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.INDEX00
                  TRAC.Value = s.Substring(8).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("INDEX 01", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.INDEX01
                  TRAC.Value = s.Substring(8).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("PREGAP", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.PREGAP
                  TRAC.Value = s.Substring(6).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("POSTGAP", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.POSTGAP
                  TRAC.Value = s.Substring(7).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("FLAGS", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.FLAGS
                  TRAC.Value = s.Substring(5).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("FILE", Pref.comparison) Then
                  NumberOfFile += 1
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.File
                  TRAC.Value = line
                  FILE.srcFullLine = s
                  Files.Add(FILE)
                  Track.items.Add(TRAC)
               ElseIf s.StartsWith("SONGWRITER", Pref.comparison) Then
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.SONGWRITER
                  TRAC.Value = s.Substring(10).Trim(Pref.delimiter)
                  Track.items.Add(TRAC)
                  BoolSONGWRITER = False
               Else
                  Dim TRAC As mCUE.CUEstring
                  TRAC.Type = mCUE.ElType.UnKnowElem
                  TRAC.Value = line
                  Track.items.Add(TRAC)
               End If
            End If
         Next
         ' Completes and adds the last open track just as each TRACK line does.
         If BoolTRACK Then
            If BoolTrackTitle Then
               Dim TRAC As mCUE.CUEstring
               TRAC.Type = mCUE.ElType.Title
               TRAC.Value = "Unknown Title"
               Track.items.Insert(1, TRAC)
            End If
            If BoolPerformer Then
               Dim TRAC As mCUE.CUEstring
               TRAC.Type = mCUE.ElType.Performer
               Dim str As String
               If Title.Performer <> "" Then
                  str = Title.Performer
               Else
                  str = "Unknown Performer"
               End If
               TRAC.Value = str
               Track.items.Insert(GetIndex(Track, mCUE.ElType.Title), TRAC)
            End If
            If BoolSONGWRITER Then
               Dim TRAC As mCUE.CUEstring
               TRAC.Type = mCUE.ElType.SONGWRITER
               TRAC.Value = ""
               Track.items.Insert(GetIndex(Track, mCUE.ElType.Performer), TRAC)
            End If
            Tracks.Add(Track)
         End If
         ' Several FILE lines mean one file per track, one means a single image, none means
         ' unknown. The test reads the Summary of mCUE.NEWCUE.
         If mCUE.NEWCUE.Summary.TypeOfRip <> mCUE.TypeOfRip.virtual Then
            If NumberOfFile > 1 Then
               Summary.TypeOfRip = mCUE.TypeOfRip.tracks
            ElseIf NumberOfFile = 1 Then
               Summary.TypeOfRip = mCUE.TypeOfRip.image
            Else
               Summary.TypeOfRip = mCUE.TypeOfRip.unknow
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Returns the position just after the first element of the given type, or 1 when there is none,
   ''' i.e. just after the TRACK element; for TRACK, TITLE it returns 2 for Title.
   ''' </summary>
   Private Function GetIndex(ByRef Track As mCUE.CUETrack, EType As mCUE.ElType) As Integer
      Dim i = 0
      GetIndex = 1
      For i = 0 To Track.items.Count - 1
         If Track.items(i).Type = EType Then
            Return i + 1
         End If
      Next
   End Function
   Sub ParsingCUEFILESstr()
      For i = 0 To Files.Count - 1
         ' VB passes Files(i) ByRef through a temporary and assigns it back after the call, so the
         ' parsed fields end up in the list.
         ParsingCUEFILEstr(Files(i))
      Next
   End Sub

   ''' <summary>
   ''' Splits a FILE line at its first two quotes: FILE "Disc.flac" WAVE gives srcName Disc,
   ''' ExtFromCUE flac (lower-cased) and Ending WAVE.
   ''' </summary>
   Private Sub ParsingCUEFILEstr(ByRef item As mCUE.FILEstr)
      Dim ptrTrackWave As Integer
      Dim ptrWAVE As Integer
      Dim ptrDot As Integer
      ptrTrackWave = item.srcFullLine.IndexOf("""")
      ptrWAVE = item.srcFullLine.IndexOf("""", ptrTrackWave + 1)
      ' An opening quote with no closing one gets " WAVE appended, closing the name and adding a
      ' file type; a line with no quotes is extended the same way but its other fields stay unset.
      If ptrWAVE = -1 Then
         item.srcFullLine &= """ WAVE"
         ptrWAVE = item.srcFullLine.IndexOf("""", ptrTrackWave + 1)
      End If
      ' The search runs backwards from the closing quote, so only a dot inside the name counts; no
      ' dot, or one before the opening quote, leaves ExtFromCUE empty and the whole quoted text as
      ' srcName.
      ptrDot = item.srcFullLine.LastIndexOf(".", ptrWAVE)
      If ptrTrackWave > -1 AndAlso ptrWAVE > -1 Then
         If (ptrDot = -1 Or ptrDot < ptrTrackWave Or ptrDot > ptrWAVE) Then
            item.ExtFromCUE = ""
            If ptrWAVE - ptrTrackWave > 1 Then
               item.srcName = item.srcFullLine.Substring(ptrTrackWave + 1, ptrWAVE - ptrTrackWave - 1)
            Else
               item.srcName = ""
            End If
         Else
            item.srcName = item.srcFullLine.Substring(ptrTrackWave + 1, ptrDot - ptrTrackWave - 1)
            item.ExtFromCUE = item.srcFullLine.Substring(ptrDot + 1, ptrWAVE - ptrDot - 1).ToLower
         End If
         item.Ending = item.srcFullLine.Substring(ptrWAVE + 1).Trim(" "c)
      End If
   End Sub


End Class
