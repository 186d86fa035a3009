' Shows a ripping log in rtbLOG, checks its recorded settings and per-track results against the
' preferred values in Props.UserSet.LOGCorVal and a drive offset table, and writes the findings to
' tbErrPar. Text reaches rtbLOG by drag and drop, the edit menu or a row of dgwSelectSrcFile, and
' every change ends in ReadLOGParameters, which picks ReadXLDLOGParameters or ReadEACLOGParameters
' by the first line. The parsers fill the shared LOGVal, XLDLOGVal and LOGStat fields and collect
' per-track findings through GetTrackerror or GetXLDTrackError. When changeDrive is True they also
' colour the offending text and move cbCDDrive to the matched drive. The offset table is held in
' Model, with index-aligned keys in DriveKeys, and bTest_Click runs the same check over every
' listed file without highlighting.
Imports System.IO.Path
Imports System.Text
Public Class frmShowLOGFile
    ''' <summary>
    ''' Bold copy of rtbLOG's font, built in New; every highlight applies it together with an error,
    ''' warning or drive colour.
    ''' </summary>
    Private SelectionFont As Font
    ''' <summary>
    ''' Set False only when the offset file is missing; the parsers then skip the drive lookup and
    ''' the offset comparison.
    ''' </summary>
    Private isAR As Boolean = True
    Private sDrive As String
    ''' <summary>
    ''' Collects the lines of one track while ReadEACLOGParameters walks the log; GetTrackerror
    ''' turns it into report text, after which the parser starts a fresh value with track -1. The
    ''' two Ind fields hold the line indexes of the CRC lines so their values can be highlighted
    ''' once both are known.
    ''' </summary>
    Structure sTrack
        Dim track As Integer
        Dim TestCRC As String
        Dim CopyCRC As String
        Dim TestCRCInd As Integer
        Dim CopyCRCInd As Integer
        Dim TrackQuality As String
        Dim RangeQuality As String
        Dim SuspiciousPosition As String
        Dim TimingProblem As String
        Dim CopyAborted As String
        Dim Copy As String
        ''' <summary>
        ''' Every text field starts empty, which GetTrackerror reads as nothing found, and track -1
        ''' means no Track line has been seen yet; the two Ind fields are not set here and stay 0.
        ''' </summary>
        Friend Sub New(ByVal _track As Integer, ByVal _TestCRC As String, ByVal _CopyCRC As String, ByVal _Copy As String, ByVal _TrackQuality As String, ByVal _RangeQuality As String, ByVal _SuspiciousPosition As String, ByVal _TimingProblem As String, ByVal _CopyAborted As String)
            track = _track
            TestCRC = _TestCRC
            CopyCRC = _CopyCRC
            Copy = _Copy
            TrackQuality = _TrackQuality
            RangeQuality = _RangeQuality
            SuspiciousPosition = _SuspiciousPosition
            TimingProblem = _TimingProblem
            CopyAborted = _CopyAborted
        End Sub
    End Structure

    ''' <summary>
    ''' Result of checking one log. The parsers produce OK, Errors, Warnings and NoRead, and
    ''' ReadLOGParameters adds Blank for an empty line array.
    ''' </summary>
    Private Enum eErrPar
        OK
        NoRead
        Errors
        Warnings
        NoFind
        Blank
    End Enum
    ''' <summary>
    ''' Counters for one Check All Logs run; bTest_Click adds one to Total and to exactly one
    ''' outcome counter per row, so the outcome counters add up to Total.
    ''' </summary>
    Structure sEACStat
        Public OK As Integer
        Public WereErrors As Integer
        Public WereWarnings As Integer
        Public NoRead As Integer
        Public NoFind As Integer
        Public Blank As Integer
        Public Total As Integer
        Friend Sub New(ByVal blank As Boolean)
            OK = 0
            WereErrors = 0
            NoRead = 0
            Total = 0
            NoFind = 0
            blank = False
            WereWarnings = 0
        End Sub
    End Structure
    Private Stat As sEACStat
    ''' <summary>
    ''' Row index of the last right-clicked cell, set by dgwSelectSrcFile_MouseUp and read by the
    ''' two context-menu handlers; it can differ from the selected row.
    ''' </summary>
    Private iRow As Integer
    ''' <summary>
    ''' Values found in the log last read by ReadEACLOGParameters, which resets the setting fields
    ''' it reports on at its start.
    ''' </summary>
    Private LOGVal As UserSet.sLOGVal
    ''' <summary>
    ''' Counterpart of LOGVal for the other log format; ReadXLDLOGParameters resets it to empty
    ''' strings first.
    ''' </summary>
    Private XLDLOGVal As mXLDLOG.sXLDLOG
    Private XLDLOGCorVal As mXLDLOG.sXLDLOG
    ''' <summary>
    ''' Error and warning flags for the log being checked. Both parsers clear them first and every
    ''' helper only ever raises them, so the final code depends on whether any check along the way
    ''' raised a flag.
    ''' </summary>
    Private LOGStat As sErr
    ''' <summary>
    ''' Text colours for problems whose status is isError and for every other shown status.
    ''' </summary>
    Private CLRError As Color = Color.Red
    Private CLRwarning As Color = Color.DarkOrange

    ''' <summary>
    ''' A dropped file list uses only its first entry, and only when its extension is .log in any
    ''' case; it is read with the system default encoding, not the Encoding menu choice. Dropped
    ''' text replaces the log directly, and either way the report is rebuilt from the new text.
    ''' </summary>
    Private Sub rtbLOG_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles rtbLOG.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim FilesPath As Object = e.Data.GetData(DataFormats.FileDrop)
            Dim FileName As String = FilesPath(0)
            If IO.Path.GetExtension(FileName).ToLower = ".log" Then
                Dim sr As New IO.StreamReader(FileName, System.Text.Encoding.Default)
                rtbLOG.Text = ""
                rtbLOG.Text = sr.ReadToEnd
                sr.Close()
                UpdateReport()
            End If
            e.Effect = DragDropEffects.None
        ElseIf e.Data.GetDataPresent(DataFormats.Text) = True Then
            rtbLOG.Text = e.Data.GetData(DataFormats.Text).ToString
            e.Effect = DragDropEffects.None
            UpdateReport()
        End If
    End Sub
    ''' <summary>
    ''' Files and text are accepted with the Copy effect so that DragDrop is raised; any other data
    ''' is refused.
    ''' </summary>
    Private Sub rtbLOG_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles rtbLOG.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.Text) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Commands that change the text rebuild the report at once; Copy and Select All leave the text
    ''' alone and do not.
    ''' </summary>
    Private Sub tsmiImportCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCut.Click
        rtbLOG.Cut()
        UpdateReport()
    End Sub

    Private Sub tsmiImportCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCopy.Click
        rtbLOG.Copy()
    End Sub

    Private Sub tsmiImportPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportPaste.Click
        rtbLOG.Paste()
        UpdateReport()
    End Sub

    Private Sub tsmiImportClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportClear.Click
        rtbLOG.Clear()
        UpdateReport()
    End Sub

    Private Sub tsmiImportSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSelectAll.Click
        rtbLOG.SelectAll()
    End Sub
    ''' <summary>
    ''' Re-checks the whole text of rtbLOG with highlighting on; unlike ShowLOG it leaves the grid's
    ''' status cell as it is.
    ''' </summary>
    Public Sub UpdateReport()
        Dim Result As sErrPar = ReadLOGParameters(rtbLOG.Lines, True)
        tbErrPar.Text = Result.message
    End Sub
    ''' <summary>
    ''' InitializeComponent has to run before the offsets are loaded, because loading fills
    ''' cbCDDrive and may disable gbAR.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ' Filling cbCDDrive selects index 0, which raises cbCDDrive_SelectedIndexChanged and fills
        ' the three drive labels before the form is shown.
        ReadAccurateripCDDriveOffsets("ARCDDriveOffset.txt")

        ' Takes over the main form's always-on-top state; the Disposed handler copies it back.
        Me.TopMost = frmMain.TopMost
        With rtbLOG.Font
            SelectionFont = New Font(.FontFamily, .Size, FontStyle.Bold)
        End With
        ' bTest has no Handles clause, so its click handler is attached here.
        AddHandler bTest.Click, AddressOf bTest_Click
    End Sub
    ''' <summary>
    ''' Loads the offset table once per application run: the first call fills Model and DriveKeys
    ''' from the '|' separated lines of FileName and sets myAppPref.CDDriveOffsetReady. Later calls,
    ''' for example from a new instance of this form, only refill cbCDDrive from the loaded Model.
    ''' When the file is missing the flag stays False, so the next form tries again.
    ''' </summary>
    Public Sub ReadAccurateripCDDriveOffsets(ByVal FileName As String)
        If Not myAppPref.CDDriveOffsetReady Then
            Dim Row(4) As String, sr As IO.StreamReader
            Call InitEAC()

            If IO.File.Exists(FileName) = True Then
                sr = New IO.StreamReader(FileName, System.Text.Encoding.Default)
                ' Peek returns -1 at the end of the stream, which ends the loop.
                Do Until sr.Peek = -1
                    Dim str As String
                    str = sr.ReadLine
                    Row = str.Split("|")
                    Try
                        ' Every argument is evaluated before Model.Add, so a line with fewer than
                        ' four '|' fields throws at Row(3) and is skipped before either list
                        ' grows. This keeps DriveKeys and Model index-aligned, and the parser relies on
                        ' that.
                        Model.Add(New sARCDDriveOffset(Row(0), Row(1), Row(2), Row(3)))
                        ' Example: a drive name "ABC DVD-123" is stored as the key "abcdvd123".
                        DriveKeys.Add(System.Text.RegularExpressions.Regex.Replace(Row(0).ToLower, "[\W-_/]", ""))
                    Catch ex As Exception
                    End Try
                Loop
                sr.Close()
                ' Must come after the loop, since SetDrive lists the loaded Model in cbCDDrive.
                Call SetDrive()
                myAppPref.CDDriveOffsetReady = True
            Else
                ' Without the table the offset group is disabled, and isAR stops all drive lookups
                ' for this form.
                Me.gbAR.Enabled = False
                MsgBox("File with Accuraterip CD Drive Offsets not found", MsgBoxStyle.Information, myAppPref.AppName)
                myAppPref.CDDriveOffsetReady = False
                isAR = False
            End If
        Else
            Call SetDrive()
        End If
    End Sub
    ''' <summary>
    ''' Items are added in Model order, so a combo index equals a Model and DriveKeys index; the
    ''' parsers rely on this when they set SelectedIndex from a DriveKeys match. Selecting index 0
    ''' needs at least one entry and raises cbCDDrive_SelectedIndexChanged.
    ''' </summary>
    Private Sub SetDrive()
        Dim CorOff As sARCDDriveOffset
        cbCDDrive.Items.Clear()
        For Each CorOff In Model
            cbCDDrive.Items.Add(CorOff.CDDrive)
        Next
        cbCDDrive.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Mirrors the constructor so the main form keeps any always-on-top change made while this form
    ''' was open.
    ''' </summary>
    Private Sub frmShowLOGFile_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.TopMost = Me.TopMost
    End Sub
    Private Sub dgwSelectSrcFile_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgwSelectSrcFile.SelectionChanged
        ' Mono raises this also while the old row is deselected and none is selected yet.
        If dgwSelectSrcFile.SelectedRows.Count = 0 Then Exit Sub
        Dim srcName As String = CStr(dgwSelectSrcFile.SelectedRows(0).Cells("cFullName").Value)
        Call ShowLOG(srcName)
    End Sub
    ''' <summary>
    ''' Loads srcName into rtbLOG, checks it with highlighting on and writes the outcome to both the
    ''' selected row's status cell and tbErrPar. It writes to SelectedRows(0), so a row must be
    ''' selected; both callers check that before calling.
    ''' </summary>
    Private Sub ShowLOG(ByVal srcName As String)
        If IO.File.Exists(srcName) Then
            ' The file is read with the encoding chosen in the Encoding menu.
            ' Mono's TextBox throws when its text is replaced under a multi-line selection.
            rtbLOG.Select(0, 0)
            rtbLOG.Text = IO.File.ReadAllText(srcName, getEncoding(Props.UserSet.EncodingLOG))
            Dim LogRes As sErrPar = ReadLOGParameters(rtbLOG.Lines, True)
            dgwSelectSrcFile.SelectedRows(0).Cells("cStatus").Value = StatusText(LogRes.Code)
            tbErrPar.Text = LogRes.message
        Else
            ' A missing file leaves tbErrPar showing the previous report.
            rtbLOG.Text = "No LOG File"
            dgwSelectSrcFile.SelectedRows(0).Cells("cStatus").Value = "No Found"
        End If
    End Sub
    ''' <summary>
    ''' The Status column's text for a log's check result.
    ''' </summary>
    Private Function StatusText(ByVal code As eErrPar) As String
        Select Case code
            Case eErrPar.Errors : Return "Error"
            Case eErrPar.Warnings : Return "Warning"
            Case eErrPar.Blank : Return "Blank File"
            Case eErrPar.NoRead : Return "No Read This LOG"
            ' OK, and any other code, gives "OK"; missing files are marked by bTest_Click before
            ' this is reached.
            Case Else : Return "OK"
        End Select
    End Function
    ''' <summary>
    ''' Highlights len characters from absolute position sInd in bold. Nothing happens when isChange
    ''' is False or the status is NoShow; isError uses the error colour and every other status the
    ''' warning colour. It moves rtbLOG's selection, which the parsers reset to the start when they
    ''' finish.
    ''' </summary>
    Private Sub selectColor(ByVal sInd As Integer, ByVal len As Integer, ByVal isChange As Boolean, ByVal isError As UserSet.eStatus)
        If isChange AndAlso isError <> UserSet.eStatus.NoShow Then
            rtbLOG.SelectionStart = sInd
            rtbLOG.SelectionLength = len
            Dim CLR As Color
            If isError = UserSet.eStatus.isError Then
                CLR = CLRError
            Else
                CLR = CLRwarning
            End If
            rtbLOG.SelectionFont = SelectionFont
            rtbLOG.SelectionColor = CLR
        End If
    End Sub
    ''' <summary>
    ''' Scans rtbLOG lines i to N for the first non-empty one and returns the text after its first
    ''' colon, trimmed of spaces, and moves i past that line so successive calls read successive
    ''' values. A found line without a colon throws, and if every line is empty the result is "" and
    ''' i ends at N + 2.
    ''' </summary>
    Private Function GetEACPar(ByRef i As Integer, ByVal N As Integer) As String
        Dim j As Integer
        Dim str As String = ""
        For j = i To N
            str = rtbLOG.Lines(j)
            If str <> "" Then
                str = str.Split(":")(1).Trim(" ")
                Exit For
            End If
        Next
        i = j + 1
        Return str
    End Function
    ''' <summary>
    ''' The combo lists Model in order, so the selected index reads straight into Model for the
    ''' three labels.
    ''' </summary>
    Private Sub cbCDDrive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCDDrive.SelectedIndexChanged
        Dim i As Integer = cbCDDrive.SelectedIndex
        lCorrectionOffsetValue.Text = Model(i).CorrectionOffset
        lSubmittedByValue.Text = Model(i).SubmittedBy
        lPercentageAgreeValue.Text = Model(i).PercentageAgree
    End Sub
    ''' <summary>
    ''' Opens the public drive offset list in the browser through OpenExplore.
    ''' </summary>
    Private Sub pbARLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbARLogo.Click
        OpenExplore("http://www.accuraterip.com/driveoffsets.htm")
    End Sub
    Private Sub pbARLogo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbARLogo.MouseHover
        pbARLogo.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Only a right-click on a data cell opens the menu, at the pointer position, and remembers
    ''' that row in iRow; headers and empty space get no menu.
    ''' </summary>
    Private Sub dgwSelectSrcFile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgwSelectSrcFile.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hitInfo As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If hitInfo.Type = DataGridViewHitTestType.Cell Then
                If hitInfo.ColumnIndex > -1 AndAlso hitInfo.RowIndex > -1 Then
                    cmsOpenInExplorer.Show(CType(sender, Control), New Point(e.X, e.Y))
                    iRow = hitInfo.RowIndex
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both menu actions take the path from the cFullName cell of iRow, the right-clicked row; Open
    ''' Folder passes only its directory, through the imported GetDirectoryName.
    ''' </summary>
    Private Sub smiOpenInExplorer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles smiOpenInExplorer.Click
        OpenExplore(dgwSelectSrcFile.Rows(iRow).Cells("cFullName").Value)
    End Sub
    Private Sub tsmiOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenFolder.Click
        OpenExplore(GetDirectoryName(dgwSelectSrcFile.Rows(iRow).Cells("cFullName").Value))
    End Sub

    ''' <summary>
    ''' Chooses the parser by the first line: if it contains the decoder name, ReadXLDLOGParameters
    ''' runs, otherwise ReadEACLOGParameters. An empty array, as from an empty file or a cleared
    ''' text box, gives Blank without parsing. When changeDrive is True, strs must be rtbLOG.Lines,
    ''' because the parsers turn line indexes into character positions in rtbLOG.
    ''' </summary>
    Private Function ReadLOGParameters(ByVal strs() As String, ByVal changeDrive As Boolean) As sErrPar
        Dim Result As sErrPar
        If strs.Length > 0 Then
            If (strs.Length > 0) AndAlso (strs(0).IndexOf("X Lossless Decoder") > -1) Then
                Result = ReadXLDLOGParameters(strs, changeDrive)
            Else
                Result = ReadEACLOGParameters(strs, changeDrive)
            End If
        Else
            Result.Code = eErrPar.Blank
            Result.message = "Blank File"
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Reads the log in two passes. The first finds the drive line by its "Adapter:" text, looks
    ''' the drive up in DriveKeys and picks the language whose marker occurs in the log. The second
    ''' starts after the drive line, matches each line against that language's labels, and fills
    ''' LOGVal and one sTrack per track. Settings are then compared with Props.UserSet.LOGCorVal to
    ''' build the message, and LOGStat decides the code; without a drive line or a known language
    ''' marker the result is NoRead.
    ''' </summary>
    Private Function ReadEACLOGParameters(ByVal strs() As String, ByVal changeDrive As Boolean) As sErrPar
        Dim iInfo As Integer, jInfo As Integer, n As Integer, m As Integer, i As Integer
        ' Resetting to the not-found values keeps a setting missing from this log from being taken
        ' over from the previous log.
        LOGVal.DefeatAudioCache = UserSet.eYesNo.NoFound
        LOGVal.DeleteLeadingAndTrailingSilentBlocks = UserSet.eYesNo.NoFound
        LOGVal.FillUpMissingOffsetSamplesWithSilence = UserSet.eYesNo.NoFound
        LOGVal.GapHandling = UserSet.eGapHandling.NoFound
        LOGVal.MakeUseOfC2Pointers = UserSet.eYesNo.NoFound
        LOGVal.NullSamplesUsedInCRCCalculations = UserSet.eYesNo.NoFound
        LOGVal.OverradIntoLead_InAndLead_Out = UserSet.eYesNo.NoFound
        LOGVal.ReadMode = UserSet.eReadMode.NoFound
        LOGVal.ReadModeShort = UserSet.eReadMode.NoFound
        LOGVal.UtilizeAccurateStream = UserSet.eYesNo.NoFound
        LOGVal.ReadOffsetCorrection = Nothing
        LOGVal.ThereWereErrors = False
        LOGVal.CRCCopy = Nothing
        LOGVal.CRCTest = Nothing
        LOGVal.CombinedReadWriteOffsetCorrection = False

        Dim sep As String = ":"
        Dim sepChar() As Char = sep.ToCharArray()
        LOGStat.isError = False
        LOGStat.isWarning = False
        Dim result As sErrPar
        Dim isLanguage As Boolean = False

        Dim parts() As String

        Dim LogInd As Integer = strs.Length - 1
        Dim IndLanguage As Integer = -1
        Dim SearchingStr As String
        Dim result_ As String
        For i = 0 To LogInd
            SearchingStr = strs(i)
            ' Example: in "Used drive  : ABC DVD-123   Adapter: 0  ID: 1", iInfo is the index of
            ' "Adapter:", and the drive name is the text between the first colon and iInfo.
            iInfo = SearchingStr.IndexOf("Adapter:")
            If iInfo > -1 Then
                ' The count argument limits the search to the text before "Adapter:", and the + 1
                ' steps past the colon; jInfo is 0 only when no colon was found there, and then a
                ' full-width colon is tried.
                jInfo = SearchingStr.IndexOf(":", 0, iInfo) + 1
                If jInfo = 0 Then jInfo = SearchingStr.IndexOf("：") + 1
                ' An empty or reversed range means no drive name; the Exit For below still ends
                ' the search, no language is chosen and the log becomes NoRead.
                If iInfo - jInfo > 0 Then
                    If changeDrive Then
                        Dim t As Integer
                        ' GetFirstCharIndexFromLine turns the line index into a position in
                        ' rtbLOG; adding jInfo marks just the drive name in dark blue.
                        t = rtbLOG.GetFirstCharIndexFromLine(i)
                        rtbLOG.SelectionStart = t + jInfo
                        rtbLOG.SelectionLength = iInfo - jInfo
                        rtbLOG.SelectionFont = SelectionFont
                        rtbLOG.SelectionColor = Color.DarkBlue
                    End If

                    result_ = SearchingStr.Substring(jInfo, iInfo - jInfo).ToLower
                    ' Three vendor prefixes are replaced before normalising, so table keys for
                    ' those drives must use the replaced spellings to match.
                    result_ = result_.Replace("jlms", "liteon").Replace("hl-dt-st", "lgelectronics").Replace("matshita", "panasonic")
                    ' This must match the normalisation used when DriveKeys was built from the offset
                    ' file. The pattern removes every non-word character and also underscores, so
                    ' "a_b-c/d" becomes "abcd".
                    result_ = System.Text.RegularExpressions.Regex.Replace(result_, "[\W-_/]", "")
                    If isAR Then
                        ' Only the first two entries with this key are compared, and the one with
                        ' the higher numeric SubmittedBy wins. Example: matches at 5 with "12" and
                        ' at 9 with "40" give n = 9. A non-numeric SubmittedBy throws in CInt.
                        n = DriveKeys.IndexOf(result_)
                        If n > -1 Then
                            m = DriveKeys.IndexOf(result_, n + 1)
                            If m > -1 Then
                                If CInt(Model(m).SubmittedBy) > CInt(Model(n).SubmittedBy) Then n = m
                            End If
                        End If
                        If changeDrive Then
                            ' An unknown drive shows the first table entry in the combo, but n
                            ' stays -1, so the offset check is skipped and a warning is added
                            ' later.
                            If n = -1 Then
                                cbCDDrive.SelectedIndex = 0
                            Else
                                cbCDDrive.SelectedIndex = n
                            End If
                        End If
                    End If
                    Dim j As Integer
                    ' Language detection scans the whole log, not just the lines after the drive
                    ' line; each line tries the languages in LOGLangs order, so the first line
                    ' holding any marker decides.
                    For j = 0 To strs.Length - 1
                        For k As Integer = 0 To LOGLangs.Count - 1
                            If strs(j).Contains(LOGLangs(k).LanguageMarker) Then
                                IndLanguage = k
                                isLanguage = True
                                ' The second pass starts on the line after the drive line; GoTo
                                ' leaves the marker search and the outer For together.
                                jInfo = i + 1
                                GoTo Label1
                            End If
                        Next
                    Next
                End If
                ' Only the first drive line is used, whether or not a language was found.
                Exit For
            End If
        Next
