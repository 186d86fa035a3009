''' <summary>
''' The main window: the folder tree, the album fields, one grid row per track and the CUE text
''' as it will be written. Every dialog copies its TopMost.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' True while the fields and grid are filled from NEWCUE, so their change events do not write
    ''' back.
    ''' </summary>
    Private isLoading As Boolean = False
    ''' <summary>
    ''' True while the sheet is the TOC of a log, whose sectors then give the disc id.
    ''' </summary>
    Private fromLOG As Boolean = False

#Region "Start and exit"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Props = MyProps.Load(MyProps.FileName)
        Props.UserSet.Statistics.StartupProgram += 1
        Me.Size = New Size(Props.View.Width, Props.View.Height)
        If Props.View.Maximized Then Me.WindowState = FormWindowState.Maximized
        tvFolders.TreeViewNodeSorter = New NodeSorter
        LoadDrives()
        BuildEncodingMenu(tsmiEncodingIn, Props.UserSet.EncodingIn)
        BuildEncodingMenu(tsmiEncodingOut, Props.UserSet.EncodingOut)
        If Props.UserSet.CheckUpdateInStart Then
            myAppPref.ShowDialog = False
            WEB.DownloadDataInBackground(myAppPref.CheckUpdateURI)
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Props.View.Maximized = (Me.WindowState = FormWindowState.Maximized)
        If Me.WindowState = FormWindowState.Normal Then
            Props.View.Width = Me.Width
            Props.View.Height = Me.Height
        End If
        Props.Save(MyProps.FileName)
    End Sub

    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub

    Private Sub tsmiAlwaysOnTop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAlwaysOnTop.CheckedChanged
        Me.TopMost = tsmiAlwaysOnTop.Checked
    End Sub
#End Region

#Region "Folder tree"
    ''' <summary>
    ''' One "disk" node per ready drive; folders and files are loaded when a node expands.
    ''' </summary>
    Private Sub LoadDrives()
        tvFolders.Nodes.Clear()
        For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives()
            If d.IsReady AndAlso (d.DriveType = IO.DriveType.Fixed OrElse d.DriveType = IO.DriveType.Removable _
                OrElse d.DriveType = IO.DriveType.CDRom OrElse d.DriveType = IO.DriveType.Network) Then
                AddNode(tvFolders.Nodes, d.Name, d.Name, "disk")
            End If
        Next
    End Sub

    Private Function AddNode(ByVal nodes As TreeNodeCollection, ByVal text As String, ByVal path As String, ByVal tag As String) As TreeNode
        Dim node As TreeNode = nodes.Add(path, text)
        node.Tag = tag
        ' A placeholder child gives folders their expand sign until they are loaded.
        If tag <> "file" Then node.Nodes.Add("")
        Return node
    End Function

    ''' <summary>
    ''' Lists subfolders and the CUE, LOG and audio files of a folder node.
    ''' </summary>
    Private Sub tvFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFolders.BeforeExpand
        Dim node As TreeNode = e.Node
        If node.Nodes.Count = 1 AndAlso node.Nodes(0).Text = "" AndAlso node.Nodes(0).Name = "" Then
            node.Nodes.Clear()
            Try
                For Each folder As String In IO.Directory.GetDirectories(node.Name)
                    AddNode(node.Nodes, IO.Path.GetFileName(folder), folder, "folder")
                Next
                For Each fileName As String In IO.Directory.GetFiles(node.Name)
                    Dim ext As String = IO.Path.GetExtension(fileName).TrimStart("."c).ToLower
                    If ext = "cue" OrElse ext = "log" OrElse Array.IndexOf(myAppPref.extAudioFiles, ext) > -1 Then
                        AddNode(node.Nodes, IO.Path.GetFileName(fileName), fileName, "file")
                    End If
                Next
            Catch ex As Exception
                ' A folder that cannot be read stays empty.
            End Try
            ' Mono does not sort nodes added after the sorter was set.
            tvFolders.Sort()
        End If
    End Sub

    ''' <summary>
    ''' A CUE opens as it is, a LOG through its TOC, a folder or audio file as the folder's sheet.
    ''' </summary>
    Private Sub tvFolders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterSelect
        If CStr(e.Node.Tag) = "folder" Then
            OpenFolder(e.Node.Name)
        ElseIf CStr(e.Node.Tag) = "file" Then
            Select Case IO.Path.GetExtension(e.Node.Name).ToLower
                Case ".cue" : OpenCUE(e.Node.Name)
                Case ".log" : OpenLOG(e.Node.Name)
                Case Else : OpenFolder(IO.Path.GetDirectoryName(e.Node.Name))
            End Select
        End If
    End Sub
#End Region

#Region "Open"
    Private Sub tsmiOpenCUE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenCUE.Click
        ofdOpen.Filter = "CUE sheets (*.cue)|*.cue|All files (*.*)|*.*"
        If ofdOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then OpenCUE(ofdOpen.FileName)
    End Sub

    Private Sub tsmiOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenFolder.Click
        If fbdFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then OpenFolder(fbdFolder.SelectedPath)
    End Sub

    Private Sub tsmiOpenLOG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenLOG.Click
        ofdOpen.Filter = "Rip logs (*.log)|*.log|All files (*.*)|*.*"
        If ofdOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then OpenLOG(ofdOpen.FileName)
    End Sub

    ''' <summary>
    ''' Builds a sheet from the folder's audio files, one track each. A folder without audio
    ''' files leaves an empty sheet and says so.
    ''' </summary>
    Public Sub OpenFolder(ByVal Folder As String)
        NEWCUE = New CUEer
        fromLOG = False
        NEWCUE.VirtuelCUE(Folder, False)
        NEWCUE.ParsingCUEFILESstr()
        RefreshCUE(True)
        If NEWCUE.Summary.TypeOfRip = mCUE.TypeOfRip.unknow Then tbCUE.Text = "No audio files found in " & Folder
    End Sub

    ''' <summary>
    ''' Builds a sheet from the TOC of a rip log. A log without a TOC changes nothing; ReadLOG
    ''' says why.
    ''' </summary>
    Public Sub OpenLOG(ByVal FileName As String)
        If mEACLog.ReadLOG(FileName, True) Then
            NEWCUE = New CUEer
            fromLOG = True
            NEWCUE.VirtuelCUE(FileName, True)
            NEWCUE.ParsingCUEFILESstr()
            RefreshCUE(True)
        End If
    End Sub

    ''' <summary>
    ''' Reads a CUE sheet into a new NEWCUE, in Props.UserSet.EncodingIn, and shows it.
    ''' </summary>
    Public Sub OpenCUE(ByVal FileName As String)
        NEWCUE = New CUEer
        fromLOG = False
        NEWCUE.ReadCUEFromFile(FileName, Nothing)
        NEWCUE.ParsingCUEFILESstr()
        RefreshCUE(True)
    End Sub
