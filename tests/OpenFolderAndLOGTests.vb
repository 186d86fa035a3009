''' <summary>
''' Opens audio folders and EAC logs in the main window and checks the grid, text boxes and
''' generated CUE text. It also checks the log reader and virtual CUE builder directly. The tests
''' share module state (mCUE.Props, mCUE.TOC, vars.LOGLangs) and the default frmMain from MainForm,
''' so tests that call ReadLOG first give mCUE.Props a new MyProps. EnglishLog is the common input,
''' edited with Replace or Insert to reach the pregap, missing-filename and bad-row cases.
''' </summary>
Public Class OpenFolderAndLOGTests
    ''' <summary>
    ''' An English EAC log: three tracks, track 2 with a two-second pregap, file names per track.
    ''' </summary>
    Friend Const EnglishLog As String = _
        "Exact Audio Copy V1.0 beta 3 from 29. August 2011" & vbLf & vbLf & _
        "EAC extraction logfile from 16. December 2026, 10:00" & vbLf & vbLf & _
        "Ramones / Ramones" & vbLf & vbLf & _
        "Used drive  : PLEXTOR DVDR   PX-716A   Adapter: 1  ID: 0" & vbLf & vbLf & _
        "Read mode               : Secure" & vbLf & _
        "Utilize accurate stream : Yes" & vbLf & _
        "Defeat audio cache      : Yes" & vbLf & _
        "Make use of C2 pointers : No" & vbLf & vbLf & _
        "Read offset correction                      : 30" & vbLf & _
        "Overread into Lead-In and Lead-Out          : No" & vbLf & _
        "Fill up missing offset samples with silence : Yes" & vbLf & _
        "Delete leading and trailing silent blocks   : No" & vbLf & _
        "Null samples used in CRC calculations       : Yes" & vbLf & _
        "Used interface                              : Native Win32 interface for Win NT & 2000" & vbLf & _
        "Gap handling                                : Appended to previous track" & vbLf & vbLf & _
        "TOC of the extracted CD" & vbLf & vbLf & _
        "     Track |   Start  |  Length  | Start sector | End sector " & vbLf & _
        "    ---------------------------------------------------------" & vbLf & _
        "        1  |  0:00.00 |  3:20.00 |         0    |    14999   " & vbLf & _
        "        2  |  3:20.00 |  2:00.00 |     15000    |    23999   " & vbLf & _
        "        3  |  5:20.00 |  1:00.00 |     24000    |    28499   " & vbLf & vbLf & vbLf & _
        "Track  1" & vbLf & vbLf & _
        "     Filename C:\Music\Ramones\01 - Blitzkrieg Bop.wav" & vbLf & vbLf & _
        "     Peak level 98.0 %" & vbLf & "     Track quality 100.0 %" & vbLf & _
        "     Test CRC 9A3B4C5D" & vbLf & "     Copy CRC 9A3B4C5D" & vbLf & "     Copy OK" & vbLf & vbLf & _
        "Track  2" & vbLf & vbLf & _
        "     Filename C:\Music\Ramones\02 - Beat on the Brat.wav" & vbLf & vbLf & _
        "     Pre-gap length  0:00:02.00" & vbLf & vbLf & _
        "     Peak level 97.0 %" & vbLf & "     Track quality 99.1 %" & vbLf & _
        "     Test CRC 11111111" & vbLf & "     Copy CRC 22222222" & vbLf & "     Copy OK" & vbLf & vbLf & _
        "Track  3" & vbLf & vbLf & _
        "     Filename C:\Music\Ramones\03 - Judy Is a Punk.wav" & vbLf & vbLf & _
        "     Peak level 96.0 %" & vbLf & "     Track quality 100.0 %" & vbLf & _
        "     Test CRC 33333333" & vbLf & "     Copy CRC 33333333" & vbLf & "     Copy OK" & vbLf & vbLf & _
        "No errors occurred" & vbLf & vbLf & "End of status report" & vbLf

    <Fact>
    Sub OpenFolder_MakesOneTrackPerAudioFile()
        Dim f As frmMain = MainForm()
        Dim folder As String = NewFolder()
        ' The names are written out of order, and the expected grid follows their leading numbers;
        ' "Intro" and "Years" lose their prefixes while "03 - 1999" is kept whole.
        For Each name As String In {"03 - 1999.wav", "01 - Intro.wav", "02 - 5 Years.wav"}
            ' Four zero bytes are one sample frame, since WriteWav sets a block align of four
            ' bytes.
            WriteWav(folder, name, New Byte(3) {})
        Next
        f.OpenFolder(folder)
        Assert.Equal(3, f.dgvMain.Rows.Count)
        Assert.Equal({"Intro", "Years", "03 - 1999"}, f.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)).ToArray())
        Assert.Equal("Unknown Performer", f.tbPerformer.Text)
        ' Track 1's INDEX 01 is followed by the second file's FILE line and then TRACK 2, so each
        ' audio file opens its own FILE block.
        Assert.Contains("    INDEX 01 00:00:00" & vbCrLf & "FILE ""02 - 5 Years.wav"" WAVE" & vbCrLf & "  TRACK 2 AUDIO", f.tbCUE.Text)
    End Sub

    <Fact>
    Sub OpenLOG_BuildsTheSheetFromTheTOC()
        Dim f As frmMain = MainForm()
        Dim log As String = WriteText(NewFolder(), "Ramones.log", EnglishLog)
        f.OpenLOG(log)
        Assert.Equal(3, f.dgvMain.Rows.Count)
        ' The log names the disc "Ramones / Ramones", which fills the album title.
        Assert.Equal("Ramones", f.tbTitle.Text)
        Assert.Equal("Beat on the Brat", f.dgvMain.Rows(1).Cells("Title").Value)
        ' The File cell keeps only the name after the "02 - " prefix, without the folder given on
        ' the log's Filename line.
        Assert.Equal("Beat on the Brat.wav", f.dgvMain.Rows(1).Cells("File").Value)
        ' The pregap ends the previous file: 3:20.00 less two seconds.
        Assert.Contains("  TRACK 2 AUDIO" & vbCrLf & "    TITLE ""Beat on the Brat""" & vbCrLf & "    PERFORMER ""Ramones""" & vbCrLf & _
            "    INDEX 00 03:18:00" & vbCrLf & "FILE ""Beat on the Brat.wav"" WAVE" & vbCrLf & "    INDEX 01 00:00:00", f.tbCUE.Text)
        ' Audio before the first track's file is a PREGAP ahead of its INDEX 01.
        f.OpenLOG(WriteText(NewFolder(), "Ramones.log", EnglishLog.Replace("|         0    |", "|        32    |")))
        ' The first row's start sector becomes 32, which at 75 sectors per second is 32 frames,
        ' written as 00:00:32 in mm:ss:ff.
        Assert.Contains("    PREGAP 00:00:32" & vbCrLf & "    INDEX 01 00:00:00" & vbCrLf & "  TRACK 2 AUDIO", f.tbCUE.Text)
    End Sub

    <Fact>
    Sub ReadLOG_ParsesTheTOCAndTheTrackSections()
        mCUE.Props = New MyProps
        Dim row3 As Integer = EnglishLog.IndexOf("        3  |")
        ' An extra row 9 with the start sector "bad" goes just before track 3's row.
        Dim log As String = EnglishLog.Insert(row3, "        9  |  0:00.00 |  1:00.00 |   bad    |    1   " & vbLf)
        Assert.True(mEACLog.ReadLOG(WriteText(NewFolder(), "a.log", log), True))
        ' The header row and the row whose sector does not convert are left out.
        Assert.Equal(3, mCUE.TOC.Count)
        ' TOC is zero-based, so index 1 is track 2, read from its TOC row.
        Assert.Equal(15000, mCUE.TOC(1).StartSector)
        Assert.Equal(23999, mCUE.TOC(1).EndSector)
        Assert.Equal("2:00.00", mCUE.TOC(1).Length)
        Assert.Equal("Ramones", mCUE.TOCTitle.Performer)
        ' Filename holds the bare title, with the folder, "01 - " prefix and extension gone.
        Assert.Equal("Blitzkrieg Bop", mCUE.TOC(0).Filename)
        ' A track with no Pre-gap line leaves PreGapLenght as Nothing, not an empty string.
        Assert.Null(mCUE.TOC(0).PreGapLenght)
        ' The pregap stays as the raw text from the log.
        Assert.Equal("0:00:02.00", mCUE.TOC(1).PreGapLenght)
        Assert.Equal("11111111", mCUE.TOC(1).CRCTest)
        Assert.Equal("22222222", mCUE.TOC(1).CRCCopy)
    End Sub

    <Fact>
    Sub VirtuelCUE_PutsAPregapBeforeTheTrackInOneFile()
        mCUE.Props = New MyProps
        ' With no Filename lines, the log yields one image file named after the log, and no
        ' titles.
        Dim fileName As String = WriteText(NewFolder(), "Ramones.log", EnglishLog.Replace("     Filename", "     Unused"))
        Assert.True(mEACLog.ReadLOG(fileName, True))
        Dim cue As New CUEer
        cue.VirtuelCUE(fileName, True)
        Assert.Equal("FILE ""Ramones.wav"" WAVE", cue.Files.Single().srcFullLine)
        ' Tracks(1) is track 2, and its items from position 4 on are the two index lines.
        Dim second = cue.Tracks(1).items
        Assert.Equal({mCUE.ElType.INDEX00, mCUE.ElType.INDEX01}, second.Skip(4).Select(Function(i) i.Type).ToArray())
        ' Start sector 15000 over 75 sectors per second is 200 seconds, or 03:20:00, and the
        ' two-second pregap puts INDEX 00 at 03:18:00.
        Assert.Equal("03:18:00", second(4).Value)
        Assert.Equal("03:20:00", second(5).Value)
        ' Item 1 is the title, which falls back to "Unknown Title" without file names.
        Assert.Equal("Unknown Title", second(1).Value)
    End Sub

    <Fact>
    Sub VirtuelCUE_NumbersTracksByExtensionThenName()
        Dim folder As String = NewFolder()
        For Each name As String In {"b.flac", "a.flac", "z.wav"}
            File.WriteAllBytes(Path.Combine(folder, name), New Byte(0) {})
        Next
        Dim cue As New CUEer
        cue.VirtuelCUE(folder, False)
        ' The .wav file comes ahead of both .flac files, which follow by name, and every file is
        ' typed WAVE.
        Assert.Equal({"FILE ""z.wav"" WAVE", "FILE ""a.flac"" WAVE", "FILE ""b.flac"" WAVE"}, cue.Files.Select(Function(x) x.srcFullLine).ToArray())
    End Sub

    <Fact>
    Sub NothingFound_LeavesTheWindowSayingSo()
        Dim f As frmMain = MainForm()
        ' The loaded CUE gives the failed log open something to leave unchanged.
        f.OpenCUE(WriteText(NewFolder(), "a.cue", "TITLE ""Kept""" & vbLf & "FILE ""a.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf))
        ' A log without a TOC says so and changes nothing.
        Dim shown = AnswerMessageBoxes(Sub() f.OpenLOG(WriteText(NewFolder(), "no.log", "Exact Audio Copy" & vbLf & "No TOC here" & vbLf)))
        Assert.Contains(shown, Function(t) t.Contains("TOC Block not found in LOG file"))
        Assert.Equal("Kept", f.tbTitle.Text)
        Assert.Equal(1, f.dgvMain.Rows.Count)

        Dim empty As String = NewFolder()
        ' Unlike the failed log, an empty folder clears the grid and writes its message into the
        ' CUE text.
        f.OpenFolder(empty)
        Assert.Equal(0, f.dgvMain.Rows.Count)
        Assert.Equal("No audio files found in " & empty, f.tbCUE.Text)
    End Sub

    <Fact>
    Sub InitEAC_KeepsOneEntryPerLanguage()
        ' A second InitEAC must not add the languages again: there are still five entries, each
        ' with its own marker, and English is last.
        mEACLog.InitEAC()
        mEACLog.InitEAC()
        Assert.Equal(5, vars.LOGLangs.Count)
        Assert.Equal("English", vars.LOGLangs(4).LanguageEnglish)
        Assert.Equal(5, vars.LOGLangs.Select(Function(l) l.LanguageMarker).Distinct().Count())
    End Sub
End Class
