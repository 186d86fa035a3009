''' <summary>
''' Drives the Correct command, the name rules and the mask filler through the main window. Each
''' test opens a sheet with OpenCUE and changes options in the shared mCUE.Props.UserSet. It then
''' clicks a menu item inside AnswerMessageBoxes to collect the reports, and checks the files on
''' disk, the rewritten CUE and the window. UserSet outlives a test, so the options a test changes
''' are set back before it ends. MakeRip gives each rip its own fresh parent, so a folder rename
''' cannot meet another test's folder, and Names lists a folder in ordinal order so the expected
''' arrays are stable.
''' </summary>
Public Class CorrectTests
    Private Const TracksCUE As String = _
        "REM DATE 1979" & vbLf & "PERFORMER ""AC/DC""" & vbLf & "TITLE ""Highway to Hell""" & vbLf & _
        "FILE ""1.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf & "    TITLE ""Highway to Hell""" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
        "FILE ""2.wav"" WAVE" & vbLf & "  TRACK 02 AUDIO" & vbLf & "    TITLE ""Girls Got Rhythm""" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
        "FILE ""3.wav"" WAVE" & vbLf & "  TRACK 03 AUDIO" & vbLf & "    TITLE ""Walk All Over You""" & vbLf & "    INDEX 01 00:00:00" & vbLf

    Private Function Names(ByVal folder As String) As String()
        ' Ordinal order compares character codes, so digits sort before capitals and capitals
        ' before lower case: "03 - ..." comes before "AC_DC ...", and "ABBA" before "other".
        Return Directory.GetFileSystemEntries(folder).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>
    ''' A rip folder inside a fresh parent: the CUE and the given files.
    ''' </summary>
    Private Function MakeRip(ByVal cue As String, ByVal cueName As String, ByVal ParamArray files As String()) As String
        Dim folder As String = Path.Combine(NewFolder(), "rip")
        Directory.CreateDirectory(folder)
        WriteText(folder, cueName, cue)
        For Each name As String In files
            ' Four bytes of sample data each; only the file names matter to these tests.
            WriteWav(folder, name, New Byte(3) {})
        Next
        Return folder
    End Function

    <Fact>
    Sub Correct_RenamesTheTracksRipByTheMasks()
        Dim f As frmMain = MainForm()
        Dim us As UserSet = mCUE.Props.UserSet
        ' Images and video are moved to their subfolders only while these options are on. They are
        ' switched off right after the click, before any assert can fail.
        us.MoveImages = True : us.MoveVideo = True
        Dim folder As String = MakeRip(TracksCUE, "x.cue", "1.wav", "2.wav", "3.wav", "x.log", "cover.jpg", "clip.avi")
        f.OpenCUE(Path.Combine(folder, "x.cue"))
        ' A tree node keyed by the folder path and tagged as a folder lets the test see the node
        ' renamed along with the folder.
        Dim node As TreeNode = f.tvFolders.Nodes.Add(folder, "rip")
        node.Tag = "folder"
        Dim edited As Integer = us.Statistics.EditedCUE
        ' All reports arrive in one message box, and shown holds the text of each box.
        Dim shown = AnswerMessageBoxes(Sub() f.tsmiCorrect.PerformClick())
        us.MoveImages = False : us.MoveVideo = False

        ' The slash in AC/DC becomes "_". The folder name takes performer, year and title; the CUE
        ' and the log take performer and title; each track takes its number and title.
        Dim renamed As String = Path.Combine(Path.GetDirectoryName(folder), "AC_DC - 1979 - Highway to Hell")
        Assert.False(Directory.Exists(folder))
        Assert.Equal({"01 - Highway to Hell.wav", "02 - Girls Got Rhythm.wav", "03 - Walk All Over You.wav", "AC_DC - Highway to Hell.cue", _
                      "AC_DC - Highway to Hell.log", "Covers", "Video"}, Names(renamed))
        Assert.Equal({"cover.jpg"}, Names(Path.Combine(renamed, "Covers")))
        Assert.Equal({"clip.avi"}, Names(Path.Combine(renamed, "Video")))
        Dim cue As String = File.ReadAllText(Path.Combine(renamed, "AC_DC - Highway to Hell.cue"))
        ' The rewritten CUE names the renamed file just before its TRACK line and uses CRLF line
        ' ends, though the source used LF.
        Assert.Contains("FILE ""02 - Girls Got Rhythm.wav"" WAVE" & vbCrLf & "  TRACK 02 AUDIO", cue)
        Assert.Contains("File 2: 2 has been successfully renamed to 02 - Girls Got Rhythm", shown.Single())
        Assert.Contains("cover.jpg has been moved to Covers", shown.Single())
        Assert.Contains("rip has been successfully renamed to AC_DC - 1979 - Highway to Hell", shown.Single())
        ' One correction counts as one edited CUE.
        Assert.Equal(edited + 1, us.Statistics.EditedCUE)
        ' The window shows the CUE it wrote, and the tree the new folder.
        Assert.Equal("02 - Girls Got Rhythm.wav", f.dgvMain.Rows(1).Cells("File").Value)
        Assert.Equal(renamed, node.Name)
        Assert.Equal("AC_DC - 1979 - Highway to Hell", node.Text)
        ' The node is removed so it does not stay in the shared tree.
        f.tvFolders.Nodes.Remove(node)
    End Sub

    <Fact>
    Sub Correct_RenamesAnImageRip_EvenInCaseOnly_AndWritesTheChosenExtension()
        Dim f As frmMain = MainForm()
        Dim us As UserSet = mCUE.Props.UserSet
        Dim cue As String = "TITLE ""Album""" & vbLf & "FILE ""CD Image.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf
        ' The expected FILE line is picked by indexing with extType, so asIt, wav and correct must
        ' be 0, 1 and 2. asIt keeps the sheet's .wav, wav forces .wav, and correct writes .flac,
        ' the extension of the file actually found.
        For Each extType In {mCUE.sExtType.asIt, mCUE.sExtType.wav, mCUE.sExtType.correct}
            Dim folder As String = MakeRip(cue, "album.cue", "CD Image.flac")
            ' FolderMask "rip" leaves the folder name as it is, so folder still points at the rip
            ' after the click.
            us.CUEMask = "%title%" : us.FolderMask = "rip" : us.ExtType = extType
            f.OpenCUE(Path.Combine(folder, "album.cue"))
            AnswerMessageBoxes(Sub() f.tsmiCorrect.PerformClick())
            ' album.cue becomes Album.cue, a change in case only, and the audio file takes the
            ' same name while keeping .flac each time.
            Assert.Equal({"Album.cue", "Album.flac"}, Names(folder))
            Dim written As String = File.ReadAllText(Path.Combine(folder, "Album.cue"))
            Assert.Contains({"FILE ""Album.wav"" WAVE", "FILE ""Album.wav"" WAVE", "FILE ""Album.flac"" WAVE"}(extType), written)
        Next
        ' The masks go back to a new UserSet's values.
        us.CUEMask = New UserSet().CUEMask : us.FolderMask = New UserSet().FolderMask : us.ExtType = mCUE.sExtType.correct
    End Sub

    <Fact>
    Sub Correct_WritesTheCUEInTheOutputEncoding()
        Dim f As frmMain = MainForm()
        Dim us As UserSet = mCUE.Props.UserSet
        Dim folder As String = MakeRip("TITLE ""Album""" & vbLf & "FILE ""a.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf, "a.cue", "a.wav")
        f.OpenCUE(Path.Combine(folder, "a.cue"))
        ' The performer is edited in the window, and the written sheet takes it from there.
        f.tbPerformer.Text = "Кино"
        us.EncodingOut = 3 : us.FolderMask = "rip"
        AnswerMessageBoxes(Sub() f.tsmiCorrect.PerformClick())
        us.EncodingOut = 0 : us.FolderMask = New UserSet().FolderMask
        Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(folder, "Кино - Album.cue"))
        Assert.Contains("PERFORMER ""Кино""", Text.Encoding.GetEncoding(1251).GetString(bytes))
        ' The first quote in the file opens the performer's value, so the next byte is its first
        ' letter. К is the single byte 0xCA in code page 1251, where UTF-8 would give two bytes
        ' starting with 0xD0.
        Assert.Equal(CByte(&HCA), bytes(Array.IndexOf(bytes, CByte(Asc("""")), 0) + 1))
    End Sub

    <Fact>
    Sub NameRules_IllegalNonANSIAndTransliteration()
        Dim us As UserSet = mCUE.Props.UserSet
        ' The option dialogs store what they show on OK.
        OnDialog(Of frmToolsReplaceIllegal)(Sub(d)
                                                d.tbReplaceIllegal.Text = "-"
                                                d.tbNoANSISymbols.Text = "~"
                                                d.bOK.PerformClick()
                                            End Sub)
        MainForm().tsmiReplaceIllegal.PerformClick()
        OnDialog(Of frmTransliterate)(Sub(d)
                                          d.cbTranslitirationNameOnly.Checked = True
                                          d.bOK.PerformClick()
                                      End Sub)
        MainForm().tsmiTransliterate.PerformClick()
        Assert.Equal("-", us.ReplaceSymbol)
        Assert.True(us.Transliterate.NameOnly)

        us.EncodingOut = 3
        ' Colon and question mark become "-", and with transliteration of names on the Cyrillic is
        ' spelled in Latin: "Кино" gives "Kino" and "Ёлка" gives "Yelka".
        Assert.Equal("Kino- Yelka-poyet", mCUE.CorrectName("Кино: Ёлка?поёт", us.ReplaceSymbol, False))
        us.Transliterate.NameOnly = False
        us.EncodingOut = 4
        ' With transliteration off, each of the four Cyrillic letters becomes "~", and ":" and "/"
        ' become "-".
        Assert.Equal("~~~~- AC-DC", mCUE.CorrectName("Кино: AC/DC", us.ReplaceSymbol, False))
        ' A folder name keeps its backslashes.
        Assert.Equal("a\b- c", mCUE.CorrectName("a\b: c", us.ReplaceSymbol, True))
        us.EncodingOut = 0
        ' Words replacements are regular expressions applied only when Active: "\bfeat\.?" with
        ' IgnoreCase turns "FEAT." into "ft.", while the inactive Song rule is skipped.
        us.WordsReplacements.Add(New UserSet.sReplacement With {.Active = True, .IgnoreCase = True, .Before = "\bfeat\.?", .After = "ft."})
        us.WordsReplacements.Add(New UserSet.sReplacement With {.Active = False, .Before = "Song", .After = "X"})
        Assert.Equal("Song ft. Guest", mCUE.CorrectName("Song FEAT. Guest", us.ReplaceSymbol, False))
        us.WordsReplacements.Clear()
        ' The option keeps what the system's ANSI code page holds, whatever the CUE's encoding.
        us.ReplaceNoANSISymbols = True : us.EncodingOut = 1
        ' é is kept and the snowman becomes "~".
        Assert.Equal("Café ~ Snow", mCUE.CorrectName("Café ☃ Snow", us.ReplaceSymbol, False))
        us.ReplaceNoANSISymbols = False : us.EncodingOut = 0
        ' Both symbols go back to "_", the symbol the other tests expect in names such as AC_DC.
        us.ReplaceSymbol = "_" : us.ReplaceNoANSISymbol = "_"
    End Sub

    <Fact>
    Sub FileAndFolderMoves_ReportTheirOutcome()
        Dim folder As String = NewFolder()
        ' A missing source is reported as an error with an empty message.
        Dim missing As mCUE.sFileReport = mCUE.RenameFile(Path.Combine(folder, "none.wav"), Path.Combine(folder, "b.wav"))
        Assert.Equal(mCUE.FileReport.isError, missing.Code)
        Assert.Equal("", missing.Msg)
        WriteText(folder, "a.wav", "")
        ' A rename that differs only in case succeeds and leaves one entry, named A.wav.
        Assert.Equal(mCUE.FileReport.Renamed, mCUE.RenameFile(Path.Combine(folder, "a.wav"), Path.Combine(folder, "A.wav")).Code)
        Assert.Equal({"A.wav"}, Names(folder))

        Dim parent As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(parent, "abba"))
        Directory.CreateDirectory(Path.Combine(parent, "other"))
        ' A destination that already exists under another name is refused.
        Assert.Equal(mCUE.FolderReport.DstExists, mCUE.RenameFolder(Path.Combine(parent, "abba"), Path.Combine(parent, "other")).Code)
        ' A rename of the folder that changes only its case succeeds.
        Assert.Equal(mCUE.FolderReport.isOK, mCUE.RenameFolder(Path.Combine(parent, "abba"), Path.Combine(parent, "ABBA")).Code)
        Assert.Equal({"ABBA", "other"}, Names(parent))
        Assert.Equal(mCUE.FolderReport.NoFind, mCUE.RenameFolder(Path.Combine(parent, "gone"), Path.Combine(parent, "new")).Code)

        ' A sheet whose folder is gone leaves nothing to correct.
        Dim f As frmMain = MainForm()
        Dim gone As String = MakeRip(TracksCUE, "x.cue", "1.wav")
        ' The sheet is loaded first and its folder deleted afterwards, so Correct meets a sheet
        ' with nothing left on disk.
        f.OpenCUE(Path.Combine(gone, "x.cue"))
        Directory.Delete(gone, True)
        Assert.Contains("Nothing to correct", AnswerMessageBoxes(Sub() f.tsmiCorrect.PerformClick()).Single())
    End Sub

    <Fact>
    Sub FillMask_FillsAlbumAndTrackFields()
        Dim f As frmMain = OpenThreeTracks()
        ' The year is read from the window's text box when the mask is filled.
        f.tbYear.Text = "2001"
        ' srcFullPath serves as a folder here; the a.wav written into it lets %format% give WAV.
        WriteWav(mCUE.NEWCUE.Summary.srcFullPath, "a.wav", New Byte(3) {})
        Assert.Equal("Band - 2001 - Album", mCorrect.FillMask("%performer% - %year% - %title%", -1))
        ' Track index 1 is the second track: %N% gives 2, %NN% gives 02 and %NNN% gives 002.
        Assert.Equal("2-02-002 Two (Band) WAV", mCorrect.FillMask("%N%-%NN%-%NNN% %tracktitle% (%trackperformer%) %format%", 1))
        ' Index -1 is the album level, where the track fields are empty and only the space between
        ' them is left.
        Assert.Equal(" ", mCorrect.FillMask("%NN% %tracktitle%", -1))

        ' A double-click on the header (row -1) of an empty saved-masks list loads nothing.
        Dim thrown As Exception = Nothing
        OnDialog(Of frmMaskEditor)(Sub(d)
                                       d.dgwSavedMasks.Rows.Clear()
                                       Try
                                           ' The private handler is invoked through reflection
                                           ' with row -1, as a header double-click would give. Any
                                           ' exception, TargetInvocationException included, is
                                           ' kept for the assert.
                                           GetType(frmMaskEditor).GetMethod("dgwSavedMasks_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.dgwSavedMasks, New DataGridViewCellEventArgs(0, -1)})
                                       Catch ex As Exception
                                           thrown = ex
                                       End Try
                                       d.bCancel.PerformClick()
                                   End Sub)
        f.tsmiFolderMask.PerformClick()
        Assert.Null(thrown)
    End Sub
End Class