Label1:
        Dim rId As String = "" 'Report track error
        ' Lines before the first Track header, as in a range copy, collect into this track -1
        ' value and are reported under SelectedRange.
        Dim aTrack As New sTrack(-1, "", "", "", "", "", "", "", "")
        If isLanguage Then
            ' Each non-empty line either has a colon and goes to the first branch, or has none and
            ' goes to the second.
            For iInfo = jInfo To LogInd
                SearchingStr = strs(iInfo)
                If SearchingStr <> "" Then
                    ' The split is on the first colon only, so values that contain colons, such as
                    ' times, stay whole in parts(1).
                    parts = SearchingStr.Split(sepChar, 2)
                    If parts.Length > 1 Then
                        result_ = parts(0).Trim
                        SearchingStr = SearchingStr.Trim
                        ' These three flags are recognised by how the trimmed line starts, before
                        ' the label match below; the two track flags are kept on aTrack with an
                        ' (E) suffix for the track report.
                        If SearchingStr.StartsWith(LOGLangs(IndLanguage).CombinedReadWriteOffsetCorrection) Then
                            LOGVal.CombinedReadWriteOffsetCorrection = True
                            Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo), strs(iInfo).Length, changeDrive, Props.UserSet.LOGCorVal.CombinedReadWriteOffsetCorrectionStatus)
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).SuspiciousPosition) Then
                            LOGVal.SuspiciousPosition = True
                            Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo), strs(iInfo).Length, changeDrive, UserSet.eStatus.isError)
                            aTrack.SuspiciousPosition += "  " + SearchingStr + " (E)" + vbCrLf
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).TimingProblem) Then
                            LOGVal.TimingProblem = True
                            Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo), strs(iInfo).Length, changeDrive, UserSet.eStatus.isError)
                            aTrack.TimingProblem += "  " + SearchingStr + " (E)" + vbCrLf
                        End If

                        ' From here SearchingStr holds only the value; the trimmed label must
                        ' equal one of the language's labels exactly for a setting to be read.
                        SearchingStr = parts(1).Trim
                        Select Case result_
                            Case LOGLangs(IndLanguage).ReadMode
                                SearchingStr = SearchingStr.Trim(":").Trim
                                LOGVal.ReadMode = LOGLangs(IndLanguage).GetReadMode(SearchingStr)
                                ' An unrecognised read-mode text is compared against the short
                                ' read-mode preference.
                                If LOGVal.ReadMode = UserSet.eReadMode.NoMode Then
                                    Call SelectError(LOGVal.ReadMode, Props.UserSet.LOGCorVal.ReadModeShort, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadModeStatus)
                                Else
                                    ' Modes ordered after
                                    ' SecureWithNOC2NOAccurateStreamNODisableCache carry three
                                    ' settings in one value; the Select Case splits them into the
                                    ' C2, accurate stream and cache flags, and the mode itself is
                                    ' compared with ReadModeShort. If the log also has separate
                                    ' lines for those settings, whichever line comes later sets
                                    ' the flag.
                                    If (LOGVal.ReadMode > UserSet.eReadMode.SecureWithNOC2NOAccurateStreamNODisableCache) Then
                                        Dim tUtilizeAccurate, tDefeatAudioCache, tC2Pointers As UserSet.eYesNo
                                        Select Case LOGVal.ReadMode
                                            Case UserSet.eReadMode.SecureWithC2AccurateStreamDisableCache
                                                tC2Pointers = UserSet.eYesNo.Yes
                                                tUtilizeAccurate = UserSet.eYesNo.Yes
                                                tDefeatAudioCache = UserSet.eYesNo.Yes
                                            Case UserSet.eReadMode.SecureWithC2AccurateStreamNODisableCache
                                                tC2Pointers = UserSet.eYesNo.Yes
                                                tUtilizeAccurate = UserSet.eYesNo.Yes
                                                tDefeatAudioCache = UserSet.eYesNo.No
                                            Case UserSet.eReadMode.SecureWithNOC2AccurateStreamDisableCache
                                                tC2Pointers = UserSet.eYesNo.No
                                                tUtilizeAccurate = UserSet.eYesNo.Yes
                                                tDefeatAudioCache = UserSet.eYesNo.Yes
                                            Case UserSet.eReadMode.SecureWithNOC2AccurateStreamNODisableCache
                                                tC2Pointers = UserSet.eYesNo.No
                                                tUtilizeAccurate = UserSet.eYesNo.Yes
                                                tDefeatAudioCache = UserSet.eYesNo.No
                                            Case UserSet.eReadMode.SecureWithNOC2NOAccurateStreamDisableCache
                                                tC2Pointers = UserSet.eYesNo.No
                                                tUtilizeAccurate = UserSet.eYesNo.No
                                                tDefeatAudioCache = UserSet.eYesNo.Yes
                                        End Select
                                        LOGVal.MakeUseOfC2Pointers = tC2Pointers
                                        LOGVal.UtilizeAccurateStream = tUtilizeAccurate
                                        LOGVal.DefeatAudioCache = tDefeatAudioCache
                                        Call SelectError(LOGVal.ReadMode, Props.UserSet.LOGCorVal.ReadModeShort, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadModeStatus)
                                    Else
                                        ' Other modes are compared with the full ReadMode
                                        ' preference.
                                        Call SelectError(LOGVal.ReadMode, Props.UserSet.LOGCorVal.ReadMode, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadModeStatus)
                                    End If
                                End If
                            Case LOGLangs(IndLanguage).UtilizeAccurateStream
                                CheckYesNoPars(LOGVal.UtilizeAccurateStream, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.UtilizeAccurateStream, changeDrive, iInfo, Props.UserSet.LOGCorVal.UtilizeAccurateStreamStatus)

                            Case LOGLangs(IndLanguage).DefeatAudioCache
                                CheckYesNoPars(LOGVal.DefeatAudioCache, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.DefeatAudioCache, changeDrive, iInfo, Props.UserSet.LOGCorVal.DefeatAudioCacheStatus)

                            Case LOGLangs(IndLanguage).MakeUseOfC2Pointers
                                CheckYesNoPars(LOGVal.MakeUseOfC2Pointers, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.MakeUseOfC2Pointers, changeDrive, iInfo, Props.UserSet.LOGCorVal.MakeUseOfC2PointersStatus)

                            ' The offset is kept as text; it is compared with the matched drive's
                            ' CorrectionOffset only for a known drive with the table loaded. Both
                            ' are converted to Integer for SelectError, so a non-numeric value
                            ' throws.
                            Case LOGLangs(IndLanguage).ReadOffsetCorrection
                                LOGVal.ReadOffsetCorrection = SearchingStr
                                If n > -1 Then
                                    If isAR Then Call SelectError(LOGVal.ReadOffsetCorrection, Model(n).CorrectionOffset, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadOffsetCorrectionStatus)
                                End If
                            Case LOGLangs(IndLanguage).OverradIntoLead_InAndLead_Out
                                CheckYesNoPars(LOGVal.OverradIntoLead_InAndLead_Out, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_Out, changeDrive, iInfo, Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_OutStatus)

                            Case LOGLangs(IndLanguage).FillUpMissingOffsetSamplesWithSilence
                                CheckYesNoPars(LOGVal.FillUpMissingOffsetSamplesWithSilence, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilence, changeDrive, iInfo, Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilenceStatus)

                            Case LOGLangs(IndLanguage).DeleteLeadingAndTrailingSilentBlocks
                                CheckYesNoPars(LOGVal.DeleteLeadingAndTrailingSilentBlocks, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocks, changeDrive, iInfo, Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocksStatus)

                            Case LOGLangs(IndLanguage).NullSamplesUsedInCRCCalculations
                                CheckYesNoPars(LOGVal.NullSamplesUsedInCRCCalculations, IndLanguage, SearchingStr, Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculations, changeDrive, iInfo, Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculationsStatus)

                            Case LOGLangs(IndLanguage).GapHandling
                                ' Gap handling is mapped through the language's texts and then
                                ' highlighted like the Yes/No settings.
                                LOGVal.GapHandling = LOGLangs(IndLanguage).GetGapHandling(SearchingStr)
                                Call SelectError(LOGVal.GapHandling, Props.UserSet.LOGCorVal.GapHandling, changeDrive, iInfo, Props.UserSet.LOGCorVal.GapHandlingStatus)

                        End Select
                    Else
                        ' Lines without a colon carry the error summary and the per-track entries.
                        ' They are matched by the start of the trimmed line in this order, so a
                        ' line that fits two labels takes the first branch.
                        SearchingStr = SearchingStr.Trim(" ")
                        If SearchingStr.StartsWith(LOGLangs(IndLanguage).ThereWereErrors) Then
                            LOGVal.ThereWereErrors = True
                            Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo), strs(iInfo).Length, changeDrive, Props.UserSet.LOGCorVal.ThereWereErrorsStatus)
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).TrackQuality) Then
                            jInfo = LOGLangs(IndLanguage).TrackQuality.Length
                            ' The text after the label loses spaces and percent signs and is
                            ' parsed with en-US rules, so the decimal point is '.'. Example: "
                            ' 99.8 %" gives 99.8, which is below 100 and is reported, while 100.0
                            ' is not. Text that is not a number throws.
                            Dim trackQual As Double = Double.Parse(System.Text.RegularExpressions.Regex.Replace(SearchingStr.Substring(jInfo), " |%", ""), System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                            If trackQual < 100 Then
                                aTrack.TrackQuality = SearchingStr
                                LOGVal.TrackQuality = -1
                                ' The highlight starts after the label in the untrimmed line:
                                ' label length plus the label's position there. Example: a
                                ' 13-character label found at index 5 highlights from character 18
                                ' to the line end.
                                jInfo += strs(iInfo).IndexOf(LOGLangs(IndLanguage).TrackQuality)
                                Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo) + jInfo, strs(iInfo).Length - jInfo, changeDrive, Props.UserSet.LOGCorVal.TrackQualityStatus)
                            End If
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).CopyAborted) Then
                            ' An abort line closes the current track: it is reported at once and
                            ' aTrack starts over.
                            LOGVal.CopyAborted = True
                            Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo), strs(iInfo).Length, changeDrive, UserSet.eStatus.isError)
                            aTrack.CopyAborted = SearchingStr
                            Call GetTrackerror(aTrack, IndLanguage, changeDrive, rId)
                            aTrack = New sTrack(-1, "", "", "", "", "", "", "", "")
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).Track) Then
                            Dim it As Integer
                            jInfo = LOGLangs(IndLanguage).Track.Length
                            Dim str As String = SearchingStr.Substring(jInfo)
                            ' A number after the Track label starts a new track, and the previous
                            ' one is reported first if it had a number; a Track line without a
                            ' number is ignored.
                            If Int32.TryParse(str.Trim(" "), it) Then
                                If aTrack.track <> -1 Then
                                    Call GetTrackerror(aTrack, IndLanguage, changeDrive, rId)
                                    aTrack = New sTrack(-1, "", "", "", "", "", "", "", "")
                                End If
                                aTrack.track = it
                            End If
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).RangeQuality) Then
                            jInfo = LOGLangs(IndLanguage).RangeQuality.Length
                            Dim rangeQual As Double = Double.Parse(System.Text.RegularExpressions.Regex.Replace(SearchingStr.Substring(jInfo), " |%", ""), System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                            ' A range quality below 100 is handled like a track quality below 100,
                            ' and also marks LOGVal.TrackQuality.
                            If rangeQual < 100 Then
                                aTrack.RangeQuality = SearchingStr
                                LOGVal.TrackQuality = -1
                                jInfo += strs(iInfo).IndexOf(LOGLangs(IndLanguage).RangeQuality)
                                Call selectColor(rtbLOG.GetFirstCharIndexFromLine(iInfo) + jInfo, strs(iInfo).Length - jInfo, changeDrive, Props.UserSet.LOGCorVal.RangeQualityStatus)
                            End If
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).CRCTest) Then
                            ' The CRC values keep their line indexes so GetTrackerror can
                            ' highlight them once the pair is complete.
                            jInfo = LOGLangs(IndLanguage).CRCTest.Length
                            Dim str As String = SearchingStr.Substring(jInfo)
                            aTrack.TestCRC = str.Trim(" ")
                            aTrack.TestCRCInd = iInfo

                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).CRCCopy) Then
                            jInfo = LOGLangs(IndLanguage).CRCCopy.Length
                            Dim str As String = SearchingStr.Substring(jInfo)
                            aTrack.CopyCRC = str.Trim(" ")
                            aTrack.CopyCRCInd = iInfo
                        ElseIf SearchingStr.StartsWith(LOGLangs(IndLanguage).Copy) Then
                            ' The Copy result line ends a track's entry: the track is reported and
                            ' aTrack reset, so the next Track header finds track -1 and does not
                            ' report it a second time.
                            jInfo = LOGLangs(IndLanguage).Copy.Length
                            Dim str As String = SearchingStr.Substring(jInfo)
                            aTrack.Copy = str.Trim(" ")
                            Call GetTrackerror(aTrack, IndLanguage, changeDrive, rId)
                            aTrack = New sTrack(-1, "", "", "", "", "", "", "", "")
                        End If
                    End If
                End If
            Next
        End If
        ' The code starts as Errors and is replaced below from LOGStat, so it ends as Errors only
        ' when the error flag was raised.
        result.message = ""
        result.Code = eErrPar.Errors
        If IndLanguage > -1 Then 'String Language
            ' A track still open at the end, one not closed by a Copy or abort line, is reported
            ' here.
            If aTrack.track <> -1 Then
                Call GetTrackerror(aTrack, IndLanguage, changeDrive, rId)
            End If
            ' The read mode is reported against the same preference it was highlighted against
            ' above.
            If (LOGVal.ReadMode > UserSet.eReadMode.SecureWithNOC2NOAccurateStreamNODisableCache) Then
                result.message += GetErrLOGPar(LOGVal.ReadMode, Props.UserSet.LOGCorVal.ReadModeShort, LOGLangs(IndLanguage).ReadMode, LOGLangs(IndLanguage).GetReadModeStr(LOGVal.ReadMode), Props.UserSet.LOGCorVal.ReadModeStatus)
            Else
                result.message += GetErrLOGPar(LOGVal.ReadMode, Props.UserSet.LOGCorVal.ReadMode, LOGLangs(IndLanguage).ReadMode, LOGLangs(IndLanguage).GetReadModeStr(LOGVal.ReadMode), Props.UserSet.LOGCorVal.ReadModeStatus)
            End If
            result.message += GetErrLOGPar(LOGVal.UtilizeAccurateStream, Props.UserSet.LOGCorVal.UtilizeAccurateStream, LOGLangs(IndLanguage).UtilizeAccurateStream, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.UtilizeAccurateStream), Props.UserSet.LOGCorVal.UtilizeAccurateStreamStatus)
            result.message += GetErrLOGPar(LOGVal.DefeatAudioCache, Props.UserSet.LOGCorVal.DefeatAudioCache, LOGLangs(IndLanguage).DefeatAudioCache, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.DefeatAudioCache), Props.UserSet.LOGCorVal.DefeatAudioCacheStatus)
            result.message += GetErrLOGPar(LOGVal.MakeUseOfC2Pointers, Props.UserSet.LOGCorVal.MakeUseOfC2Pointers, LOGLangs(IndLanguage).MakeUseOfC2Pointers, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.MakeUseOfC2Pointers), Props.UserSet.LOGCorVal.MakeUseOfC2PointersStatus)
            ' A combined read/write offset line is always an error, whatever the preferences say.
            If LOGVal.CombinedReadWriteOffsetCorrection Then
                result.message += LOGLangs(IndLanguage).CombinedReadWriteOffsetCorrection + " (E)" + vbCrLf
                LOGStat.isError = True
            End If
            ' With a known drive, a missing offset line or a value that differs from the table is
            ' an error; with an unknown drive only a warning is added. Example: table "+6" and log
            ' "6" both give 6 in CInt and pass.
            If n > -1 Then
                ' In Visual Basic a String equals Nothing also when it is empty, so an offset line
                ' with no value counts as missing.
                If LOGVal.ReadOffsetCorrection = Nothing Then
                    result.message += "Problem with offset (E)" + vbCrLf
                    LOGStat.isError = True
                Else
                    If isAR Then
                        If CInt(Model(n).CorrectionOffset) <> CInt(LOGVal.ReadOffsetCorrection) Then
                            result.message += LOGLangs(IndLanguage).ReadOffsetCorrection + " : " + LOGVal.ReadOffsetCorrection + " (E)" + vbCrLf
                            LOGStat.isError = True
                        End If
                    End If
                End If
            Else
                result.message += "This CD Drive is not in the database (W)" + vbCrLf
                LOGStat.isWarning = True
            End If
            result.message += GetErrLOGPar(LOGVal.OverradIntoLead_InAndLead_Out, Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_Out, LOGLangs(IndLanguage).OverradIntoLead_InAndLead_Out, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.OverradIntoLead_InAndLead_Out), Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_OutStatus)
            result.message += GetErrLOGPar(LOGVal.FillUpMissingOffsetSamplesWithSilence, Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilence, LOGLangs(IndLanguage).FillUpMissingOffsetSamplesWithSilence, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.FillUpMissingOffsetSamplesWithSilence), Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilenceStatus)
            result.message += GetErrLOGPar(LOGVal.DeleteLeadingAndTrailingSilentBlocks, Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocks, LOGLangs(IndLanguage).DeleteLeadingAndTrailingSilentBlocks, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.DeleteLeadingAndTrailingSilentBlocks), Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocksStatus)
            result.message += GetErrLOGPar(LOGVal.NullSamplesUsedInCRCCalculations, Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculations, LOGLangs(IndLanguage).NullSamplesUsedInCRCCalculations, LOGLangs(IndLanguage).GetYesNoStr(LOGVal.NullSamplesUsedInCRCCalculations), Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculationsStatus)
            result.message += GetErrLOGPar(LOGVal.GapHandling, Props.UserSet.LOGCorVal.GapHandling, LOGLangs(IndLanguage).GapHandling, LOGLangs(IndLanguage).GetGapHandlingStr(LOGVal.GapHandling), Props.UserSet.LOGCorVal.GapHandlingStatus)
            ' rId holds the blocks built by GetTrackerror, one for each track with problems.
            If rId <> "" Then
                result.message += rId + vbCrLf
            End If
            ' The leading line break sets the error summary apart from the track blocks.
            result.message += GetErrEACPar(LOGVal.ThereWereErrors, Props.UserSet.LOGCorVal.ThereWereErrors, vbCrLf + LOGLangs(IndLanguage).ThereWereErrors, Props.UserSet.LOGCorVal.ThereWereErrorsStatus)

        Else
            result.message = "No Read This LOG"
            result.Code = eErrPar.NoRead
        End If

        ' With no flag raised, any collected text is replaced by the success message; NoRead stays
        ' as it is because nothing on that path raises a flag.
        If Not (LOGStat.isError Or LOGStat.isWarning) AndAlso (result.Code <> eErrPar.NoRead) Then
            result.message = "Congratulations!" + vbCrLf + "No setting errors were detected"
            result.Code = eErrPar.OK
        ElseIf LOGStat.isError Then
            result.Code = eErrPar.Errors
        ElseIf LOGStat.isWarning Then
            result.Code = eErrPar.Warnings
        End If
        ' Collapses the selection to the start so the last highlight is not left selected.
        If changeDrive Then
            rtbLOG.SelectionStart = 0
            rtbLOG.SelectionLength = 0
        End If
        Return result
    End Function
    ''' <summary>
    ''' Converts the value text through the language's yes/no words, stores it in the LOGVal field
    ''' passed ByRef and highlights the line when it differs from corVal.
    ''' </summary>
    Private Sub CheckYesNoPars(ByRef p As UserSet.eYesNo, ByVal LanguageInd As Integer, ByVal str As String, ByVal corVal As Integer, ByVal isChange As Boolean, ByVal ind As Integer, ByVal isError As UserSet.eStatus)
        p = LOGLangs(LanguageInd).GetYesNo(str)
        Call SelectError(p, corVal, isChange, ind, isError)
    End Sub
    ''' <summary>
    ''' Works in two full passes over strs: the first finds the "Used drive :" line and looks the
    ''' drive up, the second reads settings by label prefix and gathers per-track results into
    ''' sXLDTrack values. A track is closed at each Tracks header and once at the end. Labels come
    ''' from the single XLDLOGLangs set, with no language detection, so this parser never returns
    ''' NoRead.
    ''' </summary>
    Private Function ReadXLDLOGParameters(ByVal strs() As String, ByVal changeDrive As Boolean) As sErrPar
        XLDLOGVal.DisableAudioCache = ""
        XLDLOGVal.MakeUseOfC2Pointers = ""
        XLDLOGVal.ReadOffsetCorrection = ""
        XLDLOGVal.UseCDParanoiaMode = ""
        XLDLOGVal.UsedDrive = ""
        Dim sep As String = ":"
        Dim sepChar() As Char = sep.ToCharArray()
        LOGStat.isError = False
        LOGStat.isWarning = False
        Dim result As sErrPar
        ' n stays -1, no drive in the database, when the log names none.
        Dim iInfo As Integer, jInfo As Integer, n As Integer = -1, m As Integer

        Dim parts() As String

        Dim LogInd As Integer = strs.Length - 1
        Dim SearchingStr As String
        Dim result_ As String
        ' Every drive line is processed, so if there are several the last one sets n.
        For iInfo = 0 To LogInd
            SearchingStr = strs(iInfo)
            ' The label is 12 characters, so jInfo + 12 points just after its colon. Example: in
            ' "Used drive : ABC DVD-123 (revision 1.0)" the name runs from there to the "(", or to
            ' the line end when there is none.
            jInfo = SearchingStr.IndexOf("Used drive :")
            If jInfo > -1 Then
                jInfo = jInfo + 12
                ' n first holds the end of the name and is then overwritten with the table index.
                n = SearchingStr.IndexOf("(", jInfo)
                If n < 0 Then n = SearchingStr.Length
                If changeDrive Then
                    Dim t As Integer
                    t = rtbLOG.GetFirstCharIndexFromLine(iInfo)
                    rtbLOG.SelectionStart = t + jInfo
                    rtbLOG.SelectionLength = n - jInfo
                    rtbLOG.SelectionFont = SelectionFont
                    rtbLOG.SelectionColor = Color.DarkBlue
                End If
                result_ = SearchingStr.Substring(jInfo, n - jInfo).ToLower
                result_ = result_.Replace("jlms", "liteon").Replace("hl-dt-st", "lgelectronics").Replace("matshita", "panasonic")
                result_ = System.Text.RegularExpressions.Regex.Replace(result_, "[\W-_/]", "")
                If isAR Then
                    n = DriveKeys.IndexOf(result_)
                    If n > -1 Then
                        m = DriveKeys.IndexOf(result_, n + 1)
                        If m > -1 Then
                            If CInt(Model(m).SubmittedBy) > CInt(Model(n).SubmittedBy) Then n = m
                        End If
                    End If
                    If changeDrive Then
                        If n = -1 Then
                            cbCDDrive.SelectedIndex = 0
                        Else
                            cbCDDrive.SelectedIndex = n
                        End If
                    End If
                End If
            End If
        Next
        Dim rId As String = "" 'Report track error
        ' Results before the first Tracks header collect into this track -1 value and are reported
        ' under AllTracks.
        Dim aTrack As New sXLDTrack(-1, "", "", -1, -1, "", "")
        For iInfo = 0 To LogInd
            SearchingStr = strs(iInfo)
            If SearchingStr <> "" Then
                parts = SearchingStr.Split(sepChar, 2)
                If parts.Length > 1 Then
                    result_ = parts(0).Trim(" ")
                    SearchingStr = SearchingStr.Trim(" ")
                    ' Labels are tried in this order, so a line that fits two of them takes the
                    ' first branch.
                    If SearchingStr.StartsWith(XLDLOGLangs.ReadOffsetCorrection) Then
                        XLDLOGVal.ReadOffsetCorrection = parts(1).Trim(" ")
                        If (n > -1) AndAlso isAR Then
                            Call SelectError(XLDLOGVal.ReadOffsetCorrection, Model(n).CorrectionOffset, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadOffsetCorrectionStatus)
                        End If
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.UseCDParanoiaMode) Then
                        XLDLOGVal.UseCDParanoiaMode = XLDLOGVal.GetYesNoMode(parts(1).Trim(" "))
                        ' Paranoia mode passes only when it is Yes and the preferred read mode is
                        ' Secure; in any other case SelectError compares the value with the
                        ' ReadMode preference.
                        If Not ((XLDLOGVal.UseCDParanoiaMode = mXLDLOG.sXLDLOG.eYesNo.Yes) And (Props.UserSet.LOGCorVal.ReadMode = UserSet.eReadMode.Secure)) Then
                            Call SelectError(XLDLOGVal.UseCDParanoiaMode, Props.UserSet.LOGCorVal.ReadMode, changeDrive, iInfo, Props.UserSet.LOGCorVal.ReadModeStatus)
                        End If
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.DisableAudioCache) Then
                        XLDLOGVal.DisableAudioCache = XLDLOGVal.GetOKNo(parts(1).Trim(" "))
                        Call SelectError(XLDLOGVal.DisableAudioCache, Props.UserSet.LOGCorVal.DefeatAudioCache, changeDrive, iInfo, Props.UserSet.LOGCorVal.DefeatAudioCacheStatus)
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.MakeUseOfC2Pointers) Then
                        XLDLOGVal.MakeUseOfC2Pointers = XLDLOGVal.GetYesNo(parts(1).Trim(" "))
                        Call SelectError(XLDLOGVal.MakeUseOfC2Pointers, Props.UserSet.LOGCorVal.MakeUseOfC2Pointers, changeDrive, iInfo, Props.UserSet.LOGCorVal.MakeUseOfC2PointersStatus)
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.CRC32HashTestRun) Then
                        aTrack.CRC32HashTestRun = parts(1).Trim(" ")
                        aTrack.CRC32HashTestRunInd = iInfo
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.CRC32Hash) Then
                        aTrack.CRC32Hash = parts(1).Trim(" ")
                        aTrack.CRC32Hashind = iInfo
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.ReadError) Then
                        ' The count is converted implicitly to Integer, so non-numeric text
                        ' throws; only a count above zero is kept and the text after the colon
                        ' highlighted.
                        Dim i As Integer = parts(1).Trim(" ")
                        If i > 0 Then
                            aTrack.ReadError = parts(1)
                            jInfo = rtbLOG.GetFirstCharIndexFromLine(iInfo)
                            jInfo = jInfo + strs(iInfo).IndexOf(":") + 1
                            Call selectColor(jInfo, strs(iInfo).Length - strs(iInfo).IndexOf(":"), changeDrive, UserSet.eStatus.isError)
                        End If
                    ElseIf SearchingStr.StartsWith(XLDLOGLangs.InconsistencyInErrorSectors) Then
                        Dim i As Integer = parts(1).Trim(" ")
                        If i > 0 Then
                            aTrack.InconsistencyInErrorSectors = parts(1)
                            jInfo = rtbLOG.GetFirstCharIndexFromLine(iInfo)
                            jInfo = jInfo + strs(iInfo).IndexOf(":") + 1
                            Call selectColor(jInfo, strs(iInfo).Length - strs(iInfo).IndexOf(":"), changeDrive, UserSet.eStatus.isError)
                        End If
                    End If
                Else
                    SearchingStr = SearchingStr.Trim(" ")
                    ' A Tracks header closes the previous track; the first header closes the
                    ' starting value, which adds nothing when no result was collected.
                    If SearchingStr.StartsWith(XLDLOGLangs.Tracks) Then
                        Call GetXLDTrackError(aTrack, changeDrive, rId)
                        aTrack = New sXLDTrack(-1, "", "", -1, -1, "", "")
                        jInfo = XLDLOGLangs.Tracks.Length
                        Dim str As String = SearchingStr.Substring(jInfo)
                        Dim iT As Integer
                        If Int32.TryParse(str.Trim(" "), iT) Then
                            aTrack.track = iT
                        End If
                    End If
                End If
            End If
        Next
        ' The last track has no following header, so it is closed here.
        Call GetXLDTrackError(aTrack, changeDrive, rId)
        result.message = ""
        result.Code = eErrPar.Errors
        ' Passing 1 and 0 forces a mismatch, so the paranoia line is added whenever this test
        ' fails, unless its status is NoShow.
        If Not ((XLDLOGVal.UseCDParanoiaMode = mXLDLOG.sXLDLOG.eYesNo.Yes) And (Props.UserSet.LOGCorVal.ReadMode = UserSet.eReadMode.Secure)) Then
            result.message += GetErrLOGPar(1, 0, XLDLOGLangs.UseCDParanoiaMode, XLDLOGVal.GetYesNoModeStr(XLDLOGVal.UseCDParanoiaMode), Props.UserSet.LOGCorVal.ReadModeStatus)
        End If
        result.message += GetErrLOGPar(XLDLOGVal.DisableAudioCache, Props.UserSet.LOGCorVal.DefeatAudioCache, XLDLOGLangs.DisableAudioCache, XLDLOGVal.GetOKNoStr(XLDLOGVal.DisableAudioCache), Props.UserSet.LOGCorVal.DefeatAudioCacheStatus)
        result.message += GetErrLOGPar(XLDLOGVal.MakeUseOfC2Pointers, Props.UserSet.LOGCorVal.MakeUseOfC2Pointers, XLDLOGLangs.MakeUseOfC2Pointers, XLDLOGVal.GetYesNoStr(XLDLOGVal.MakeUseOfC2Pointers), Props.UserSet.LOGCorVal.MakeUseOfC2PointersStatus)
        ' Same offset rules as ReadEACLOGParameters; the offset starts as "", which counts as
        ' Nothing when no offset line was read.
        If n > -1 Then
            If XLDLOGVal.ReadOffsetCorrection = Nothing Then
                result.message += "Problem with offset (E)" + vbCrLf
                LOGStat.isError = True
            Else
                If isAR Then
                    If CInt(Model(n).CorrectionOffset) <> CInt(XLDLOGVal.ReadOffsetCorrection) Then
                        result.message += XLDLOGLangs.ReadOffsetCorrection + " : " + XLDLOGVal.ReadOffsetCorrection + " (E)" + vbCrLf
                        LOGStat.isError = True
                    End If
                End If
            End If
        Else
            result.message += "This CD Drive is not in the database (W)" + vbCrLf
            LOGStat.isWarning = True
        End If
        If rId <> "" Then
            result.message += rId + vbCrLf
        End If
        ' result.Code is never NoRead here, so the code follows LOGStat alone.
        If Not (LOGStat.isError Or LOGStat.isWarning) AndAlso (result.Code <> eErrPar.NoRead) Then
            result.message = "Congratulations!" + vbCrLf + "No setting errors were detected"
            result.Code = eErrPar.OK
        ElseIf LOGStat.isError Then
            result.Code = eErrPar.Errors
        ElseIf LOGStat.isWarning Then
            result.Code = eErrPar.Warnings
        End If
        If changeDrive Then
            rtbLOG.SelectionStart = 0
            rtbLOG.SelectionLength = 0
        End If
        Return result
    End Function
    ''' <summary>
    ''' Appends one block to CRCErr for a track with a hash mismatch between the two runs, a read
    ''' error or inconsistent error sectors, and raises the error flag. The hash lines and their
    ''' highlights are added only when changeDrive is True, while LOGStat.isError is set either way.
    ''' Track -1 is headed with AllTracks.
    ''' </summary>
    Private Sub GetXLDTrackError(ByVal track As sXLDTrack, ByVal changeDrive As Boolean, ByRef CRCErr As String)
        Dim isTestCRC As Integer
        If (track.CRC32Hash = "") OrElse (track.CRC32HashTestRun = "") OrElse (track.CRC32HashTestRun = track.CRC32Hash) Then
            isTestCRC = 0
        Else
            isTestCRC = 1
        End If
        ' Or on an Integer and Booleans converts True to -1, so the result is non-zero when any of
        ' the three conditions holds.
        If (isTestCRC Or (track.ReadError <> "") Or (track.InconsistencyInErrorSectors <> "")) <> 0 Then
            Dim rTrack As String = ""
            If (track.CRC32HashTestRun <> "") AndAlso (track.CRC32Hash <> "") Then
                If track.CRC32Hash <> track.CRC32HashTestRun Then
                    If changeDrive Then
                        rTrack += "  " + XLDLOGLangs.CRC32HashTestRun + " " + track.CRC32HashTestRun + " (E)" + vbCrLf + _
                                  "  " + XLDLOGLangs.CRC32Hash + " " + track.CRC32Hash + " (E)" + vbCrLf

                        Dim i, j As Integer
                        i = rtbLOG.GetFirstCharIndexFromLine(track.CRC32HashTestRunInd)
                        ' The hash is the last word of the line, so the highlight runs from after
                        ' the last space to the line end.
                        j = rtbLOG.Lines(track.CRC32HashTestRunInd).LastIndexOf(" ")
                        Call selectColor(i + j + 1, rtbLOG.Lines(track.CRC32HashTestRunInd).Length - j, changeDrive, UserSet.eStatus.isError)
                        i = rtbLOG.GetFirstCharIndexFromLine(track.CRC32Hashind)
                        j = rtbLOG.Lines(track.CRC32Hashind).LastIndexOf(" ")
                        Call selectColor(i + j + 1, rtbLOG.Lines(track.CRC32Hashind).Length - j, changeDrive, UserSet.eStatus.isError)
                    End If
                End If
            End If
            If track.ReadError <> "" Then
                rTrack += "  " + XLDLOGLangs.ReadError + " : " + track.ReadError + vbCrLf
                ChangeStatus(UserSet.eStatus.isError)
            End If
            If track.InconsistencyInErrorSectors <> "" Then
                rTrack += "  " + XLDLOGLangs.InconsistencyInErrorSectors + " : " + track.InconsistencyInErrorSectors + vbCrLf
                ChangeStatus(UserSet.eStatus.isError)
            End If
            LOGStat.isError = True
            If (track.track > -1) AndAlso (rTrack <> "") Then
                rTrack = XLDLOGLangs.Tracks + " " + CStr(track.track) + vbCrLf + rTrack
            Else
                rTrack = XLDLOGLangs.AllTracks + vbCrLf + rTrack
            End If
            CRCErr += rTrack
        End If
    End Sub
    ''' <summary>
    ''' Raises the LOGStat flag that matches status; NoShow raises nothing, and no flag is ever
    ''' cleared here.
    ''' </summary>
    Private Sub ChangeStatus(ByVal status As UserSet.eStatus)
        If status = UserSet.eStatus.isError Then
            LOGStat.isError = True
        ElseIf status = UserSet.eStatus.isWarning Then
            LOGStat.isWarning = True
        End If
    End Sub
    ''' <summary>
    ''' Suffix that marks a report line as an error or a warning, matching the (E) and (W) used
    ''' elsewhere in the report.
    ''' </summary>
    Private Function eORw(ByVal e As UserSet.eStatus) As String
        If e = UserSet.eStatus.isError Then
            Return " (E)"
        ElseIf e = UserSet.eStatus.isWarning Then
            Return " (W)"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Turns one finished sTrack into a block appended to CRCErr, headed by the track number or,
    ''' for track -1, the language's SelectedRange text. A track qualifies with a CRC mismatch, a
    ''' low quality line whose status is shown, or a suspicious position, timing problem or abort.
    ''' Each included item raises the flag of its status, and the last three are always errors.
    ''' </summary>
    Private Sub GetTrackerror(ByVal track As sTrack, ByVal LanguageInd As Integer, ByVal changeDrive As Boolean, ByRef CRCErr As String)
        Dim isTestCRC As Integer
        ' A CRC mismatch counts only when both CRCs were found in the track.
        If (track.TestCRC = "") OrElse (track.CopyCRC = "") OrElse (track.CopyCRC = track.TestCRC) Then
            isTestCRC = 0
        Else
            isTestCRC = 1
        End If
        Dim isRangeQuality As Integer
        If (track.RangeQuality = "") OrElse (Props.UserSet.LOGCorVal.RangeQualityStatus = UserSet.eStatus.NoShow) Then
            isRangeQuality = 0
        Else
            isRangeQuality = 1
        End If
        Dim isTrackQuality As Integer
        If (track.TrackQuality = "") OrElse (Props.UserSet.LOGCorVal.TrackQualityStatus = UserSet.eStatus.NoShow) Then
            isTrackQuality = 0
        Else
            isTrackQuality = 1
        End If
        If (isTestCRC Or isRangeQuality Or isTrackQuality Or (track.SuspiciousPosition <> "") Or (track.TimingProblem <> "") Or (track.CopyAborted <> "")) <> 0 Then
            Dim rTrack As String = ""
            If track.SuspiciousPosition <> "" Then
                rTrack += track.SuspiciousPosition & vbCrLf
                ChangeStatus(UserSet.eStatus.isError)
            End If
            If track.TimingProblem <> "" Then
                rTrack += track.TimingProblem + vbCrLf
                ChangeStatus(UserSet.eStatus.isError)
            End If
            If (track.RangeQuality <> "") AndAlso (Props.UserSet.LOGCorVal.RangeQualityStatus <> UserSet.eStatus.NoShow) Then
                rTrack += "  " + track.RangeQuality + eORw(Props.UserSet.LOGCorVal.RangeQualityStatus) + vbCrLf
                ChangeStatus(Props.UserSet.LOGCorVal.RangeQualityStatus)
            End If

            If (track.TrackQuality <> "") AndAlso (Props.UserSet.LOGCorVal.TrackQualityStatus <> UserSet.eStatus.NoShow) Then
                rTrack += "  " + track.TrackQuality + eORw(Props.UserSet.LOGCorVal.TrackQualityStatus) + vbCrLf
                ChangeStatus(Props.UserSet.LOGCorVal.TrackQualityStatus)
            End If
            If (track.TestCRC <> "") AndAlso (track.CopyCRC <> "") Then
                If (track.CopyCRC <> track.TestCRC) Then
                    If changeDrive Then
                        ' Both labels are padded to the longer one plus a space so the two CRC
                        ' values line up. Example: labels of 9 and 11 characters give sizeW 12.
                        Dim sizeW As Integer = Math.Max(LOGLangs(LanguageInd).CRCTest.Length, LOGLangs(LanguageInd).CRCCopy.Length) + 1
                        rTrack += "  " + LOGLangs(LanguageInd).CRCTest.PadRight(sizeW, " ") + track.TestCRC + " (E)" + vbCrLf + _
                                 "  " + LOGLangs(LanguageInd).CRCCopy.PadRight(sizeW, " ") + track.CopyCRC + " (E)" + vbCrLf
                        Dim i, j As Integer
                        i = rtbLOG.GetFirstCharIndexFromLine(track.TestCRCInd)
                        j = rtbLOG.Lines(track.TestCRCInd).LastIndexOf(" ")
                        Call selectColor(i + j + 1, rtbLOG.Lines(track.TestCRCInd).Length - j, changeDrive, UserSet.eStatus.isError)
                        i = rtbLOG.GetFirstCharIndexFromLine(track.CopyCRCInd)
                        j = rtbLOG.Lines(track.CopyCRCInd).LastIndexOf(" ")
                        Call selectColor(i + j + 1, rtbLOG.Lines(track.CopyCRCInd).Length - j, changeDrive, UserSet.eStatus.isError)
                    End If
                    ' The mismatch is an error even when changeDrive is False and no text was
                    ' added for it.
                    LOGStat.isError = True
                End If
            End If

            If track.CopyAborted <> "" Then
                rTrack += "  " + track.CopyAborted + " (E)" + vbCrLf
                ChangeStatus(UserSet.eStatus.isError)
            End If

            If (track.track > -1) AndAlso (rTrack <> "") Then
                rTrack = LOGLangs(LanguageInd).Track + " " + CStr(track.track) + vbCrLf + rTrack
            Else
                rTrack = LOGLangs(LanguageInd).SelectedRange + vbCrLf + rTrack
            End If
            CRCErr += rTrack
        End If
    End Sub
    ''' <summary>
    ''' Returns "Name : Value" with (E) or (W) and raises the matching flag when val differs from
    ''' corVal; a negative val or the NoShow status adds nothing. Example: val 0, corVal 1 and
    ''' status isWarning give "Name : Value (W)" and set isWarning.
    ''' </summary>
    Private Function GetErrLOGPar(ByVal val As Integer, ByVal corVal As Integer, ByVal Name As String, ByVal Value As String, ByVal status As UserSet.eStatus) As String
        Dim str As String = ""
        If (val > -1) AndAlso (status <> UserSet.eStatus.NoShow) Then
            If val <> corVal Then
                Dim s As String
                If status = UserSet.eStatus.isError Then
                    LOGStat.isError = True
                    s = " (E)"
                Else
                    LOGStat.isWarning = True
                    s = " (W)"
                End If
                str += Name + " : " + Value + s + vbCrLf
            End If
        End If
        Return str
    End Function
    ''' <summary>
    ''' Boolean counterpart for the error summary: adds just the name when the flag differs from the
    ''' preferred one, and any status besides isError and NoShow counts as a warning.
    ''' </summary>
    Private Function GetErrEACPar(ByVal val As Boolean, ByVal corVal As Boolean, ByVal Name As String, ByVal status As UserSet.eStatus) As String
        Dim str As String = ""
        If (val <> corVal) AndAlso (status <> UserSet.eStatus.NoShow) Then
            str += Name + vbCrLf
            If status = UserSet.eStatus.isError Then
                LOGStat.isError = True
            Else
                LOGStat.isWarning = True
            End If
        End If
        Return str
    End Function
    ''' <summary>
    ''' Highlights the value part of line ind, from after the first colon to the line end, when
    ''' highlighting is on, the status is shown, and val is not negative and differs from corVal.
    ''' Callers pass enum values and offset text, which are converted to Integer on the way in.
    ''' </summary>
    Private Sub SelectError(ByVal val As Integer, ByVal corVal As Integer, ByVal isChange As Boolean, ByVal ind As Integer, ByVal isError As UserSet.eStatus)
        If (isChange AndAlso isError <> UserSet.eStatus.NoShow) AndAlso (val > -1) AndAlso (val <> corVal) Then
            Dim CLR As Color
            Dim t, j As Integer
            t = rtbLOG.GetFirstCharIndexFromLine(ind)
            ' Starting the search at index 1 skips a colon in the first character of the line.
            j = rtbLOG.Lines(ind).IndexOf(":", 1)
            rtbLOG.SelectionStart = t + j + 1
            rtbLOG.SelectionLength = rtbLOG.Lines(ind).Length - j
            If isError = UserSet.eStatus.isError Then
                CLR = CLRError
            Else
                CLR = CLRwarning
            End If
            rtbLOG.SelectionFont = SelectionFont
            rtbLOG.SelectionColor = CLR
        End If
    End Sub
    ''' <summary>
    ''' Shows frmLOGPrefs modally; the current report is not rebuilt when it closes.
    ''' </summary>
    Private Sub tsmiLOGoptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLOGoptions.Click
        Dim f As New frmLOGPrefs
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' True until the encoding menu is built; InitEncodingMenu clears it through its ByRef
    ''' parameter.
    ''' </summary>
    Private CreateEncodingMenuIn As Boolean = True
    ''' <summary>
    ''' Builds the Encoding submenus on first use. cps is filled with every code page the runtime
    ''' lists, and each group table goes to addEncodingIN, which adds only code pages found in cps.
    ''' Afterwards the item for the stored EncodingLOG is checked.
    ''' </summary>
    Private Sub InitEncodingMenu(ByRef CreateEncodingMenu As Boolean, ByVal isOUT As Boolean)
        If CreateEncodingMenu Then
            Dim allEncoding As EncodingInfo() = System.Text.Encoding.GetEncodings()
            Dim e As EncodingInfo
            For Each e In allEncoding
                Dim encoding As Encoding = e.GetEncoding()
                cps.Add(e.CodePage)
            Next

            ' Each table pairs a menu caption with a code page; captions repeat across groups, so
            ' item names are built from the code page instead.
            Dim encARB() As sEncoding = {
                New sEncoding("ASMO 708", 708),
                New sEncoding("ISO 8859-6", 28596),
                New sEncoding("Macintosh", 10004),
                New sEncoding("Windows-1256", 1256)}
            Dim encBAL() As sEncoding = {
                New sEncoding("ISO 8859-4", 28594),
                New sEncoding("ISO 8859-13 (Estonian)", 28603),
                New sEncoding("OEM 775", 775),
                New sEncoding("Windows-1257", 1257)}
            Dim encCYR() As sEncoding = {
                New sEncoding("ISO 8859-5", 28595),
                New sEncoding("KOI8-R", 20866),
                New sEncoding("KOI8-U", 21866),
                New sEncoding("Macintosh", 10007),
                New sEncoding("OEM 855", 855),
                New sEncoding("OEM 866", 866),
                New sEncoding("Windows-1251", 1251)}
            Dim encCEU() As sEncoding = {
                New sEncoding("ISO 8859-2", 28592),
                New sEncoding("Macintosh", 10029),
                New sEncoding("OEM 852", 852),
                New sEncoding("Windows-1250", 1250)}
            Dim encCHN() As sEncoding = {
                New sEncoding("Big5 (Traditional)", 950),
                New sEncoding("GB18030 (Simplified)", 54936),
                New sEncoding("GB2312 (Simplified)", 936),
                New sEncoding("ISO 2022-CN (Simplified)", 50227),
                New sEncoding("Macintosh (Simplified)", 10008),
                New sEncoding("Macintosh (Traditional)", 10002),
                New sEncoding("Simplified (HZ)", 52936),
                New sEncoding("Simplified (EUC-CN)", 51936)}
            Dim encGRE() As sEncoding = {
                New sEncoding("ISO 8859-7", 28597),
                New sEncoding("Macintosh", 10006),
                New sEncoding("Modern (DOS)", 869),
                New sEncoding("OEM 737", 737),
                New sEncoding("Windows-1253", 1253)}
            Dim encHBR() As sEncoding = {
                New sEncoding("Windows 1255", 1255)}
            Dim encJPN() As sEncoding = {
                New sEncoding("EUC", 51932),
                New sEncoding("IBM EBCDIC (Japanese katakana)", 20290),
                New sEncoding("JIS 0208-1990 and 0212-1990", 20932),
                New sEncoding("JIS-Allow 1 byte Kana", 50221),
                New sEncoding("JIS-Allow 1 byte Kana - SO/SI", 50222),
                New sEncoding("JIS (ISO 2022-jp)", 50220),
                New sEncoding("Macintosh", 10001),
                New sEncoding("Shift-JIS", 932)}
            Dim encKOR() As sEncoding = {
                New sEncoding("949", 949),
                New sEncoding("EUK-kr", 51949),
                New sEncoding("ISO 2022-kr", 50225),
                New sEncoding("Johab", 1361),
                New sEncoding("Macintosh", 10003),
                New sEncoding("Wansung ", 20949)}
            Dim encNEU() As sEncoding = {
                New sEncoding("OEM 861: Icelandic", 861),
                New sEncoding("OEM 865: Nordic", 865)}
            Dim encTHA() As sEncoding = {
                New sEncoding("Macintosh", 10021),
                New sEncoding("Windows-874", 874)}
            Dim encTUR() As sEncoding = {
                New sEncoding("ISO 8859-9", 28599),
                New sEncoding("Latin-5", 1026),
                New sEncoding("Macintosh", 10081),
                New sEncoding("OEM 857", 857),
                New sEncoding("Windows-1254", 1254)}
            Dim encVTN() As sEncoding = {
                New sEncoding("Windows-1258", 1258)}
            Dim encWEU() As sEncoding = {
                New sEncoding("ISO 8859-1", 28591),
                New sEncoding("ISO 8859-15", 28605),
                New sEncoding("OEM 850", 850),
                New sEncoding("OEM 858", 858),
                New sEncoding("OEM 860: Portuguese", 860),
                New sEncoding("OEM 863: French", 863),
                New sEncoding("OEM US", 437),
                New sEncoding("Windows-1252", 1252)}

            addEncodingIN(encARB, tsmiiARB)
            addEncodingIN(encBAL, tsmiiBAL)
            addEncodingIN(encCEU, tsmiiCEU)
            addEncodingIN(encCHN, tsmiiCHN)
            addEncodingIN(encCYR, tsmiiCYR)
            addEncodingIN(encGRE, tsmiiGRE)
            addEncodingIN(encHBR, tsmiiHBR)
            addEncodingIN(encJPN, tsmiiJPN)
            addEncodingIN(encKOR, tsmiiKOR)
            addEncodingIN(encNEU, tsmiiNEU)
            addEncodingIN(encTHA, tsmiiTHA)
            addEncodingIN(encTUR, tsmiiTUR)
            addEncodingIN(encVTN, tsmiiVTN)
            addEncodingIN(encWEU, tsmiiWEU)
            ' The saved choice can be checked only after all items exist, because EncodingChange
            ' finds it by name.
            Call EncodingChange(True, "tsmii" + CStr(Props.UserSet.EncodingLOG), tsmiInEncoding, Props.UserSet.EncodingLOG)
            CreateEncodingMenu = False
        End If

    End Sub

    ''' <summary>
    ''' Item names are "tsmii" plus a code page, so Substring(5) gives the number: "tsmii1251"
    ''' yields 1251, and the designer items tsmii0, tsmii1 and tsmii7 yield 0, 1 and 7. The old item
    ''' is unchecked before the setting changes and the new one checked after, then the selected log
    ''' is reloaded in the new encoding.
    ''' </summary>
    Private Sub EncodingInMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmii7.Click, tsmii0.Click, tsmii1.Click
        Call EncodingChange(False, "tsmii" + CStr(Props.UserSet.EncodingLOG), tsmiInEncoding, Props.UserSet.EncodingLOG)
        Props.UserSet.EncodingLOG = CInt(sender.name.substring(5))
        Call EncodingChange(True, "tsmii" + CStr(Props.UserSet.EncodingLOG), tsmiInEncoding, Props.UserSet.EncodingLOG)
        If dgwSelectSrcFile.SelectedRows.Count > 0 Then
            Call ShowLOG(CStr(dgwSelectSrcFile.SelectedRows(0).Cells("cFullName").Value))
        End If
    End Sub
    'Conditions: True Checkin Menu Item | False Uncheckin parent Menu Item
    Public Sub EncodingChange(ByVal ch As Boolean, ByVal itemName As String, ByRef tsmi As ToolStripMenuItem, ByRef par As Integer)
        'Uncheckin own Menu Item
        Dim x As ToolStripMenuItem
        ' searchAllChildren True makes Find look inside the group submenus as well.
        Dim tsmiF() As Object = tsmi.DropDownItems.Find(itemName, True)
        If tsmiF.Length > 0 Then
            x = tsmiF(0)
            x.Checked = ch
            'Uncheckin parent Menu Item
            If par > 10 Then
                ' Every code page in the group tables is above 10, so for those items the owning
                ' group item is checked or unchecked along with them.
                DirectCast(x.OwnerItem, ToolStripMenuItem).Checked = ch
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a menu item for each code page in EPages that the runtime supports, named "tsmii" plus
    ''' the code page and wired to EncodingInMenuClick; unsupported ones are left out.
    ''' </summary>
    Public Sub addEncodingIN(ByVal EPages() As sEncoding, ByVal tsmi As ToolStripMenuItem)
        For Each s As sEncoding In EPages
            ' CodePage is text and is converted to Integer for the lookup in cps.
            If cps.Contains(s.CodePage) Then
                Dim tsmi_ As New ToolStripMenuItem(s.Name, Nothing, AddressOf EncodingInMenuClick)
                tsmi_.Name = "tsmii" + s.CodePage
                tsmi.DropDownItems.Add(tsmi_)
            End If
        Next
    End Sub
    ''' <summary>
    ''' CodePage is kept as a String so that "tsmii" + s.CodePage concatenates; with an Integer
    ''' field, + would attempt a numeric addition and fail on "tsmii".
    ''' </summary>
    Public Structure sEncoding
        Dim Name As String
        Dim CodePage As String
        Public Sub New(ByVal _Name As String, ByVal _CodePage As Integer)
            Name = _Name
            CodePage = _CodePage
        End Sub
    End Structure
    ''' <summary>
    ''' Code pages the runtime supports, filled once by InitEncodingMenu.
    ''' </summary>
    Dim cps As New List(Of Integer)
    ''' <summary>
    ''' The menu is built lazily, the first time the Encoding menu opens.
    ''' </summary>
    Private Sub tsmiInEncoding_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiInEncoding.DropDownOpening
        InitEncodingMenu(CreateEncodingMenuIn, False)
    End Sub

    ''' <summary>
    ''' Check All Logs: reads every listed log in the menu's encoding, gives each row its status,
    ''' counts the results in Stat and shows the counts in frmCheckLogResults.
    ''' </summary>
    Private Sub bTest_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Example: three rows, one missing, one with errors and one clean, end with Total 3, No
        ' Found 1, Were Errors 1 and OK 1.
        Stat = New sEACStat(True)
        For Each row As DataGridViewRow In dgwSelectSrcFile.Rows
            Dim srcName As String = CStr(row.Cells("cFullName").Value)
            Stat.Total += 1
            If Not IO.File.Exists(srcName) Then
                row.Cells("cStatus").Value = "No Found"
                Stat.NoFind += 1
                Continue For
            End If
            ' The lines come from the file, not from rtbLOG, and changeDrive False means no
            ' highlighting and no change to cbCDDrive.
            Dim code As eErrPar = ReadLOGParameters(IO.File.ReadAllLines(srcName, getEncoding(Props.UserSet.EncodingLOG)), False).Code
            row.Cells("cStatus").Value = StatusText(code)
            Select Case code
                Case eErrPar.Errors : Stat.WereErrors += 1
                Case eErrPar.Warnings : Stat.WereWarnings += 1
                Case eErrPar.Blank : Stat.Blank += 1
                Case eErrPar.NoRead : Stat.NoRead += 1
                Case Else : Stat.OK += 1
            End Select
        Next
        ' The results dialog is disposed after it closes, because ShowDialog leaves disposal to
        ' the caller.
        Dim f As New frmCheckLogResults
        f.rtbStatistics.Text = "Total:            " & Stat.Total & vbCrLf & _
                               "OK:               " & Stat.OK & vbCrLf & _
                               "Were Errors:      " & Stat.WereErrors & vbCrLf & _
                               "Were Warnings:    " & Stat.WereWarnings & vbCrLf & _
                               "No Read This LOG: " & Stat.NoRead & vbCrLf & _
                               "Blank Files:      " & Stat.Blank & vbCrLf & _
                               "No Found:         " & Stat.NoFind
        f.ShowDialog()
        f.Dispose()
    End Sub

#Region "Save LOG"
    ''' <summary>
    ''' With a row selected, Save overwrites that row's file in place; otherwise it falls back to
    ''' Save As.
    ''' </summary>
    Private Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSave.Click
        If dgwSelectSrcFile.SelectedRows.Count > 0 Then
            SaveLOG(CStr(dgwSelectSrcFile.SelectedRows(0).Cells("cFullName").Value))
        Else
            Call ShowFileDialog()
        End If
    End Sub
    ''' <summary>
    ''' Writes rtbLOG line by line in the Encoding menu's encoding, overwriting FileName; each line
    ''' gets the writer's line ending, so the line breaks of the source are not kept.
    ''' </summary>
    Public Sub SaveLOG(ByVal FileName As String)
        Dim swLog As New IO.StreamWriter(FileName, False, getEncoding(Props.UserSet.EncodingLOG))
        Dim str As String
        For Each str In rtbLOG.Lines
            swLog.WriteLine(str)
        Next

        swLog.Close()

    End Sub
    Private Sub tsmiSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveAs.Click
        Call ShowFileDialog()
    End Sub
    Public Sub ShowFileDialog()
        ' The dialog suggests "LOG" as the name, and nothing is written if it is cancelled.
        SaveFileDialogLOG.FileName = "LOG"
        If SaveFileDialogLOG.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveLOG(SaveFileDialogLOG.FileName)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Result of one check: Code feeds the status column and the counters, message goes to
    ''' tbErrPar.
    ''' </summary>
    Private Structure sErrPar
        Dim Code As eErrPar
        Dim message As String
    End Structure
    ''' <summary>
    ''' Shape of LOGStat, the flags that decide between OK, Warnings and Errors.
    ''' </summary>
    Public Structure sErr
        Dim isError As Boolean
        Dim isWarning As Boolean
    End Structure
End Class
