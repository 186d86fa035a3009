<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenCUE = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenLOG = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAdvancedTags = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportFromText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiStatistics = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOrganizeBookmarks = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAddBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBookmarks = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDiscogs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFreeDB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAccurateRip = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHash = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCRC = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCheckLOG = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCover = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSelectCover = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCoverOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTools = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiWriteTags = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCorrect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFolderMask = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCUEMask = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTrackMask = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFileExtension = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExtAsIt = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExtWav = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExtCorrect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEncodingIn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEncodingOut = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReplaceIllegal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReplaceNoANSI = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTransliterate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImages = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVideo = New System.Windows.Forms.ToolStripMenuItem
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.tvFolders = New System.Windows.Forms.TreeView
        Me.scRight = New System.Windows.Forms.SplitContainer
        Me.dgvMain = New System.Windows.Forms.DataGridView
        Me.cNum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cPerformer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cSongwriter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cFile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pAlbum = New System.Windows.Forms.Panel
        Me.lPerformer = New System.Windows.Forms.Label
        Me.tbPerformer = New System.Windows.Forms.TextBox
        Me.lTitle = New System.Windows.Forms.Label
        Me.tbTitle = New System.Windows.Forms.TextBox
        Me.lGenre = New System.Windows.Forms.Label
        Me.tbGenre = New System.Windows.Forms.TextBox
        Me.lYear = New System.Windows.Forms.Label
        Me.tbYear = New System.Windows.Forms.TextBox
        Me.lDiscID = New System.Windows.Forms.Label
        Me.tbDiscID = New System.Windows.Forms.TextBox
        Me.lComment = New System.Windows.Forms.Label
        Me.tbComment = New System.Windows.Forms.TextBox
        Me.lCatalog = New System.Windows.Forms.Label
        Me.tbCatalog = New System.Windows.Forms.TextBox
        Me.tbCUE = New System.Windows.Forms.TextBox
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.msMain.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.scRight.Panel1.SuspendLayout()
        Me.scRight.Panel2.SuspendLayout()
        Me.scRight.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pAlbum.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiEdit, Me.tsmiOptions, Me.tsmiCover, Me.tsmiTools, Me.tsmiSearch, Me.tsmiBookmarks, Me.tsmiHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(884, 24)
        Me.msMain.TabIndex = 0
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpenCUE, Me.tsmiOpenFolder, Me.tsmiOpenLOG, Me.tsmiCorrect, Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Text = "&File"
        '
        'tsmiOpenCUE
        '
        Me.tsmiOpenCUE.Name = "tsmiOpenCUE"
        Me.tsmiOpenCUE.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiOpenCUE.Text = "Open &CUE..."
        '
        'tsmiOpenFolder
        '
        Me.tsmiOpenFolder.Name = "tsmiOpenFolder"
        Me.tsmiOpenFolder.Text = "Open &Folder..."
        '
        'tsmiOpenLOG
        '
        Me.tsmiOpenLOG.Name = "tsmiOpenLOG"
        Me.tsmiOpenLOG.Text = "Open &LOG..."
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Text = "E&xit"
        '
        'tsmiEdit
        '
        Me.tsmiEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAdvancedTags, Me.tsmiImport, Me.tsmiImportFromText})
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Text = "&Edit"
        '
        'tsmiAdvancedTags
        '
        Me.tsmiAdvancedTags.Name = "tsmiAdvancedTags"
        Me.tsmiAdvancedTags.Text = "&Advanced Tags..."
        '
        'tsmiImport
        '
        Me.tsmiImport.Name = "tsmiImport"
        Me.tsmiImport.Text = "&Import..."
        '
        'tsmiImportFromText
        '
        Me.tsmiImportFromText.Name = "tsmiImportFromText"
        Me.tsmiImportFromText.Text = "Import From &Text..."
        '
        'tsmiOptions
        '
        Me.tsmiOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFolderMask, Me.tsmiCUEMask, Me.tsmiTrackMask, Me.tsmiFileExtension, Me.tsmiEncodingIn, Me.tsmiEncodingOut, Me.tsmiReplaceIllegal, Me.tsmiReplaceNoANSI, Me.tsmiTransliterate, Me.tsmiImages, Me.tsmiVideo, Me.tsmiUpdate, Me.tsmiAlwaysOnTop})
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Text = "&Options"
        '
        'tsmiCorrect
        '
        Me.tsmiCorrect.Name = "tsmiCorrect"
        Me.tsmiCorrect.Text = "Co&rrect"
        '
        'tsmiFolderMask
        '
        Me.tsmiFolderMask.Name = "tsmiFolderMask"
        Me.tsmiFolderMask.Text = "&Folder Mask..."
        '
        'tsmiCUEMask
        '
        Me.tsmiCUEMask.Name = "tsmiCUEMask"
        Me.tsmiCUEMask.Text = "C&UE Mask..."
        '
        'tsmiTrackMask
        '
        Me.tsmiTrackMask.Name = "tsmiTrackMask"
        Me.tsmiTrackMask.Text = "T&rack Mask..."
        '
        'tsmiFileExtension
        '
        Me.tsmiFileExtension.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExtAsIt, Me.tsmiExtWav, Me.tsmiExtCorrect})
        Me.tsmiFileExtension.Name = "tsmiFileExtension"
        Me.tsmiFileExtension.Text = "FILE &Extension"
        '
        'tsmiExtAsIt
        '
        Me.tsmiExtAsIt.Name = "tsmiExtAsIt"
        Me.tsmiExtAsIt.Text = "As It Is"
        '
        'tsmiExtWav
        '
        Me.tsmiExtWav.Name = "tsmiExtWav"
        Me.tsmiExtWav.Text = ".wav"
        '
        'tsmiExtCorrect
        '
        Me.tsmiExtCorrect.Name = "tsmiExtCorrect"
        Me.tsmiExtCorrect.Text = "Real File's Extension"
        '
        'tsmiEncodingIn
        '
        Me.tsmiEncodingIn.Name = "tsmiEncodingIn"
        Me.tsmiEncodingIn.Text = "Encoding &In"
        '
        'tsmiEncodingOut
        '
        Me.tsmiEncodingOut.Name = "tsmiEncodingOut"
        Me.tsmiEncodingOut.Text = "Encoding &Out"
        '
        'tsmiReplaceIllegal
        '
        Me.tsmiReplaceIllegal.Name = "tsmiReplaceIllegal"
        Me.tsmiReplaceIllegal.Text = "Replace Illegal &Characters..."
        '
        'tsmiReplaceNoANSI
        '
        Me.tsmiReplaceNoANSI.CheckOnClick = True
        Me.tsmiReplaceNoANSI.Name = "tsmiReplaceNoANSI"
        Me.tsmiReplaceNoANSI.Text = "Replace &Non-ANSI Symbols"
        '
        'tsmiTransliterate
        '
        Me.tsmiTransliterate.Name = "tsmiTransliterate"
        Me.tsmiTransliterate.Text = "&Transliterate..."
        '
        'tsmiImages
        '
        Me.tsmiImages.Name = "tsmiImages"
        Me.tsmiImages.Text = "Ima&ges..."
        '
        'tsmiVideo
        '
        Me.tsmiVideo.Name = "tsmiVideo"
        Me.tsmiVideo.Text = "&Video..."
        '
        'tsmiCover
        '
        Me.tsmiCover.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelectCover, Me.tsmiCoverOptions})
        Me.tsmiCover.Name = "tsmiCover"
        Me.tsmiCover.Text = "&Cover"
        '
        'tsmiSelectCover
        '
        Me.tsmiSelectCover.Name = "tsmiSelectCover"
        Me.tsmiSelectCover.Text = "&Select Cover..."
        '
        'tsmiCoverOptions
        '
        Me.tsmiCoverOptions.Name = "tsmiCoverOptions"
        Me.tsmiCoverOptions.Text = "Cover &Options..."
        '
        'tsmiTools
        '
        Me.tsmiTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiWriteTags, Me.tsmiCheckLOG, Me.tsmiCRC, Me.tsmiHash, Me.tsmiAccurateRip})
        Me.tsmiTools.Name = "tsmiTools"
        Me.tsmiTools.Text = "&Tools"
        '
        'tsmiWriteTags
        '
        Me.tsmiWriteTags.Name = "tsmiWriteTags"
        Me.tsmiWriteTags.Text = "Write &Tags..."
        '
        'tsmiCheckLOG
        '
        Me.tsmiCheckLOG.Name = "tsmiCheckLOG"
        Me.tsmiCheckLOG.Text = "Check &LOG Files..."
        '
        'tsmiCRC
        '
        Me.tsmiCRC.Name = "tsmiCRC"
        Me.tsmiCRC.Text = "&CRC..."
        '
        'tsmiHash
        '
        Me.tsmiHash.Name = "tsmiHash"
        Me.tsmiHash.Text = "&Hash..."
        '
        'tsmiAccurateRip
        '
        Me.tsmiAccurateRip.Name = "tsmiAccurateRip"
        Me.tsmiAccurateRip.Text = "&AccurateRip..."
        '
        'tsmiSearch
        '
        Me.tsmiSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFreeDB, Me.tsmiDiscogs})
        Me.tsmiSearch.Name = "tsmiSearch"
        Me.tsmiSearch.Text = "&Search"
        '
        'tsmiFreeDB
        '
        Me.tsmiFreeDB.Name = "tsmiFreeDB"
        Me.tsmiFreeDB.Text = "&FreeDB..."
        '
        'tsmiDiscogs
        '
        Me.tsmiDiscogs.Name = "tsmiDiscogs"
        Me.tsmiDiscogs.Text = "&Discogs..."
        '
        'tsmiUpdate
        '
        Me.tsmiUpdate.Name = "tsmiUpdate"
        Me.tsmiUpdate.Text = "U&pdate..."
        '
        'tsmiBookmarks
        '
        Me.tsmiBookmarks.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAddBookmark, Me.tsmiOrganizeBookmarks})
        Me.tsmiBookmarks.Name = "tsmiBookmarks"
        Me.tsmiBookmarks.Text = "&Bookmarks"
        '
        'tsmiAddBookmark
        '
        Me.tsmiAddBookmark.Name = "tsmiAddBookmark"
        Me.tsmiAddBookmark.Text = "&Add Bookmark"
        '
        'tsmiOrganizeBookmarks
        '
        Me.tsmiOrganizeBookmarks.Name = "tsmiOrganizeBookmarks"
        Me.tsmiOrganizeBookmarks.Text = "&Organize Bookmarks..."
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStatistics, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiStatistics
        '
        Me.tsmiStatistics.Name = "tsmiStatistics"
        Me.tsmiStatistics.Text = "&Statistics..."
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Text = "&About..."
        '
        'tsmiAlwaysOnTop
        '
        Me.tsmiAlwaysOnTop.CheckOnClick = True
        Me.tsmiAlwaysOnTop.Name = "tsmiAlwaysOnTop"
        Me.tsmiAlwaysOnTop.Text = "&Always On Top"
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 24)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.tvFolders)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scRight)
        Me.scMain.Size = New System.Drawing.Size(884, 588)
        Me.scMain.SplitterDistance = 250
        Me.scMain.TabIndex = 1
        '
        'tvFolders
        '
        Me.tvFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFolders.HideSelection = False
        Me.tvFolders.Location = New System.Drawing.Point(0, 0)
        Me.tvFolders.Name = "tvFolders"
        Me.tvFolders.Size = New System.Drawing.Size(250, 588)
        Me.tvFolders.TabIndex = 0
        '
        'scRight
        '
        Me.scRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scRight.Location = New System.Drawing.Point(0, 0)
        Me.scRight.Name = "scRight"
        Me.scRight.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scRight.Panel1
        '
        Me.scRight.Panel1.Controls.Add(Me.dgvMain)
        Me.scRight.Panel1.Controls.Add(Me.pAlbum)
        '
        'scRight.Panel2
        '
        Me.scRight.Panel2.Controls.Add(Me.tbCUE)
        Me.scRight.Size = New System.Drawing.Size(630, 588)
        Me.scRight.SplitterDistance = 330
        Me.scRight.TabIndex = 0
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AllowUserToDeleteRows = False
        Me.dgvMain.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cNum, Me.cPerformer, Me.cTitle, Me.cSongwriter, Me.cFile})
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMain.Location = New System.Drawing.Point(0, 86)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.RowHeadersVisible = False
        Me.dgvMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMain.Size = New System.Drawing.Size(630, 220)
        Me.dgvMain.TabIndex = 1
        '
        'cNum
        '
        Me.cNum.FillWeight = 15.0!
        Me.cNum.HeaderText = "Num"
        Me.cNum.Name = "Num"
        Me.cNum.ReadOnly = True
        '
        'cPerformer
        '
        Me.cPerformer.HeaderText = "Performer"
        Me.cPerformer.Name = "Performer"
        '
        'cTitle
        '
        Me.cTitle.HeaderText = "Title"
        Me.cTitle.Name = "Title"
        '
        'cSongwriter
        '
        Me.cSongwriter.FillWeight = 60.0!
        Me.cSongwriter.HeaderText = "Songwriter"
        Me.cSongwriter.Name = "Songwriter"
        '
        'cFile
        '
        Me.cFile.HeaderText = "File"
        Me.cFile.Name = "File"
        Me.cFile.ReadOnly = True
        '
        'pAlbum
        '
        Me.pAlbum.Controls.Add(Me.lPerformer)
        Me.pAlbum.Controls.Add(Me.tbPerformer)
        Me.pAlbum.Controls.Add(Me.lTitle)
        Me.pAlbum.Controls.Add(Me.tbTitle)
        Me.pAlbum.Controls.Add(Me.lGenre)
        Me.pAlbum.Controls.Add(Me.tbGenre)
        Me.pAlbum.Controls.Add(Me.lYear)
        Me.pAlbum.Controls.Add(Me.tbYear)
        Me.pAlbum.Controls.Add(Me.lDiscID)
        Me.pAlbum.Controls.Add(Me.tbDiscID)
        Me.pAlbum.Controls.Add(Me.lComment)
        Me.pAlbum.Controls.Add(Me.tbComment)
        Me.pAlbum.Controls.Add(Me.lCatalog)
        Me.pAlbum.Controls.Add(Me.tbCatalog)
        Me.pAlbum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pAlbum.Location = New System.Drawing.Point(0, 0)
        Me.pAlbum.Name = "pAlbum"
        Me.pAlbum.Size = New System.Drawing.Size(630, 86)
        Me.pAlbum.TabIndex = 0
        '
        'lPerformer
        '
        Me.lPerformer.AutoSize = True
        Me.lPerformer.Location = New System.Drawing.Point(6, 9)
        Me.lPerformer.Name = "lPerformer"
        Me.lPerformer.Text = "Performer"
        '
        'tbPerformer
        '
        Me.tbPerformer.Location = New System.Drawing.Point(75, 6)
        Me.tbPerformer.Name = "tbPerformer"
        Me.tbPerformer.Size = New System.Drawing.Size(300, 20)
        Me.tbPerformer.TabIndex = 1
        '
        'lTitle
        '
        Me.lTitle.AutoSize = True
        Me.lTitle.Location = New System.Drawing.Point(6, 35)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Text = "Title"
        '
        'tbTitle
        '
        Me.tbTitle.Location = New System.Drawing.Point(75, 32)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(300, 20)
        Me.tbTitle.TabIndex = 2
        '
        'lGenre
        '
        Me.lGenre.AutoSize = True
        Me.lGenre.Location = New System.Drawing.Point(6, 61)
        Me.lGenre.Name = "lGenre"
        Me.lGenre.Text = "Genre"
        '
        'tbGenre
        '
        Me.tbGenre.Location = New System.Drawing.Point(75, 58)
        Me.tbGenre.Name = "tbGenre"
        Me.tbGenre.Size = New System.Drawing.Size(150, 20)
        Me.tbGenre.TabIndex = 3
        '
        'lYear
        '
        Me.lYear.AutoSize = True
        Me.lYear.Location = New System.Drawing.Point(235, 61)
        Me.lYear.Name = "lYear"
        Me.lYear.Text = "Year"
        '
        'tbYear
        '
        Me.tbYear.Location = New System.Drawing.Point(275, 58)
        Me.tbYear.Name = "tbYear"
        Me.tbYear.Size = New System.Drawing.Size(100, 20)
        Me.tbYear.TabIndex = 4
        '
        'lDiscID
        '
        Me.lDiscID.AutoSize = True
        Me.lDiscID.Location = New System.Drawing.Point(390, 9)
        Me.lDiscID.Name = "lDiscID"
        Me.lDiscID.Text = "DiscID"
        '
        'tbDiscID
        '
        Me.tbDiscID.Location = New System.Drawing.Point(450, 6)
        Me.tbDiscID.Name = "tbDiscID"
        Me.tbDiscID.Size = New System.Drawing.Size(170, 20)
        Me.tbDiscID.TabIndex = 5
        '
        'lComment
        '
        Me.lComment.AutoSize = True
        Me.lComment.Location = New System.Drawing.Point(390, 35)
        Me.lComment.Name = "lComment"
        Me.lComment.Text = "Comment"
        '
        'tbComment
        '
        Me.tbComment.Location = New System.Drawing.Point(450, 32)
        Me.tbComment.Name = "tbComment"
        Me.tbComment.Size = New System.Drawing.Size(170, 20)
        Me.tbComment.TabIndex = 6
        '
        'lCatalog
        '
        Me.lCatalog.AutoSize = True
        Me.lCatalog.Location = New System.Drawing.Point(390, 61)
        Me.lCatalog.Name = "lCatalog"
        Me.lCatalog.Text = "Catalog"
        '
        'tbCatalog
        '
        Me.tbCatalog.Location = New System.Drawing.Point(450, 58)
        Me.tbCatalog.Name = "tbCatalog"
        Me.tbCatalog.Size = New System.Drawing.Size(170, 20)
        Me.tbCatalog.TabIndex = 7
        '
        'tbCUE
        '
        Me.tbCUE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbCUE.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.tbCUE.Location = New System.Drawing.Point(0, 0)
        Me.tbCUE.Multiline = True
        Me.tbCUE.Name = "tbCUE"
        Me.tbCUE.ReadOnly = True
        Me.tbCUE.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbCUE.Size = New System.Drawing.Size(630, 254)
        Me.tbCUE.TabIndex = 0
        Me.tbCUE.WordWrap = False
        '
        'ofdOpen
        '
        Me.ofdOpen.Filter = "CUE sheets (*.cue)|*.cue|All files (*.*)|*.*"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 612)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.msMain)
        Me.Icon = Global.CUE_Corrector.My.Resources.Resources.Icon
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.Text = "CUE Corrector"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.scRight.Panel1.ResumeLayout(False)
        Me.scRight.Panel2.ResumeLayout(False)
        Me.scRight.Panel2.PerformLayout()
        Me.scRight.ResumeLayout(False)
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pAlbum.ResumeLayout(False)
        Me.pAlbum.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenCUE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenLOG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAdvancedTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportFromText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOrganizeBookmarks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAddBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBookmarks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDiscogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFreeDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAccurateRip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCRC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCheckLOG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSelectCover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCoverOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWriteTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCorrect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFolderMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCUEMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTrackMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFileExtension As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExtAsIt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExtWav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExtCorrect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEncodingIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEncodingOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReplaceIllegal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReplaceNoANSI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTransliterate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiVideo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tvFolders As System.Windows.Forms.TreeView
    Friend WithEvents scRight As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents cNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPerformer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSongwriter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pAlbum As System.Windows.Forms.Panel
    Friend WithEvents lPerformer As System.Windows.Forms.Label
    Friend WithEvents tbPerformer As System.Windows.Forms.TextBox
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents lGenre As System.Windows.Forms.Label
    Friend WithEvents tbGenre As System.Windows.Forms.TextBox
    Friend WithEvents lYear As System.Windows.Forms.Label
    Friend WithEvents tbYear As System.Windows.Forms.TextBox
    Friend WithEvents lDiscID As System.Windows.Forms.Label
    Friend WithEvents tbDiscID As System.Windows.Forms.TextBox
    Friend WithEvents lComment As System.Windows.Forms.Label
    Friend WithEvents tbComment As System.Windows.Forms.TextBox
    Friend WithEvents lCatalog As System.Windows.Forms.Label
    Friend WithEvents tbCatalog As System.Windows.Forms.TextBox
    Friend WithEvents tbCUE As System.Windows.Forms.TextBox
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog

End Class
