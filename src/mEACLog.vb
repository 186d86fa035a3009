' Reads a rip log into the shared TOC list and TOCTitle, and holds per-language label tables used
' to recognise the log's words and write them back. ReadLOG first scans lines until the table of
' contents has been parsed. During that scan it takes performer and title from the third non-blank
' line and picks the language whose LanguageMarker first appears in a line. A second pass runs
' only when CRCs are requested and a language was found; it walks the remaining lines and fills
' each TOC entry's CRCs, file name and pre-gap by track number. sLOGTrans converts between one
' language's label texts and UserSet enums in both directions.
Partial Module mEACLog
   ''' <summary>
   ''' One language's label texts as they appear in a log; ReadLOG looks these up in LOGLangs and
   ''' matches lines against the detected language's labels with StartsWith.
   ''' </summary>
   Public Structure sLOGTrans
      Public Yes As String
      Public No As String

      Public Burst As String
      Public Fast As String
      Public Paranoid As String
      Public Secure As String
      Public SecureWithNOC2AccurateStreamNODisableCache As String
      Public SecureWithNOC2NOAccurateStreamDisableCache As String
      Public SecureWithC2AccurateStreamNODisableCache As String
      Public SecureWithC2AccurateStreamDisableCache As String
      Public SecureWithNOC2AccurateStreamDisableCache As String
      Public LanguageMarker As String
      Public UtilizeAccurateStream As String
      Public DefeatAudioCache As String
      Public MakeUseOfC2Pointers As String
      Public OverradIntoLead_InAndLead_Out As String
      Public FillUpMissingOffsetSamplesWithSilence As String
      Public DeleteLeadingAndTrailingSilentBlocks As String
      Public ReadOffsetCorrection As String
      Public NullSamplesUsedInCRCCalculations As String
      Public GapHandling As String
      Public ReadMode As String
      Public NotDetectedThusAppendedToPreviousTrack As String
      Public AppendedToPreviousTrack As String
      Public AppendedToNextTrack As String
      Public LeftOut As String
      Public ThereWereErrors As String
      Public CRCCopy As String
      Public CRCTest As String
      Public Copy As String
      Public Track As String
      Public CombinedReadWriteOffsetCorrection As String
      Public Language As String
      Public LanguageEnglish As String
      Public RangeQuality As String
      Public TrackQuality As String
      Public TimingProblem As String
      Public SuspiciousPosition As String
      Public CopyAborted As String
      Public SelectedRange As String
      Public Filename As String
      Public PreGapLenght As String

      ''' <summary>
      ''' Parameters do not follow field order: the quality, range, file name and pre-gap labels
      ''' come after CombinedReadWriteOffsetCorrection, and Language and LanguageEnglish come last,
      ''' so positional callers must follow this list, not the field declarations.
      ''' </summary>
      Sub New(ByVal _Yes As String, ByVal _No As String, ByVal _Burst As String, ByVal _Fast As String, ByVal _Paranoid As String, _
                        ByVal _Secure As String, ByVal _SecureWithNOC2AccurateStreamNODisableCache As String, ByVal _SecureWithNOC2NOAccurateStreamDisableCache As String, ByVal _SecureWithC2AccurateStreamNODisableCache As String, _
                        ByVal _SecureWithC2AccurateStreamDisableCache As String, ByVal _SecureWithNOC2AccurateStreamDisableCache As String, ByVal _LanguageMarker As String, ByVal _UtilizeAccurateStream As String, _
                        ByVal _DefeatAudioCache As String, ByVal _MakeUseOfC2Pointers As String, ByVal _OverradIntoLead_InAndLead_Out As String, ByVal _FillUpMissingOffsetSamplesWithSilence As String, _
                        ByVal _DeleteLeadingAndTrailingSilentBlocks As String, ByVal _ReadOffsetCorrection As String, ByVal _NullSamplesUsedInCRCCalculations As String, ByVal _GapHandling As String, _
                        ByVal _ReadMode As String, ByVal _NotDetectedThusAppendedToPreviousTrack As String, ByVal _AppendedToPreviousTrack As String, ByVal _AppendedToNextTrack As String, _
                        ByVal _LeftOut As String, ByVal _ThereWereErrors As String, ByVal _CRCCopy As String, ByVal _CRCTest As String, ByVal _Copy As String, ByVal _Track As String, _
                        ByVal _CombinedReadWriteOffsetCorrection As String, ByVal _RangeQuality As String, _
                        ByVal _TrackQuality As String, ByVal _TimingProblem As String, ByVal _SuspiciousPosition As String, _
                        ByVal _CopyAborted As String, ByVal _SelectedRange As String, ByVal _Filename As String, _
                        ByVal _PreGapLenght As String, ByVal _Language As String, ByVal _LanguageEnglish As String)

         Yes = _Yes
         No = _No
         Burst = _Burst
         Fast = _Fast
         Paranoid = _Paranoid
         Secure = _Secure
         SecureWithNOC2AccurateStreamNODisableCache = _SecureWithNOC2AccurateStreamNODisableCache
         SecureWithNOC2NOAccurateStreamDisableCache = _SecureWithNOC2NOAccurateStreamDisableCache
         SecureWithC2AccurateStreamNODisableCache = _SecureWithC2AccurateStreamNODisableCache
         SecureWithC2AccurateStreamDisableCache = _SecureWithC2AccurateStreamDisableCache
         SecureWithNOC2AccurateStreamDisableCache = _SecureWithNOC2AccurateStreamDisableCache
         LanguageMarker = _LanguageMarker
         UtilizeAccurateStream = _UtilizeAccurateStream
         DefeatAudioCache = _DefeatAudioCache
         MakeUseOfC2Pointers = _MakeUseOfC2Pointers
         OverradIntoLead_InAndLead_Out = _OverradIntoLead_InAndLead_Out
         FillUpMissingOffsetSamplesWithSilence = _FillUpMissingOffsetSamplesWithSilence
         DeleteLeadingAndTrailingSilentBlocks = _DeleteLeadingAndTrailingSilentBlocks
         ReadOffsetCorrection = _ReadOffsetCorrection
         NullSamplesUsedInCRCCalculations = _NullSamplesUsedInCRCCalculations
         GapHandling = _GapHandling
         ReadMode = _ReadMode
         NotDetectedThusAppendedToPreviousTrack = _NotDetectedThusAppendedToPreviousTrack
         AppendedToPreviousTrack = _AppendedToPreviousTrack
         AppendedToNextTrack = _AppendedToNextTrack
         LeftOut = _LeftOut
         ThereWereErrors = _ThereWereErrors
         CRCCopy = _CRCCopy
         CRCTest = _CRCTest
         Copy = _Copy
         Track = _Track
         CombinedReadWriteOffsetCorrection = _CombinedReadWriteOffsetCorrection
         Language = _Language
         LanguageEnglish = _LanguageEnglish

         RangeQuality = _RangeQuality
         TrackQuality = _TrackQuality
         TimingProblem = _TimingProblem
         SuspiciousPosition = _SuspiciousPosition
         CopyAborted = _CopyAborted
         SelectedRange = _SelectedRange
         Filename = _Filename
         PreGapLenght = _PreGapLenght
      End Sub

      ''' <summary>
      ''' Compares val with this language's Yes and No texts, ordinal and case-insensitive; with Yes
      ''' holding "Yes", both "yes" and "YES" give eYesNo.Yes.
      ''' </summary>
      Function GetYesNo(ByVal val As String) As UserSet.eYesNo
         If String.Equals(val, Yes, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eYesNo.Yes
         ElseIf String.Equals(val, No, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eYesNo.No
         End If
      End Function

      ''' <summary>
      ''' Any value other than eYesNo.Yes is written as the No text.
      ''' </summary>
      Function GetYesNoStr(ByVal val As UserSet.eYesNo) As String
         If val = UserSet.eYesNo.Yes Then
            Return Yes
         Else
            Return No
         End If
      End Function

      ''' <summary>
      ''' Tests the labels in order and the first case-insensitive match wins; text that matches no
      ''' label gives NoMode.
      ''' </summary>
      Function GetReadMode(ByVal val As String) As UserSet.eReadMode
         If String.Equals(val, Burst, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.Burst
         ElseIf String.Equals(val, Fast, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.Fast
         ElseIf String.Equals(val, Paranoid, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.Paranoid
         ElseIf String.Equals(val, Secure, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.Secure
         ElseIf String.Equals(val, SecureWithNOC2AccurateStreamNODisableCache, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.SecureWithNOC2AccurateStreamNODisableCache
         ElseIf String.Equals(val, SecureWithNOC2NOAccurateStreamDisableCache, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.SecureWithNOC2NOAccurateStreamDisableCache
         ElseIf String.Equals(val, SecureWithC2AccurateStreamNODisableCache, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.SecureWithC2AccurateStreamNODisableCache
         ElseIf String.Equals(val, SecureWithC2AccurateStreamDisableCache, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.SecureWithC2AccurateStreamDisableCache
         ElseIf String.Equals(val, SecureWithNOC2AccurateStreamDisableCache, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eReadMode.SecureWithNOC2AccurateStreamDisableCache
         Else
            Return UserSet.eReadMode.NoMode
         End If
      End Function

      ''' <summary>
      ''' Reverse of GetReadMode; NoMode or any value not listed returns an empty string rather than
      ''' Nothing.
      ''' </summary>
      Function GetReadModeStr(ByVal val As UserSet.eReadMode) As String
         Dim result As String = ""

         If val = UserSet.eReadMode.Burst Then
            result = Burst
         ElseIf val = UserSet.eReadMode.Fast Then
            result = Fast
         ElseIf val = UserSet.eReadMode.Paranoid Then
            result = Paranoid
         ElseIf val = UserSet.eReadMode.Secure Then
            result = Secure
         ElseIf val = UserSet.eReadMode.SecureWithNOC2AccurateStreamNODisableCache Then
            result = SecureWithNOC2AccurateStreamNODisableCache
         ElseIf val = UserSet.eReadMode.SecureWithNOC2NOAccurateStreamDisableCache Then
            result = SecureWithNOC2NOAccurateStreamDisableCache
         ElseIf val = UserSet.eReadMode.SecureWithC2AccurateStreamNODisableCache Then
            result = SecureWithC2AccurateStreamNODisableCache
         ElseIf val = UserSet.eReadMode.SecureWithC2AccurateStreamDisableCache Then
            result = SecureWithC2AccurateStreamDisableCache
         ElseIf val = UserSet.eReadMode.SecureWithNOC2AccurateStreamDisableCache Then
            result = SecureWithNOC2AccurateStreamDisableCache
         End If

         Return result
      End Function

      ''' <summary>
      ''' Maps gap-handling text to the enum by case-insensitive ordinal match against the four
      ''' labels, and the first match wins.
      ''' </summary>
      Function GetGapHandling(ByVal val As String) As UserSet.eGapHandling
         If String.Equals(val, NotDetectedThusAppendedToPreviousTrack, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eGapHandling.NotDetectedThusAppendedToPreviousTrack
         ElseIf String.Equals(val, AppendedToNextTrack, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eGapHandling.AppendedToNextTrack
         ElseIf String.Equals(val, AppendedToPreviousTrack, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eGapHandling.AppendedToPreviousTrack
         ElseIf String.Equals(val, LeftOut, StringComparison.OrdinalIgnoreCase) Then
            Return UserSet.eGapHandling.LeftOut
         End If
      End Function

      ''' <summary>
      ''' Reverse of GetGapHandling; a value outside the four listed members yields an empty string.
      ''' </summary>
      Function GetGapHandlingStr(ByVal val As UserSet.eGapHandling) As String
         Dim result As String = ""

         If val = UserSet.eGapHandling.NotDetectedThusAppendedToPreviousTrack Then
            result = NotDetectedThusAppendedToPreviousTrack
         ElseIf val = UserSet.eGapHandling.AppendedToNextTrack Then
            result = AppendedToNextTrack
         ElseIf val = UserSet.eGapHandling.AppendedToPreviousTrack Then
            result = AppendedToPreviousTrack
         ElseIf val = UserSet.eGapHandling.LeftOut Then
            result = LeftOut
         End If

         Return result
      End Function
   End Structure

   ''' <summary>
   ''' One table-of-contents row from the log; ReadLOG fills the time and sector fields while
   ''' parsing the TOC block, and fills the CRC, file name and pre-gap fields only in its second
   ''' pass.
   ''' </summary>
   Public Structure sTOC
      Dim StartSector As Integer
      Dim EndSector As Integer
      Dim CRCTest As String
      Dim CRCCopy As String
      Dim StartTime As String
      Dim Length As String
      Dim Filename As String
      Dim PreGapLenght As String
   End Structure

   ''' <summary>
   ''' Returns False, after a message box, only when no TOC row could be read; otherwise it returns
   ''' True, whether or not CRCs were collected. Each call replaces the shared TOC and TOCTitle
   ''' contents.
   ''' </summary>
   Function ReadLOG(ByVal LOGName As String, ByVal GetCRC As Boolean) As Boolean
      ' Shared state is reset first, so no rows from an earlier log remain and a log without a
      ' usable title line keeps the placeholder names.
      InitEAC()
      TOC.Clear()
      TOCTitle.Title = "Unknown Title"
      TOCTitle.Performer = "Unknown Performer"
      ' The log is decoded with the encoding the user chose for input, so that label texts compare
      ' correctly.
      Dim myStream As IO.TextReader = New IO.StreamReader(LOGName, getEncoding(Props.UserSet.EncodingIn))
      Dim TOCStart As Boolean = False
      Dim TOCStarted As Boolean = False
      Dim EACTOC As sTOC
      Dim uLine As String
      Dim sa() As String
      Dim line As String
      ' Index into LOGLangs; -1 means no marker has been seen yet, and once a marker is found the
      ' index stays fixed.
      Dim CurLang As Integer = -1
      Dim nonBlankLines As Integer = 0
      Dim TitlePerf As String

      TitlePerf = ""

      While myStream.Peek <> -1
         line = myStream.ReadLine()
         ' The trimmed line serves both title detection and TOC parsing; after the loop it still
         ' holds the line that ended the TOC, and the second pass examines that line first.
         TitlePerf = line.Trim(" ")
         If TitlePerf <> "" Then
            nonBlankLines += 1
            ' The third non-blank line is read as performer and title split at the first slash:
            ' "Artist / Album" gives Performer "Artist" and Title "Album". Without a slash the
            ' placeholders remain.
            If nonBlankLines = 3 Then
               Dim X1 As Integer = TitlePerf.IndexOf("/")
               If X1 > -1 Then
                  TOCTitle.Title = TitlePerf.Substring(X1 + 1).Trim(" ")
                  TOCTitle.Performer = (TitlePerf.Substring(0, X1)).Trim(" ")
               End If
            End If
         End If

         ' Each line is checked until one contains a language's marker; the first language in
         ' LOGLangs order whose marker matches is used.
         If CurLang = -1 Then
            For IndexLang As Integer = 0 To LOGLangs.Count - 1
               If line.Contains(LOGLangs(IndexLang).LanguageMarker) Then
                  CurLang = IndexLang
                  Exit For
               End If
            Next
         End If

         ' From the first line beginning with TOC, in any case, every later line is tried as a
         ' table row.
         If TitlePerf.StartsWith("TOC", StringComparison.OrdinalIgnoreCase) Then
            TOCStart = True
         End If

         If TOCStart Then
            sa = TitlePerf.Split("|")
            ' A line with five pipe-separated parts, e.g. "1 | 0:00.00 | 4:10.20 | 0 | 18769",
            ' gives StartTime "0:00.00", Length "4:10.20", StartSector 0 and EndSector 18769. The
            ' first part is not used, so rows are stored in file order.
            If sa.Length = 5 Then
               ' A five-part line whose sector fields are not numbers throws in CInt and is
               ' skipped without marking the table as started, so such lines do not end the block.
               Try
                  EACTOC.CRCTest = ""
                  EACTOC.CRCCopy = ""
                  EACTOC.StartTime = sa(1).Trim(" ")
                  EACTOC.Length = sa(2).Trim(" ")
                  EACTOC.StartSector = CInt(sa(3))
                  EACTOC.EndSector = CInt(sa(4))
                  TOC.Add(EACTOC)
                  TOCStarted = True
               Catch ex As Exception

               End Try
            ElseIf TOCStarted Then
               Exit While
            End If
         End If
      End While

      If (TOCStart = False) Or TOC.Count = 0 Then
         MsgBox("TOC Block not found in LOG file", MsgBoxStyle.Information, myAppPref.AppName)
         ReadLOG = False
      ElseIf GetCRC Then
         ' Without a detected language the labels are unknown, so the CRC pass is skipped and the
         ' entries keep empty CRCs.
         If (CurLang > -1) Then
            Dim TrackNo As Integer = -1
            Dim labelLength As Integer
            Dim indexStartFile As Integer
            Dim indexEndFile As Integer

            ' Runs until ReadLine gives Nothing, so the last line is examined too.
            While TitlePerf IsNot Nothing
               uLine = TitlePerf.Trim(" ")
               ' Lines starting with the track-quality label are ignored, and they are tested
               ' before the track label, so they are never taken as a track header even if that
               ' label begins with the track label's text.
               If uLine.StartsWith(LOGLangs(CurLang).TrackQuality) Then
               ElseIf uLine.StartsWith(LOGLangs(CurLang).Track) Then
                  labelLength = LOGLangs(CurLang).Track.Length
                  ' The number after the track label selects the TOC entry, so "Track 3" picks
                  ' item 2. Unparsable text sets TrackNo to -1, and the CRC, file and pre-gap
                  ' lines that follow are then ignored until the next valid track header.
                  If Integer.TryParse(uLine.Substring(labelLength).Trim(" "), TrackNo) Then ' Only TOC needed
                     ' sTOC is a structure, so EACTOC is a copy; each field change below is
                     ' written back to the list with TOC.Item(TrackNo - 1) = EACTOC.
                     EACTOC = TOC.Item(TrackNo - 1)
                  Else
                     TrackNo = -1
                  End If
               ElseIf uLine.StartsWith(LOGLangs(CurLang).CRCTest) Then ' TOC CRC
                  If TrackNo > -1 Then
                     labelLength = LOGLangs(CurLang).CRCTest.Length : EACTOC.CRCTest = uLine.Substring(labelLength).Trim(" ")
                     TOC.Item(TrackNo - 1) = EACTOC
                  End If
               ElseIf uLine.StartsWith(LOGLangs(CurLang).CRCCopy) Then
                  If TrackNo > -1 Then
                     labelLength = LOGLangs(CurLang).CRCCopy.Length : EACTOC.CRCCopy = uLine.Substring(labelLength).Trim(" ")
                     TOC.Item(TrackNo - 1) = EACTOC
                  End If
               ElseIf uLine.StartsWith(LOGLangs(CurLang).Filename) Then
                  If TrackNo > -1 Then
                     labelLength = LOGLangs(CurLang).Filename.Length : EACTOC.Filename = uLine.Substring(labelLength).Trim(" ")
                     ' Reduces the path to a bare name: "C:\Rips\01 - Song.wav" is cut to "01 -
                     ' Song" between the last backslash and the last dot, and the pattern then
                     ' strips the leading run of digits and non-word characters, leaving "Song".
                     ' Without a backslash, LastIndexOf gives -1 and the start becomes 0.
                     indexStartFile = EACTOC.Filename.LastIndexOf("\") + 1
                     indexEndFile = EACTOC.Filename.LastIndexOf(".")
                     ' A dot only in a folder name is no extension either.
                     If indexEndFile < indexStartFile Then
                        indexEndFile = EACTOC.Filename.Length
                     End If
                     EACTOC.Filename = System.Text.RegularExpressions.Regex.Replace(EACTOC.Filename.Substring(indexStartFile, (indexEndFile - indexStartFile)), "^([\d\W]+)", "", System.Text.RegularExpressions.RegexOptions.Multiline)
                     TOC.Item(TrackNo - 1) = EACTOC
                  End If
               ElseIf uLine.StartsWith(LOGLangs(CurLang).PreGapLenght) Then
                  If TrackNo > -1 Then
                     labelLength = LOGLangs(CurLang).PreGapLenght.Length : EACTOC.PreGapLenght = uLine.Substring(labelLength).Trim(" ")
                     TOC.Item(TrackNo - 1) = EACTOC
                  End If
               End If
               line = myStream.ReadLine()
               ' The null-conditional keeps Trim from running on the Nothing that ReadLine returns
               ' at end of file.
               TitlePerf = line?.Trim(" ")
            End While
            ReadLOG = True
         Else
            ReadLOG = True
         End If
      Else
         ReadLOG = True
      End If
      myStream.Close()
   End Function
End Module