#End Region

#Region "CUE view"
    ''' <summary>
    ''' Shows NEWCUE: with RefreshGrid the album fields and grid are filled again; the CUE text is
    ''' always rebuilt.
    ''' </summary>
    Public Sub RefreshCUE(ByVal RefreshGrid As Boolean)
        If RefreshGrid Then
            isLoading = True
            tbPerformer.Text = NEWCUE.Title.Performer
            tbTitle.Text = NEWCUE.Title.Title
            tbGenre.Text = NEWCUE.Title.Genre
            tbYear.Text = NEWCUE.Title.Year
            tbDiscID.Text = NEWCUE.Title.DiscID
            tbComment.Text = NEWCUE.Title.Comment
            tbCatalog.Text = NEWCUE.Title.Catalog
            dgvMain.Rows.Clear()
            Dim fileName As String = ""
            Dim fileIndex As Integer = HeaderFileCount()
            If fileIndex > 0 Then fileName = NEWCUE.Files(0).srcFullLine
            For i As Integer = 0 To NEWCUE.Tracks.Count - 1
                dgvMain.Rows.Add()
                ' A track shows the file its INDEX 01 lies in: the last FILE line before it. A
                ' FILE line after INDEX 01 is the next track's.
                dgvMain.Rows(i).Cells("File").Value = FileNameOfLine(fileName)
                For Each item As mCUE.CUEString In NEWCUE.Tracks(i).items
                    If item.Type = mCUE.ElType.File Then
                        fileName = item.Value
                    ElseIf item.Type = mCUE.ElType.INDEX01 Then
                        dgvMain.Rows(i).Cells("File").Value = FileNameOfLine(fileName)
                    End If
                Next
                SetTags(dgvMain.Rows(i), i, NEWCUE.Tracks.Count - 1)
            Next
            isLoading = False
        End If
        ' Mono's TextBox throws when its text is replaced under a multi-line selection.
        tbCUE.Select(0, 0)
        tbCUE.Text = GetCUEText()
    End Sub

    ''' <summary>
    ''' The name between the quotes of a FILE line.
    ''' </summary>
    Private Function FileNameOfLine(ByVal line As String) As String
        Dim first As Integer = line.IndexOf("""")
        Dim last As Integer = line.LastIndexOf("""")
        If first > -1 AndAlso last > first Then Return line.Substring(first + 1, last - first - 1)
        Return line.Trim(" "c)
    End Function

#End Region

#Region "Edit"
    Private Sub AlbumField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPerformer.TextChanged, _
        tbTitle.TextChanged, tbGenre.TextChanged, tbYear.TextChanged, tbDiscID.TextChanged, tbComment.TextChanged, tbCatalog.TextChanged
        If isLoading Then Exit Sub
        NEWCUE.Title.Performer = tbPerformer.Text
        NEWCUE.Title.Title = tbTitle.Text
        NEWCUE.Title.Genre = tbGenre.Text
        NEWCUE.Title.Year = tbYear.Text
        NEWCUE.Title.DiscID = tbDiscID.Text
        NEWCUE.Title.Comment = tbComment.Text
        NEWCUE.Title.Catalog = tbCatalog.Text
        RefreshCUE(False)
    End Sub

    ''' <summary>
    ''' The grid column that edits each element type.
    ''' </summary>
    Private Function ColumnType(ByVal Column As String) As mCUE.ElType
        Select Case Column
            Case "Performer" : Return mCUE.ElType.Performer
            Case "Title" : Return mCUE.ElType.Title
            Case "Songwriter" : Return mCUE.ElType.SONGWRITER
            Case Else : Return mCUE.ElType.UnKnowElem
        End Select
    End Function

    Private Sub dgvMain_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellValueChanged
        If isLoading OrElse e.RowIndex < 0 Then Exit Sub
        Dim EType As mCUE.ElType = ColumnType(dgvMain.Columns(e.ColumnIndex).Name)
        If EType = mCUE.ElType.UnKnowElem Then Exit Sub
        SetTag(e.RowIndex, EType, CStr(dgvMain.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        RefreshCUE(False)
    End Sub

    ''' <summary>
    ''' Opens frmAdvancedTags on the selected track; OK saves the track it shows.
    ''' </summary>
    Private Sub tsmiAdvancedTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAdvancedTags.Click
        If dgvMain.SelectedRows.Count = 0 Then Exit Sub
        Dim f As New frmAdvancedTags
        f.CurNum = dgvMain.SelectedRows(0).Index
        f.MaxNum = dgvMain.Rows.Count - 1
        SetTagsValues(f)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GetMoreTagValue(f)
            SetTags(dgvMain.Rows(f.CurNum), f.CurNum, f.MaxNum)
            RefreshCUE(False)
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmImport; on OK its rows go into the tracks and the masks are stored.
    ''' </summary>
    Private Sub tsmiImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImport.Click
        Dim f As New frmImport
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.SelectedImportMask = f.cbMask.Text
            Props.UserSet.ImportMask = f.cbMask.Items.Cast(Of Object).Select(Function(m) CStr(m)).ToArray()
            ImportTracks(f.dgvMain)
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the rows of an import grid (Num, Performer, Title, Songwriter) into the tracks in
    ''' order. An empty cell leaves the track's value as it is; Num replaces the track number.
    ''' </summary>
    Public Sub ImportTracks(ByVal grid As DataGridView)
        For i As Integer = 0 To Math.Min(grid.Rows.Count, NEWCUE.Tracks.Count) - 1
            For Each column As String In {"Num", "Performer", "Title", "Songwriter"}
                Dim value As String = CStr(grid.Rows(i).Cells(column).Value)
                If value = "" Then Continue For
                If column = "Num" Then
                    Dim track As String = GetTag(i, mCUE.ElType.Track)
                    SetTag(i, mCUE.ElType.Track, value & track.Substring(Math.Max(track.IndexOf(" "), 0)))
                Else
                    SetTag(i, ColumnType(column), value)
                End If
            Next
        Next
        RefreshCUE(True)
    End Sub

    ''' <summary>
    ''' Opens frmImportFromText with the track titles; on OK its items become the titles.
    ''' </summary>
    Private Sub tsmiImportFromText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportFromText.Click
        Dim f As New frmImportFromText
        For i As Integer = 0 To NEWCUE.Tracks.Count - 1
            f.dgwImport.Rows.Add(GetTag(i, mCUE.ElType.Track).Split(" "c)(0), GetTag(i, mCUE.ElType.Title))
        Next
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i As Integer = 0 To Math.Min(f.dgwImport.Rows.Count, NEWCUE.Tracks.Count) - 1
                SetTag(i, mCUE.ElType.Title, CStr(f.dgwImport.Rows(i).Cells("Item").Value))
            Next
            RefreshCUE(True)
        End If
        f.Dispose()
    End Sub
#End Region

#Region "Correct"
    ''' <summary>
    ''' Corrects the rip by the masks, reports every step, then shows the CUE it wrote.
    ''' </summary>
    Private Sub tsmiCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCorrect.Click
        Dim folder As String = NEWCUE.Summary.srcFullPath
        Dim written As String = mCorrect.CorrectRip()
        MsgBox(mCorrect.ReportText(), MsgBoxStyle.Information, myAppPref.AppName)
        If written = "" Then Exit Sub
        ' The folder's tree node takes the new name and loads its files again when expanded.
        For Each node As TreeNode In tvFolders.Nodes.Find(folder, True)
            node.Name = IO.Path.GetDirectoryName(written)
            node.Text = IO.Path.GetFileName(node.Name)
            node.Collapse()
            node.Nodes.Clear()
            node.Nodes.Add("")
        Next
        If IO.File.Exists(written) Then OpenCUE(written)
    End Sub
#End Region

#Region "Options"
    ''' <summary>
    ''' The getEncoding values 0 to 6, in order.
    ''' </summary>
    Private EncodingNames As String() = {"Default (ANSI)", "UTF-8", "UTF-8 Without BOM", "Windows-1251", "Windows-1252", "ISO-8859-1", "KOI8-R"}

    Private Sub BuildEncodingMenu(ByVal menu As ToolStripMenuItem, ByVal selected As Integer)
        menu.DropDownItems.Clear()
        For i As Integer = 0 To EncodingNames.Length - 1
            Dim item As New ToolStripMenuItem(EncodingNames(i))
            item.Tag = i
            item.Checked = (i = selected)
            AddHandler item.Click, AddressOf EncodingItem_Click
            menu.DropDownItems.Add(item)
        Next
    End Sub

    Private Sub EncodingItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If item.OwnerItem Is tsmiEncodingIn Then Props.UserSet.EncodingIn = CInt(item.Tag) Else Props.UserSet.EncodingOut = CInt(item.Tag)
        For Each other As ToolStripMenuItem In CType(item.OwnerItem, ToolStripMenuItem).DropDownItems
            other.Checked = other Is item
        Next
    End Sub

    Private Sub tsmiOptions_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOptions.DropDownOpening
        tsmiExtAsIt.Checked = Props.UserSet.ExtType = mCUE.sExtType.asIt
        tsmiExtWav.Checked = Props.UserSet.ExtType = mCUE.sExtType.wav
        tsmiExtCorrect.Checked = Props.UserSet.ExtType = mCUE.sExtType.correct
        tsmiReplaceNoANSI.Checked = Props.UserSet.ReplaceNoANSISymbols
    End Sub

    Private Sub tsmiExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExtAsIt.Click, tsmiExtWav.Click, tsmiExtCorrect.Click
        If sender Is tsmiExtAsIt Then
            Props.UserSet.ExtType = mCUE.sExtType.asIt
        ElseIf sender Is tsmiExtWav Then
            Props.UserSet.ExtType = mCUE.sExtType.wav
        Else
            Props.UserSet.ExtType = mCUE.sExtType.correct
        End If
    End Sub

    Private Sub tsmiReplaceNoANSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReplaceNoANSI.Click
        Props.UserSet.ReplaceNoANSISymbols = tsmiReplaceNoANSI.Checked
    End Sub

    ''' <summary>
    ''' Opens frmMaskEditor in export mode on a mask and its saved list; the track fields only for
    ''' the track mask. OK stores both.
    ''' </summary>
    Private Sub EditMask(ByRef list As String(), ByRef mask As String, ByVal isTrack As Boolean)
        Dim rm As New frmMaskEditor()
        If list IsNot Nothing Then
            For Each item As String In list
                rm.dgwSavedMasks.Rows.Add(New String() {item})
            Next
        End If
        rm.tbMask.Text = mask
        For Each b As Button In New Button() {rm.btracktitle, rm.bTrackperformer, rm.bSongwriter, rm.bFile, rm.bN, rm.bNN, rm.bNNN}
            b.Enabled = isTrack
        Next
        If rm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            list = rm.dgwSavedMasks.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("mask").Value)).ToArray()
            mask = rm.tbMask.Text
        End If
        rm.Dispose()
    End Sub

    Private Sub tsmiFolderMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFolderMask.Click
        EditMask(Props.UserSet.FolderMasks, Props.UserSet.FolderMask, False)
    End Sub

    Private Sub tsmiCUEMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCUEMask.Click
        EditMask(Props.UserSet.CUEMasks, Props.UserSet.CUEMask, False)
    End Sub

    Private Sub tsmiTrackMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiTrackMask.Click
        EditMask(Props.UserSet.TrackMasks, Props.UserSet.TrackMask, True)
    End Sub

    Private Sub tsmiReplaceIllegal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReplaceIllegal.Click
        Dim f As New frmToolsReplaceIllegal
        f.tbReplaceIllegal.Text = Props.UserSet.ReplaceSymbol
        f.tbNoANSISymbols.Text = Props.UserSet.ReplaceNoANSISymbol
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.ReplaceSymbol = f.tbReplaceIllegal.Text
            Props.UserSet.ReplaceNoANSISymbol = f.tbNoANSISymbols.Text
        End If
        f.Dispose()
    End Sub

    Private Sub tsmiTransliterate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiTransliterate.Click
        Dim f As New frmTransliterate
        f.cbTranslitirationNameOnly.Checked = Props.UserSet.Transliterate.NameOnly
        f.cbTransliterateAll.Checked = Props.UserSet.Transliterate.All
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.Transliterate.NameOnly = f.cbTranslitirationNameOnly.Checked
            Props.UserSet.Transliterate.All = f.cbTransliterateAll.Checked
        End If
        f.Dispose()
    End Sub

    Private Sub tsmiImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImages.Click
        Dim f As New frmImages
        f.cbMoveImages.Checked = Props.UserSet.MoveImages
        f.tbImagesFolder.Text = Props.UserSet.ImagesFolder
        f.tbDirsImagesFolder.Text = Props.UserSet.ImagesAltFolders
        f.cbImagesSearchOption.Checked = Props.UserSet.ImagesSearchOption = IO.SearchOption.TopDirectoryOnly
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.MoveImages = f.cbMoveImages.Checked
            Props.UserSet.ImagesFolder = f.tbImagesFolder.Text
            Props.UserSet.ImagesAltFolders = f.tbDirsImagesFolder.Text
            Props.UserSet.ImagesSearchOption = If(f.cbImagesSearchOption.Checked, IO.SearchOption.TopDirectoryOnly, IO.SearchOption.AllDirectories)
        End If
        f.Dispose()
    End Sub

    Private Sub tsmiVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiVideo.Click
        Dim f As New frmVideo
        f.cbMoveVideo.Checked = Props.UserSet.MoveVideo
        f.tbVideoFolder.Text = Props.UserSet.VideoFolder
        f.tbDirsVideoFolder.Text = Props.UserSet.VideoAltFolders
        f.cbVideoSearchOption.Checked = Props.UserSet.VideoSearchOption = IO.SearchOption.TopDirectoryOnly
        f.tbVideoFormat.Text = Props.UserSet.VideoFormats
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.MoveVideo = f.cbMoveVideo.Checked
            Props.UserSet.VideoFolder = f.tbVideoFolder.Text
            Props.UserSet.VideoAltFolders = f.tbDirsVideoFolder.Text
            Props.UserSet.VideoSearchOption = If(f.cbVideoSearchOption.Checked, IO.SearchOption.TopDirectoryOnly, IO.SearchOption.AllDirectories)
            Props.UserSet.VideoFormats = f.tbVideoFormat.Text
        End If
        f.Dispose()
    End Sub
#End Region

#Region "Cover and tags"
    ''' <summary>
    ''' Lists the rip's images and embedded pictures; OK creates the cover from the one chosen.
    ''' </summary>
    Private Sub tsmiSelectCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSelectCover.Click
        Dim f As New frmSelectCover
        mTags.ListCovers(f)
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then mTags.CreateCoverFile(f)
        f.Dispose()
    End Sub

    Private Sub tsmiCoverOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCoverOptions.Click
        CoverForm()
    End Sub

    ''' <summary>
    ''' Opens frmTags with the stored options; OK stores them and writes the tags.
    ''' </summary>
    Private Sub tsmiWriteTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiWriteTags.Click
        Dim f As New frmTags
        f.cbEmbeddedCUE.Checked = Props.UserSet.TagsEmbeddedCUE
        f.cbAddEmbeddedLOG.Checked = Props.UserSet.TagsEmbeddedLOG
        f.cbAddCover.Checked = Props.UserSet.TagsAddCover
        f.cbDeleteOldTags.Checked = Props.UserSet.TagsDeleteOld
        f.cbAddNewTags.Checked = Props.UserSet.TagsAddAll
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.TagsEmbeddedCUE = f.cbEmbeddedCUE.Checked
            Props.UserSet.TagsEmbeddedLOG = f.cbAddEmbeddedLOG.Checked
            Props.UserSet.TagsAddCover = f.cbAddCover.Checked
            Props.UserSet.TagsDeleteOld = f.cbDeleteOldTags.Checked
            Props.UserSet.TagsAddAll = f.cbAddNewTags.Checked
            MsgBox("Tags written to " & mTags.WriteTags() & " file(s)", MsgBoxStyle.Information, myAppPref.AppName)
        End If
        f.Dispose()
    End Sub
#End Region

#Region "Tools"
    ''' <summary>
    ''' The folder of the open sheet, else the folder selected in the tree; "" if neither.
    ''' </summary>
    Private Function RipFolder() As String
        If NEWCUE.Summary.srcFullPath <> "" AndAlso IO.Directory.Exists(NEWCUE.Summary.srcFullPath) Then Return NEWCUE.Summary.srcFullPath
        If tvFolders.SelectedNode IsNot Nothing AndAlso IO.Directory.Exists(tvFolders.SelectedNode.Name) Then Return tvFolders.SelectedNode.Name
        Return ""
    End Function

    ''' <summary>
    ''' Opens frmShowLOGFile with the rip folder's logs.
    ''' </summary>
    Private Sub tsmiCheckLOG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCheckLOG.Click
        Dim f As New frmShowLOGFile
        Dim folder As String = RipFolder()
        If folder <> "" Then
            For Each log As String In IO.Directory.GetFiles(folder, "*.log").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                f.dgwSelectSrcFile.Rows.Add(f.dgwSelectSrcFile.Rows.Count + 1, IO.Path.GetFileName(log), log, "")
            Next
        End If
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub tsmiCRC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCRC.Click
        ofdOpen.Filter = "Audio files (*.wav;*.flac;*.ape;*.wv)|*.wav;*.flac;*.ape;*.wv|All files (*.*)|*.*"
        ' The selected track's file is offered first.
        ofdOpen.FileName = ""
        If dgvMain.SelectedRows.Count > 0 AndAlso RipFolder() <> "" Then
            ofdOpen.FileName = IO.Path.Combine(RipFolder(), CStr(dgvMain.SelectedRows(0).Cells("File").Value))
        End If
        If ofdOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then ShowCRC(ofdOpen.FileName)
    End Sub

    ''' <summary>
    ''' Opens frmCRCCalculator on an audio file; it decodes the file and shows its checksums.
    ''' </summary>
    Public Sub ShowCRC(ByVal FileName As String)
        Dim f As New frmCRCCalculator
        f.FileName = FileName
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub tsmiHash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHash.Click
        ofdOpen.Filter = "All files (*.*)|*.*"
        ofdOpen.FileName = ""
        If ofdOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then ShowHash(ofdOpen.FileName)
    End Sub

    ''' <summary>
    ''' Opens frmHASH on any file: CRC32, MD5 and SHA-1. Its worker reports through vars.frmH.
    ''' </summary>
    Public Sub ShowHash(ByVal FileName As String)
        Dim f As New frmHASH
        vars.frmH = f
        f.FileName = FileName
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmAR with the checksums of every audio file of the sheet, each computed as
    ''' frmCRCCalculator computes it.
    ''' </summary>
    Private Sub tsmiAccurateRip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAccurateRip.Click
        Dim sink As New frmCRCCalculator
        sink.myDelegate = AddressOf sink.ShowCRCMsg
        sink.myDelegatePB = AddressOf sink.ShowCRCPB
        ' The decoders report to the calculator form, which needs a handle to be invoked.
        Dim handle As IntPtr = sink.Handle
        vars.pFrmCRCCalculator = sink
        Dim summary As New System.Text.StringBuilder
        For Each fileName As String In mTags.AudioFiles()
            mdlCalculationCRC.CalculationCRCNow(fileName)
            summary.Append(IO.Path.GetFileName(fileName) & vbCrLf & sink.rtbInfo.Text & vbCrLf & vbCrLf)
        Next
        sink.Dispose()
        Dim f As New frmAR
        f.tbARResume.Text = summary.ToString.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)
        f.ShowDialog()
        f.Dispose()
    End Sub
#End Region

#Region "Search and update"
    ''' <summary>
    ''' Asks the CDDB server for the sheet's disc id; one or several matches open frmFreeDB,
    ''' whose OK fills the album and the track titles.
    ''' </summary>
    Private Sub tsmiFreeDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFreeDB.Click
        Dim query As String = mFreeDB.QueryString(fromLOG)
        If query = "" Then
            MsgBox("The sheet gives no TOC to look up", MsgBoxStyle.Information, myAppPref.AppName)
            Exit Sub
        End If
        MyFreeDB.m_freedb.MainSite = myAppPref.FreeDBURI
        Dim code As String
        Try
            code = MyFreeDB.m_freedb.Query(query, MyFreeDB.queryResult, MyFreeDB.coll)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, myAppPref.AppName)
            Exit Sub
        End Try
        Dim results As New List(Of Freedb.QueryResult)
        MyFreeDB.isSingleResult = (code = "200")
        If code = "200" Then
            results.Add(MyFreeDB.queryResult)
        ElseIf code = "210" OrElse code = "211" Then
            results.AddRange(MyFreeDB.coll)
        Else
            MsgBox(If(MyFreeDB.MSG(code) <> "", MyFreeDB.MSG(code), "CDDB answer " & code), MsgBoxStyle.Information, myAppPref.AppName)
            Exit Sub
        End If
        Dim f As New frmFreeDB
        For Each r As Freedb.QueryResult In results
            f.dgwSelectAlbum.Rows.Add(f.dgwSelectAlbum.Rows.Count + 1, mFreeDB.ConvertISO(r.Artist), mFreeDB.ConvertISO(r.Title), r.Artist, r.Title)
        Next
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim cd As Freedb.CDEntry = MyFreeDB.cd
            NEWCUE.Title.Performer = mFreeDB.ConvertISO(cd.Artist)
            NEWCUE.Title.Title = mFreeDB.ConvertISO(cd.Title)
            If cd.Year <> "" Then NEWCUE.Title.Year = cd.Year
            If cd.Genre <> "" Then NEWCUE.Title.Genre = mFreeDB.ConvertISO(cd.Genre)
            For i As Integer = 0 To Math.Min(cd.Tracks.Count, NEWCUE.Tracks.Count) - 1
                SetTag(i, mCUE.ElType.Title, mFreeDB.ConvertISO(cd.Tracks(i).Title))
            Next
            RefreshCUE(True)
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Searches the Discogs service for the album's performer and title; frmDiscogs' OK fills
    ''' the track titles from the release's tracklist.
    ''' </summary>
    Private Sub tsmiDiscogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDiscogs.Click
        Dim results As Xml.XmlNodeList
        Try
            Dim xml As New Xml.XmlDocument
            Using client As New Net.WebClient()
                client.Encoding = System.Text.Encoding.UTF8
                xml.LoadXml(client.DownloadString(myAppPref.DiscogsURI & "/search?type=all&f=xml&q=" & Uri.EscapeDataString(NEWCUE.Title.Performer & " " & NEWCUE.Title.Title)))
            End Using
            results = xml.SelectNodes("resp/searchresults/result")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, myAppPref.AppName)
            Exit Sub
        End Try
        If results.Count = 0 Then
            MsgBox("No match found", MsgBoxStyle.Information, myAppPref.AppName)
            Exit Sub
        End If
        Dim f As New frmDiscogs
        For Each r As Xml.XmlNode In results
            f.dgwSelectAlbum.Rows.Add(f.dgwSelectAlbum.Rows.Count + 1, r("title").InnerText, r("uri").InnerText, r("summary").InnerText)
        Next
        If f.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso f.trackList IsNot Nothing Then
            For i As Integer = 0 To Math.Min(f.trackList.Count, NEWCUE.Tracks.Count) - 1
                SetTag(i, mCUE.ElType.Title, f.trackList(i))
            Next
            RefreshCUE(True)
        End If
        f.Dispose()
    End Sub

    Private Sub tsmiUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUpdate.Click
        Dim f As New frmUpdate
        f.cbCheckUpdateInStart.Checked = Props.UserSet.CheckUpdateInStart
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then Props.UserSet.CheckUpdateInStart = f.cbCheckUpdateInStart.Checked
        f.Dispose()
    End Sub
#End Region

#Region "Bookmarks and help"
    ''' <summary>
    ''' Bookmarks the tree's current folder: the selected folder, or the folder of a selected file.
    ''' </summary>
    Private Sub tsmiAddBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAddBookmark.Click
        Dim node As TreeNode = tvFolders.SelectedNode
        If node Is Nothing Then Exit Sub
        If CStr(node.Tag) = "file" Then node = node.Parent
        Dim drive As TreeNode = node
        While drive.Parent IsNot Nothing
            drive = drive.Parent
        End While
        Dim b As UserSet.SBookmarks
        b.Name = node.Text
        b.startFirstNode = drive.Name
        b.startLocation = node.Name
        Props.UserSet.Bookmarks.Add(b)
    End Sub

    ''' <summary>
    ''' The menu lists every bookmark after its two commands.
    ''' </summary>
    Private Sub tsmiBookmarks_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiBookmarks.DropDownOpening
        While tsmiBookmarks.DropDownItems.Count > 2
            tsmiBookmarks.DropDownItems.RemoveAt(2)
        End While
        If Props.UserSet.Bookmarks.Count > 0 Then tsmiBookmarks.DropDownItems.Add(New ToolStripSeparator)
        For Each b As UserSet.SBookmarks In Props.UserSet.Bookmarks
            Dim item As New ToolStripMenuItem(If(b.Name <> "", b.Name, IO.Path.GetFileName(b.startLocation)))
            item.Tag = b
            item.ToolTipText = b.startLocation
            AddHandler item.Click, Sub(s, a) OpenBookmark(CType(CType(s, ToolStripMenuItem).Tag, UserSet.SBookmarks))
            tsmiBookmarks.DropDownItems.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Opens the tree from the bookmark's drive node down to its folder and selects it.
    ''' </summary>
    Public Sub OpenBookmark(ByVal b As UserSet.SBookmarks)
        Dim found As TreeNode() = tvFolders.Nodes.Find(b.startFirstNode, False)
        If found.Length = 0 OrElse Not b.startLocation.StartsWith(b.startFirstNode) Then Exit Sub
        Dim node As TreeNode = found(0)
        Dim path As String = b.startFirstNode
        For Each part As String In b.startLocation.Substring(b.startFirstNode.Length).Split(New Char() {IO.Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
            node.Expand()
            path = IO.Path.Combine(path, part)
            Dim child As TreeNode() = node.Nodes.Find(path, False)
            If child.Length = 0 Then Exit For
            node = child(0)
        Next
        tvFolders.SelectedNode = node
        node.EnsureVisible()
    End Sub

    Private Sub tsmiOrganizeBookmarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOrganizeBookmarks.Click
        Dim f As New frmBookmarks
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' OK stores the counts the dialog shows, so Reset then OK zeroes them.
    ''' </summary>
    Private Sub tsmiStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStatistics.Click
        Dim f As New frmStatistics
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Props.UserSet.Statistics.StartupProgram = CInt(f.lStartupProgram.Text)
            Props.UserSet.Statistics.EditedCUE = CInt(f.lEditedCUE.Text)
        End If
        f.Dispose()
    End Sub

    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        Dim f As New frmAbout
        f.ShowDialog()
        f.Dispose()
    End Sub
#End Region

#Region "Track tags"
    ''' <summary>
    ''' Writes Value into the first element of EType in track Num. A track without one gets it,
    ''' unless Value is empty:
    ''' INDEX 01 and POSTGAP at its end (before a trailing FILE line), INDEX 00 before INDEX 01,
    ''' the rest before the first index or gap.
    ''' </summary>
    Private Sub SetTag(ByVal Num As Integer, ByVal EType As mCUE.ElType, ByVal Value As String)
        Dim items As List(Of mCUE.CUEString) = NEWCUE.Tracks(Num).items
        Dim el As mCUE.CUEString
        el.Type = EType
        el.Value = Value
        For i As Integer = 0 To items.Count - 1
            If items(i).Type = EType Then
                items(i) = el
                Exit Sub
            End If
        Next
        ' An empty value gives no new element.
        If Value = "" Then Exit Sub
        Dim pos As Integer = items.Count
        If pos > 0 AndAlso items(pos - 1).Type = mCUE.ElType.File Then pos -= 1
        If EType <> mCUE.ElType.INDEX01 AndAlso EType <> mCUE.ElType.POSTGAP Then
            For i As Integer = 0 To items.Count - 1
                If items(i).Type = mCUE.ElType.INDEX01 OrElse (EType <> mCUE.ElType.INDEX00 AndAlso _
                    (items(i).Type = mCUE.ElType.INDEX00 OrElse items(i).Type = mCUE.ElType.PREGAP)) Then
                    pos = i
                    Exit For
                End If
            Next
        End If
        items.Insert(pos, el)
    End Sub

    ''' <summary>
    ''' Puts track CurNum into its grid row.
    ''' </summary>
    Public Sub SetTags(ByVal row As DataGridViewRow, ByVal CurNum As Integer, ByVal MaxNum As Integer)
        Dim wasLoading As Boolean = isLoading
        isLoading = True
        row.Cells("Num").Value = GetTag(CurNum, mCUE.ElType.Track).Split(" "c)(0)
        row.Cells("Performer").Value = GetTag(CurNum, mCUE.ElType.Performer)
        row.Cells("Title").Value = GetTag(CurNum, mCUE.ElType.Title)
        row.Cells("Songwriter").Value = GetTag(CurNum, mCUE.ElType.SONGWRITER)
        isLoading = wasLoading
    End Sub

    ''' <summary>
    ''' The combos of frmAdvancedTags with the element types they edit.
    ''' </summary>
    Private Function TagControls(ByVal f As frmAdvancedTags) As Object()()
        Return New Object()() { _
            New Object() {f.cPerformer, f.cbPerformer, mCUE.ElType.Performer}, _
            New Object() {f.cTitle, f.cbTitle, mCUE.ElType.Title}, _
            New Object() {f.cSongWriter, f.cbSongWriter, mCUE.ElType.SONGWRITER}, _
            New Object() {f.cISRC, f.cbISRC, mCUE.ElType.ISRC}, _
            New Object() {f.cREM, f.cbREM, mCUE.ElType.[REM]}, _
            New Object() {f.cINDEX01, f.cbINDEX01, mCUE.ElType.INDEX01}, _
            New Object() {f.cINDEX00, f.cbINDEX00, mCUE.ElType.INDEX00}, _
            New Object() {f.cPREGAP, f.cbPREGAP, mCUE.ElType.PREGAP}, _
            New Object() {f.cPOSTGAP, f.cbPOSTGAP, mCUE.ElType.POSTGAP}, _
            New Object() {f.cFLAGS, f.cbFLAGS, mCUE.ElType.FLAGS}}
    End Function

    ''' <summary>
    ''' Fills each combo of f with the value of track f.CurNum, and lists that field's values in
    ''' the other tracks.
    ''' </summary>
    Public Sub SetTagsValues(ByVal f As frmAdvancedTags)
        For Each tc As Object() In TagControls(f)
            Dim cb As ComboBox = CType(tc(1), ComboBox)
            cb.Items.Clear()
            For i As Integer = 0 To NEWCUE.Tracks.Count - 1
                Dim v As String = GetTag(i, CType(tc(2), mCUE.ElType))
                If i <> f.CurNum AndAlso v <> "" AndAlso Not cb.Items.Contains(v) Then cb.Items.Add(v)
            Next
            cb.Text = GetTag(f.CurNum, CType(tc(2), mCUE.ElType))
        Next
    End Sub

    ''' <summary>
    ''' Writes each checked field of f into track f.CurNum.
    ''' </summary>
    Public Sub GetMoreTagValue(ByVal f As frmAdvancedTags)
        For Each tc As Object() In TagControls(f)
            If CType(tc(0), CheckBox).Checked Then SetTag(f.CurNum, CType(tc(2), mCUE.ElType), CType(tc(1), ComboBox).Text)
        Next
    End Sub
#End Region

End Class
