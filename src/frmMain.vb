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

#Region "Start and exit"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Props = MyProps.Load(MyProps.FileName)
        Props.UserSet.Statistics.StartupProgram += 1
        Me.Size = New Size(Props.View.Width, Props.View.Height)
        If Props.View.Maximized Then Me.WindowState = FormWindowState.Maximized
        tvFolders.TreeViewNodeSorter = New NodeSorter
        LoadDrives()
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
        NEWCUE.VirtuelCUE(Folder, False)
        NEWCUE.ParsingCUEFILESstr()
        RefreshCUE(True)
        If NEWCUE.Summary.TypeOfRipe = mCUE.TypeOfRip.unknow Then tbCUE.Text = "No audio files found in " & Folder
    End Sub

    ''' <summary>
    ''' Builds a sheet from the TOC of a rip log. A log without a TOC changes nothing; ReadLOG
    ''' says why.
    ''' </summary>
    Public Sub OpenLOG(ByVal FileName As String)
        If mEACLog.ReadLOG(FileName, True) Then
            NEWCUE = New CUEer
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

    ''' <summary>
    ''' The FILE lines before the first TRACK: Files holds them first, then one per FILE element
    ''' of the tracks.
    ''' </summary>
    Private Function HeaderFileCount() As Integer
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

#Region "Track tags"
    ''' <summary>
    ''' The value of the first element of EType in track Num, or "" when it has none.
    ''' </summary>
    Private Function GetTag(ByVal Num As Integer, ByVal EType As mCUE.ElType) As String
        For Each item As mCUE.CUEString In NEWCUE.Tracks(Num).items
            If item.Type = EType Then Return item.Value
        Next
        Return ""
    End Function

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
