''' <summary>
''' Opens small cue sheets written to temporary folders and checks that frmMain shows each track in
''' the grid, the album fields in the text boxes, and a regenerated sheet in tbCUE. TwoTracks keeps
''' one FILE per track, gives the first track a title and the second only a performer, and carries
''' album REM, CATALOG, PERFORMER and TITLE lines. The tree test builds a folder node by hand. It
''' relies on expanding that node to list the folder and on selecting a cue file to open it.
''' </summary>
Public Class OpenCUETests
    Private Const TwoTracks As String = _
        "REM GENRE ""Hard Rock""" & vbLf & "REM DATE 1979" & vbLf & "REM DISCID 8A0B2C03" & vbLf & _
        "REM COMMENT ""ExactAudioCopy v1.0""" & vbLf & "CATALOG 0077774600125" & vbLf & _
        "PERFORMER ""AC/DC""" & vbLf & "TITLE ""Highway to Hell""" & vbLf & _
        "FILE ""01 - Highway to Hell.wav"" WAVE" & vbLf & _
        "  TRACK 01 AUDIO" & vbLf & "    TITLE ""Highway to Hell""" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
        "FILE ""02.wav"" WAVE" & vbLf & _
        "  TRACK 02 AUDIO" & vbLf & "    PERFORMER ""Bon Scott""" & vbLf & "    INDEX 01 00:00:00" & vbLf

    <Fact>
    Sub OpenCUE_ShowsEveryTrackAndTheCUEText()
        Dim f As frmMain = MainForm()
        Dim cue As String = WriteText(NewFolder(), "album.cue", TwoTracks)
        ' A longer sheet shown before is selected whole, as when it is copied.
        f.OpenCUE(WriteText(NewFolder(), "long.cue", "FILE ""a.wav"" WAVE" & vbLf & String.Concat(Enumerable.Range(1, 30).Select(Function(i) "  TRACK " & i & " AUDIO" & vbLf))))
        SelectAllScrolled(f.tbCUE)
        f.OpenCUE(cue)
        Assert.Equal(2, f.dgvMain.Rows.Count)
        Assert.Equal("Highway to Hell", f.dgvMain.Rows(0).Cells("Title").Value)
        Assert.Equal("AC/DC", f.dgvMain.Rows(0).Cells("Performer").Value)
        ' A track without TITLE is given Unknown Title, and a track without PERFORMER takes the
        ' album's performer.
        Assert.Equal("Unknown Title", f.dgvMain.Rows(1).Cells("Title").Value)
        Assert.Equal("Bon Scott", f.dgvMain.Rows(1).Cells("Performer").Value)
        Assert.Equal("02.wav", f.dgvMain.Rows(1).Cells("File").Value)
        Assert.Equal("Highway to Hell", f.tbTitle.Text)
        Assert.Contains("  TRACK 02 AUDIO" & vbCrLf & "    TITLE ""Unknown Title""" & vbCrLf & "    PERFORMER ""Bon Scott""", f.tbCUE.Text)
        Assert.Contains("FILE ""01 - Highway to Hell.wav"" WAVE" & vbCrLf & "  TRACK 01 AUDIO", f.tbCUE.Text)
    End Sub

    <Fact>
    Sub Tree_ListsFoldersFirst_AndOpensASelectedCUE()
        Dim f As frmMain = MainForm()
        Dim folder As String = NewFolder()
        WriteText(folder, "B.cue", TwoTracks)
        WriteText(folder, "a.log", "")
        WriteText(folder, "notes.txt", "")
        Directory.CreateDirectory(Path.Combine(folder, "z"))
        Dim node As TreeNode = f.tvFolders.Nodes.Add(folder, "rip")
        node.Tag = "folder"
        ' The empty child makes the node expandable; expanding it lists the folder's contents in
        ' its place.
        node.Nodes.Add("")
        node.Expand()
        ' Folders come first, then files by name ignoring case; notes.txt is not listed.
        Assert.Equal({"z", "a.log", "B.cue"}, node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        f.tvFolders.SelectedNode = node.Nodes(2)
        Assert.Equal("Highway to Hell", f.tbTitle.Text)
        ' The node is removed so the form's tree no longer holds the temporary folder.
        f.tvFolders.Nodes.Remove(node)
    End Sub
End Class
