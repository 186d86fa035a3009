''' <summary>
''' Checks the log checker against variants of one English rip log built by string replacement, and
''' against a log in a second ripper's format held in XLDLog. Report fills a fresh frmShowLOGFile
''' with a log and calls UpdateReport. It returns the error panel text and the drive name joined by
''' a bar, so one assert can cover both. The settings tests change the shared mCUE.Props.UserSet and
''' put back what they change, because later tests read the same object.
''' </summary>
Public Class LOGTests
    ''' <summary>
    ''' CleanLog makes the copy CRC equal the test CRC and the track quality 100 %, which leaves no
    ''' error or warning. The faulty run below reports the unreplaced pair as a test CRC error and a
    ''' 99.1 % quality warning.
    ''' </summary>
    Private Shared ReadOnly CleanLog As String = OpenFolderAndLOGTests.EnglishLog.Replace("Copy CRC 22222222", "Copy CRC 11111111").Replace("99.1 %", "100.0 %")
    ''' <summary>
    ''' FaultyLog turns cache defeating off and inserts a suspicious position after the pre-gap
    ''' line; each of these counts as an error.
    ''' </summary>
    Private Shared ReadOnly FaultyLog As String = OpenFolderAndLOGTests.EnglishLog.Replace("Defeat audio cache      : Yes", "Defeat audio cache      : No") _
        .Replace("     Pre-gap length  0:00:02.00", "     Pre-gap length  0:00:02.00" & vbLf & vbLf & "     Suspicious position 0:02:20")
    ''' <summary>
    ''' The test and copy hashes match and no read errors are listed, so the drive check accepts
    ''' this log with offset 30.
    ''' </summary>
    Friend Const XLDLog As String = _
        "X Lossless Decoder version 20080812 (102.1)" & vbLf & vbLf & "XLD extraction logfile from 2008-08-20 21:01:35 +0900" & vbLf & vbLf & _
        "Ramones / Ramones" & vbLf & vbLf & "Used drive : PLEXTOR DVDR   PX-716A (revision 1.11)" & vbLf & vbLf & _
        "Use cdparanoia mode     : YES (CDParanoia III 10.2)" & vbLf & "Disable audio cache     : OK" & vbLf & _
        "Make use of C2 Pointers : NO" & vbLf & "Read offset correction  : 30" & vbLf & "Max retry count         : 20" & vbLf & vbLf & _
        "All Tracks" & vbLf & "    CRC32 hash               : 5A6B7C8D" & vbLf & vbLf & _
        "Track 01" & vbLf & "    Filename : /Music/01.wav" & vbLf & vbLf & _
        "    CRC32 hash (test run)  : 11223344" & vbLf & "    CRC32 hash             : 11223344" & vbLf & _
        "    Statistics" & vbLf & "        Read error                           : 0" & vbLf & _
        "        Inconsistency in error sectors       : 0" & vbLf & vbLf & "No errors occurred" & vbLf & vbLf & "End of status report" & vbLf

    Private Function Report(ByVal log As String) As String
        Dim f As New frmShowLOGFile
        ' Logs are written here with LF line ends and are converted to CRLF before parsing.
        f.rtbLOG.Text = log.Replace(vbLf, vbCrLf)
        f.UpdateReport()
        Dim text As String = f.tbErrPar.Text & "|" & f.cbCDDrive.Text
        ' Each call builds and disposes its own form, so no state carries from one report to the
        ' next.
        f.Dispose()
        Return text
    End Function

    <Fact>
    Sub CheckLOGFiles_ShowsEachLogsReport_AndCheckAllCountsThem()
        Dim f As frmMain = MainForm()
        Dim folder As String = NewFolder()
        WriteText(folder, "1 clean.log", CleanLog)
        WriteText(folder, "2 faulty.log", FaultyLog)
        WriteText(folder, "3 xld.log", XLDLog)
        WriteText(folder, "4 empty.log", "")
        WriteText(folder, "5 other.log", "no drive in here")
        f.OpenCUE(WriteText(folder, "a.cue", "FILE ""a.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf))
        Dim counts As String = ""
        OnDialog(Of frmShowLOGFile)(Sub(d)
                                        ' Setting CurrentCell selects a log and refreshes the
                                        ' report shown for it.
                                        d.dgwSelectSrcFile.CurrentCell = d.dgwSelectSrcFile.Rows(0).Cells(1)
                                        Assert.StartsWith("Congratulations!", d.tbErrPar.Text)
                                        Assert.Equal("OK", d.dgwSelectSrcFile.Rows(0).Cells("cStatus").Value)
                                        d.dgwSelectSrcFile.CurrentCell = d.dgwSelectSrcFile.Rows(1).Cells(1)
                                        Assert.Contains("Defeat audio cache : No (E)", d.tbErrPar.Text)
                                        Assert.Contains("Suspicious position 0:02:20 (E)", d.tbErrPar.Text)
                                        Assert.Contains("Test CRC 11111111 (E)", d.tbErrPar.Text)
                                        Assert.Contains("Track quality 99.1 % (W)", d.tbErrPar.Text)
                                        ' The log shown is selected whole, as when it is copied.
                                        SelectAllScrolled(d.rtbLOG)
                                        ' The inner handler is registered before bTest, whose
                                        ' click shows the results dialog; counts captures its text
                                        ' for the assert outside.
                                        d.dgwSelectSrcFile.CurrentCell = d.dgwSelectSrcFile.Rows(2).Cells(1)
                                        OnDialog(Of frmCheckLogResults)(Sub(r)
                                                                            counts = r.rtbStatistics.Text
                                                                            r.bOK.PerformClick()
                                                                        End Sub)
                                        d.bTest.PerformClick()
                                        ' Statuses follow the file order: both clean logs are OK,
                                        ' the faulty one is Error, the empty one is Blank File and
                                        ' the driveless one is No Read This LOG.
                                        Assert.Equal({"OK", "Error", "OK", "Blank File", "No Read This LOG"}, d.dgwSelectSrcFile.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("cStatus").Value)).ToArray())
                                        d.bCancel.PerformClick()
                                    End Sub)
        f.tsmiCheckLOG.PerformClick()
        ' The totals match the statuses above: five files, two OK, one each with errors, unread
        ' and blank, and none under warnings or No Found.
        Assert.Matches("Total: +5\s+OK: +2\s+Were Errors: +1\s+Were Warnings: +0\s+No Read This LOG: +1\s+Blank Files: +1\s+No Found: +0", counts)
    End Sub

    <Fact>
    Sub DriveNames_AreMatchedToTheOffsetDatabase()
        ' Only the drive name changes, so the report shows the database name for this drive and
        ' judges the read offset against its entry: 667 passes and 6 is an error.
        Dim lg As String = CleanLog.Replace("PLEXTOR DVDR   PX-716A", "HL-DT-ST DVDRAM GH22NS50")
        Assert.Equal("Congratulations!" & vbCrLf & "No setting errors were detected|LG Electronics - DVDRAM GH22NS50", Report(lg.Replace(": 30", ": 667")))
        Assert.Contains("Read offset correction : 6 (E)", Report(lg.Replace(": 30", ": 6")))
        ' An unknown drive name is a warning, not an error.
        Assert.Contains("This CD Drive is not in the database (W)", Report(CleanLog.Replace("PLEXTOR DVDR   PX-716A", "NO SUCH DRIVE 1")))
        Assert.StartsWith("Congratulations!", Report(XLDLog))
        ' The second-format log is checked the same way: 30 passes for its drive and 48 does not.
        Assert.Contains("Read offset correction : 48 (E)", Report(XLDLog.Replace(": 30", ": 48")))
    End Sub

    <Fact>
    Sub CombinedReadModes_StandForTheirSettings()
        ' The four separate read settings are folded into one combined read mode line. Secure with
        ' no C2, accurate stream and cache defeat matches what the split lines are expected to
        ' say.
        Dim old As String = CleanLog.Replace("Read mode               : Secure" & vbLf & "Utilize accurate stream : Yes" & vbLf & "Defeat audio cache      : Yes" & vbLf & "Make use of C2 pointers : No", _
                                             "Read mode               : Secure with NO C2, accurate stream, disable cache")
        Assert.StartsWith("Congratulations!", Report(old))
        ' Changing only the C2 part makes the whole combined line an error.
        Assert.Contains("Read mode : Secure with C2, accurate stream, disable cache (E)", Report(old.Replace("NO C2", "C2")))
        Assert.Contains("Read mode : Burst (E)", Report(CleanLog.Replace(": Secure", ": Burst")))
    End Sub

    <Fact>
    Sub Statuses_ReportAsErrorWarningOrNothing()
        Dim us As UserSet = mCUE.Props.UserSet
        Dim faulty As String = CleanLog.Replace("Defeat audio cache      : Yes", "Defeat audio cache      : No")
        ' Each status setting decides how one finding is reported: isWarning gives (W), NoShow
        ' hides it so the report passes, and isError is restored for the tests that follow.
        us.LOGCorVal.DefeatAudioCacheStatus = UserSet.eStatus.isWarning
        Assert.Contains("Defeat audio cache : No (W)", Report(faulty))
        us.LOGCorVal.DefeatAudioCacheStatus = UserSet.eStatus.NoShow
        Assert.StartsWith("Congratulations!", Report(faulty))
        us.LOGCorVal.DefeatAudioCacheStatus = UserSet.eStatus.isError
        ' Empty text and text with no drive line get their own status messages instead of a
        ' settings report.
        Assert.StartsWith("Blank File", Report(""))
        Assert.StartsWith("No Read This LOG", Report("Exact Audio Copy" & vbLf & "no drive line"))
    End Sub

    <Fact>
    Sub LOGOptions_DefaultPutsTheUsualSecureSettingsBack()
        ' InitEAC runs before the dialog opens, and the dialog then shows English as its language.
        mEACLog.InitEAC()
        OnDialog(Of frmLOGPrefs)(Sub(p)
                                     Assert.Equal("English", p.cbLanguage.Text)
                                     ' Index 1 of the cache list stands for No and index 2 of the
                                     ' read mode list for Burst, as the asserts after OK show.
                                     p.cbDefeatAudioCache.SelectedIndex = 1
                                     p.cbReadMode.SelectedIndex = 2
                                     p.bOK.PerformClick()
                                 End Sub)
        ' ShowDialog runs the handler above, and its OK stores the choices in LOGCorVal.
        Using p As New frmLOGPrefs
            p.ShowDialog()
        End Using
        Assert.Equal(UserSet.eYesNo.No, mCUE.Props.UserSet.LOGCorVal.DefeatAudioCache)
        Assert.Equal(UserSet.eReadMode.Burst, mCUE.Props.UserSet.LOGCorVal.ReadModeShort)
        ' Secure with C2 and no cache defeat: accurate stream Yes names its combined mode, No has none.
        For Each c As Object() In {New Object() {0, UserSet.eReadMode.SecureWithC2AccurateStreamNODisableCache}, New Object() {1, UserSet.eReadMode.Burst}}
            OnDialog(Of frmLOGPrefs)(Sub(p)
                                         p.cbReadMode.SelectedIndex = 0
                                         p.cbMakeUseOfC2Pointers.SelectedIndex = 0
                                         p.cbUtilizeAccurateStream.SelectedIndex = CInt(c(0))
                                         p.bOK.PerformClick()
                                     End Sub)
            Using p As New frmLOGPrefs
                p.ShowDialog()
            End Using
            Assert.Equal(c(1), mCUE.Props.UserSet.LOGCorVal.ReadModeShort)
        Next
        OnDialog(Of frmLOGPrefs)(Sub(p)
                                     Assert.Equal("No", p.cbDefeatAudioCache.Text)
                                     ' Default resets the boxes to Yes and Secure. After OK,
                                     ' LOGCorVal equals DefaultLOGCorVal, so the shared settings
                                     ' are back at their defaults.
                                     p.bDefault.PerformClick()
                                     Assert.Equal("Yes", p.cbDefeatAudioCache.Text)
                                     Assert.Equal("Secure", p.cbReadMode.Text)
                                     p.bOK.PerformClick()
                                 End Sub)
        Using p As New frmLOGPrefs
            p.ShowDialog()
        End Using
        Assert.Equal(UserSet.DefaultLOGCorVal(), mCUE.Props.UserSet.LOGCorVal)
    End Sub
End Class
