<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowLOGFile
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowLOGFile))
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgwSelectSrcFile = New System.Windows.Forms.DataGridView
        Me.bOK = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bCancel = New System.Windows.Forms.Button
        Me.bTest = New System.Windows.Forms.Button
        Me.tbErrPar = New System.Windows.Forms.TextBox
        Me.pbARLogo = New System.Windows.Forms.PictureBox
        Me.gbAR = New System.Windows.Forms.GroupBox
        Me.lCDDrive = New System.Windows.Forms.Label
        Me.cbCDDrive = New System.Windows.Forms.ComboBox
        Me.lCorrectionOffset = New System.Windows.Forms.Label
        Me.lPercentageAgreeValue = New System.Windows.Forms.Label
        Me.lSubmittedBy = New System.Windows.Forms.Label
        Me.lSubmittedByValue = New System.Windows.Forms.Label
        Me.lPercentageAgree = New System.Windows.Forms.Label
        Me.lCorrectionOffsetValue = New System.Windows.Forms.Label
        Me.rtbLOG = New System.Windows.Forms.RichTextBox
        Me.cmsImport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiImportCut = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiImportSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsOpenInExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.smiOpenInExplorer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.msLOG = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLOGoptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiInEncoding = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmii7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmii0 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmii1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiiARB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiBAL = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiCEU = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiCHN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiCYR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiGRE = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiHBR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiJPN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiKOR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiNEU = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiTHA = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiTUR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiVTN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiiWEU = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SaveFileDialogLOG = New System.Windows.Forms.SaveFileDialog
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cFullName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgwSelectSrcFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pbARLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAR.SuspendLayout()
        Me.cmsImport.SuspendLayout()
        Me.cmsOpenInExplorer.SuspendLayout()
        Me.msLOG.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgwSelectSrcFile
        '
        Me.dgwSelectSrcFile.AllowUserToAddRows = False
        Me.dgwSelectSrcFile.AllowUserToDeleteRows = False
        Me.dgwSelectSrcFile.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwSelectSrcFile.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgwSelectSrcFile.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSelectSrcFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgwSelectSrcFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSelectSrcFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.cName, Me.cFullName, Me.cStatus})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwSelectSrcFile.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgwSelectSrcFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgwSelectSrcFile.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgwSelectSrcFile.Location = New System.Drawing.Point(0, 24)
        Me.dgwSelectSrcFile.MultiSelect = False
        Me.dgwSelectSrcFile.Name = "dgwSelectSrcFile"
        Me.dgwSelectSrcFile.ReadOnly = True
        Me.dgwSelectSrcFile.RowHeadersVisible = False
        Me.dgwSelectSrcFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwSelectSrcFile.Size = New System.Drawing.Size(862, 127)
        Me.dgwSelectSrcFile.TabIndex = 0
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(150, 8)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bCancel)
        Me.Panel2.Controls.Add(Me.bTest)
        Me.Panel2.Controls.Add(Me.bOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(110, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(318, 39)
        Me.Panel2.TabIndex = 3
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(231, 8)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 7
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bTest
        '
        Me.bTest.Location = New System.Drawing.Point(8, 8)
        Me.bTest.Name = "bTest"
        Me.bTest.Size = New System.Drawing.Size(103, 23)
        Me.bTest.TabIndex = 6
        Me.bTest.Text = "Check All Logs"
        Me.bTest.UseVisualStyleBackColor = True
        '
        'tbErrPar
        '
        Me.tbErrPar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbErrPar.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbErrPar.Location = New System.Drawing.Point(0, 0)
        Me.tbErrPar.Multiline = True
        Me.tbErrPar.Name = "tbErrPar"
        Me.tbErrPar.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbErrPar.Size = New System.Drawing.Size(428, 132)
        Me.tbErrPar.TabIndex = 5
        Me.tbErrPar.WordWrap = False
        '
        'pbARLogo
        '
        Me.pbARLogo.Image = CType(resources.GetObject("pbARLogo.Image"), System.Drawing.Image)
        Me.pbARLogo.Location = New System.Drawing.Point(21, 84)
        Me.pbARLogo.Name = "pbARLogo"
        Me.pbARLogo.Size = New System.Drawing.Size(387, 77)
        Me.pbARLogo.TabIndex = 13
        Me.pbARLogo.TabStop = False
        '
        'gbAR
        '
        Me.gbAR.Controls.Add(Me.lCDDrive)
        Me.gbAR.Controls.Add(Me.cbCDDrive)
        Me.gbAR.Controls.Add(Me.lCorrectionOffset)
        Me.gbAR.Controls.Add(Me.lPercentageAgreeValue)
        Me.gbAR.Controls.Add(Me.lSubmittedBy)
        Me.gbAR.Controls.Add(Me.lSubmittedByValue)
        Me.gbAR.Controls.Add(Me.lPercentageAgree)
        Me.gbAR.Controls.Add(Me.lCorrectionOffsetValue)
        Me.gbAR.Location = New System.Drawing.Point(12, 6)
        Me.gbAR.Name = "gbAR"
        Me.gbAR.Size = New System.Drawing.Size(414, 71)
        Me.gbAR.TabIndex = 13
        Me.gbAR.TabStop = False
        Me.gbAR.Text = "Accuraterip CD Drive Offsets"
        '
        'lCDDrive
        '
        Me.lCDDrive.AutoSize = True
        Me.lCDDrive.Location = New System.Drawing.Point(15, 21)
        Me.lCDDrive.Name = "lCDDrive"
        Me.lCDDrive.Size = New System.Drawing.Size(50, 13)
        Me.lCDDrive.TabIndex = 12
        Me.lCDDrive.Text = "CD Drive"
        '
        'cbCDDrive
        '
        Me.cbCDDrive.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbCDDrive.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbCDDrive.FormattingEnabled = True
        Me.cbCDDrive.Location = New System.Drawing.Point(71, 18)
        Me.cbCDDrive.Name = "cbCDDrive"
        Me.cbCDDrive.Size = New System.Drawing.Size(324, 21)
        Me.cbCDDrive.TabIndex = 11
        '
        'lCorrectionOffset
        '
        Me.lCorrectionOffset.AutoSize = True
        Me.lCorrectionOffset.Location = New System.Drawing.Point(15, 48)
        Me.lCorrectionOffset.Name = "lCorrectionOffset"
        Me.lCorrectionOffset.Size = New System.Drawing.Size(86, 13)
        Me.lCorrectionOffset.TabIndex = 5
        Me.lCorrectionOffset.Text = "Correction Offset"
        '
        'lPercentageAgreeValue
        '
        Me.lPercentageAgreeValue.AutoSize = True
        Me.lPercentageAgreeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lPercentageAgreeValue.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lPercentageAgreeValue.Location = New System.Drawing.Point(362, 48)
        Me.lPercentageAgreeValue.Name = "lPercentageAgreeValue"
        Me.lPercentageAgreeValue.Size = New System.Drawing.Size(37, 13)
        Me.lPercentageAgreeValue.TabIndex = 10
        Me.lPercentageAgreeValue.Text = "100%"
        '
        'lSubmittedBy
        '
        Me.lSubmittedBy.AutoSize = True
        Me.lSubmittedBy.Location = New System.Drawing.Point(148, 48)
        Me.lSubmittedBy.Name = "lSubmittedBy"
        Me.lSubmittedBy.Size = New System.Drawing.Size(69, 13)
        Me.lSubmittedBy.TabIndex = 6
        Me.lSubmittedBy.Text = "Submitted By"
        '
        'lSubmittedByValue
        '
        Me.lSubmittedByValue.AutoSize = True
        Me.lSubmittedByValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lSubmittedByValue.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lSubmittedByValue.Location = New System.Drawing.Point(223, 48)
        Me.lSubmittedByValue.Name = "lSubmittedByValue"
        Me.lSubmittedByValue.Size = New System.Drawing.Size(28, 13)
        Me.lSubmittedByValue.TabIndex = 9
        Me.lSubmittedByValue.Text = "513"
        '
        'lPercentageAgree
        '
        Me.lPercentageAgree.AutoSize = True
        Me.lPercentageAgree.Location = New System.Drawing.Point(263, 48)
        Me.lPercentageAgree.Name = "lPercentageAgree"
        Me.lPercentageAgree.Size = New System.Drawing.Size(93, 13)
        Me.lPercentageAgree.TabIndex = 7
        Me.lPercentageAgree.Text = "Percentage Agree"
        '
        'lCorrectionOffsetValue
        '
        Me.lCorrectionOffsetValue.AutoSize = True
        Me.lCorrectionOffsetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lCorrectionOffsetValue.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lCorrectionOffsetValue.Location = New System.Drawing.Point(106, 48)
        Me.lCorrectionOffsetValue.Name = "lCorrectionOffsetValue"
        Me.lCorrectionOffsetValue.Size = New System.Drawing.Size(28, 13)
        Me.lCorrectionOffsetValue.TabIndex = 8
        Me.lCorrectionOffsetValue.Text = "+48"
        '
        'rtbLOG
        '
        Me.rtbLOG.ContextMenuStrip = Me.cmsImport
        Me.rtbLOG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbLOG.EnableAutoDragDrop = True
        Me.rtbLOG.Font = New System.Drawing.Font("Lucida Console", 9.75!)
        Me.rtbLOG.Location = New System.Drawing.Point(0, 151)
        Me.rtbLOG.Name = "rtbLOG"
        Me.rtbLOG.Size = New System.Drawing.Size(862, 214)
        Me.rtbLOG.TabIndex = 4
        Me.rtbLOG.Text = ""
        Me.rtbLOG.WordWrap = False
        '
        'cmsImport
        '
        Me.cmsImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportCut, Me.tsmiImportCopy, Me.tsmiImportPaste, Me.tsmiImportClear, Me.ToolStripSeparator2, Me.tsmiImportSelectAll})
        Me.cmsImport.Name = "cmsDisc"
        Me.cmsImport.Size = New System.Drawing.Size(123, 120)
        '
        'tsmiImportCut
        '
        Me.tsmiImportCut.Image = CType(resources.GetObject("tsmiImportCut.Image"), System.Drawing.Image)
        Me.tsmiImportCut.Name = "tsmiImportCut"
        Me.tsmiImportCut.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportCut.Text = "Cut"
        '
        'tsmiImportCopy
        '
        Me.tsmiImportCopy.Image = CType(resources.GetObject("tsmiImportCopy.Image"), System.Drawing.Image)
        Me.tsmiImportCopy.Name = "tsmiImportCopy"
        Me.tsmiImportCopy.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportCopy.Text = "Copy"
        '
        'tsmiImportPaste
        '
        Me.tsmiImportPaste.Image = CType(resources.GetObject("tsmiImportPaste.Image"), System.Drawing.Image)
        Me.tsmiImportPaste.Name = "tsmiImportPaste"
        Me.tsmiImportPaste.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportPaste.Text = "Paste"
        '
        'tsmiImportClear
        '
        Me.tsmiImportClear.Name = "tsmiImportClear"
        Me.tsmiImportClear.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportClear.Text = "Clear"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(119, 6)
        '
        'tsmiImportSelectAll
        '
        Me.tsmiImportSelectAll.Name = "tsmiImportSelectAll"
        Me.tsmiImportSelectAll.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportSelectAll.Text = "Select All"
        '
        'cmsOpenInExplorer
        '
        Me.cmsOpenInExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smiOpenInExplorer, Me.tsmiOpenFolder})
        Me.cmsOpenInExplorer.Name = "cmsEdittag"
        Me.cmsOpenInExplorer.Size = New System.Drawing.Size(202, 48)
        '
        'smiOpenInExplorer
        '
        Me.smiOpenInExplorer.Name = "smiOpenInExplorer"
        Me.smiOpenInExplorer.Size = New System.Drawing.Size(201, 22)
        Me.smiOpenInExplorer.Text = "Open LOG File"
        '
        'tsmiOpenFolder
        '
        Me.tsmiOpenFolder.Name = "tsmiOpenFolder"
        Me.tsmiOpenFolder.Size = New System.Drawing.Size(201, 22)
        Me.tsmiOpenFolder.Text = "Open Containing Folder"
        '
        'msLOG
        '
        Me.msLOG.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiLOGoptions, Me.tsmiInEncoding})
        Me.msLOG.Location = New System.Drawing.Point(0, 0)
        Me.msLOG.Name = "msLOG"
        Me.msLOG.Size = New System.Drawing.Size(862, 24)
        Me.msLOG.TabIndex = 5
        Me.msLOG.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSave, Me.tsmiSaveAs})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmiFile.Text = "File"
        '
        'tsmiSave
        '
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.Size = New System.Drawing.Size(123, 22)
        Me.tsmiSave.Text = "Save"
        '
        'tsmiSaveAs
        '
        Me.tsmiSaveAs.Name = "tsmiSaveAs"
        Me.tsmiSaveAs.Size = New System.Drawing.Size(123, 22)
        Me.tsmiSaveAs.Text = "Save As..."
        '
        'tsmiLOGoptions
        '
        Me.tsmiLOGoptions.Name = "tsmiLOGoptions"
        Me.tsmiLOGoptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmiLOGoptions.Text = "Options"
        '
        'tsmiInEncoding
        '
        Me.tsmiInEncoding.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiInEncoding.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmii7, Me.ToolStripSeparator26, Me.tsmii0, Me.tsmii1, Me.ToolStripSeparator25, Me.tsmiiARB, Me.tsmiiBAL, Me.tsmiiCEU, Me.tsmiiCHN, Me.tsmiiCYR, Me.tsmiiGRE, Me.tsmiiHBR, Me.tsmiiJPN, Me.tsmiiKOR, Me.tsmiiNEU, Me.tsmiiTHA, Me.tsmiiTUR, Me.tsmiiVTN, Me.tsmiiWEU})
        Me.tsmiInEncoding.Image = CType(resources.GetObject("tsmiInEncoding.Image"), System.Drawing.Image)
        Me.tsmiInEncoding.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiInEncoding.Name = "tsmiInEncoding"
        Me.tsmiInEncoding.Size = New System.Drawing.Size(69, 20)
        Me.tsmiInEncoding.Text = "Encoding"
        '
        'tsmii7
        '
        Me.tsmii7.Name = "tsmii7"
        Me.tsmii7.Size = New System.Drawing.Size(170, 22)
        Me.tsmii7.Text = "Default"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(167, 6)
        '
        'tsmii0
        '
        Me.tsmii0.CheckOnClick = True
        Me.tsmii0.Name = "tsmii0"
        Me.tsmii0.Size = New System.Drawing.Size(170, 22)
        Me.tsmii0.Text = "ANSI"
        '
        'tsmii1
        '
        Me.tsmii1.CheckOnClick = True
        Me.tsmii1.Name = "tsmii1"
        Me.tsmii1.Size = New System.Drawing.Size(170, 22)
        Me.tsmii1.Text = "UTF-8"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(167, 6)
        '
        'tsmiiARB
        '
        Me.tsmiiARB.Name = "tsmiiARB"
        Me.tsmiiARB.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiARB.Text = "Arabic"
        '
        'tsmiiBAL
        '
        Me.tsmiiBAL.Name = "tsmiiBAL"
        Me.tsmiiBAL.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiBAL.Text = "Baltic"
        '
        'tsmiiCEU
        '
        Me.tsmiiCEU.Name = "tsmiiCEU"
        Me.tsmiiCEU.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiCEU.Text = "Central European"
        '
        'tsmiiCHN
        '
        Me.tsmiiCHN.Name = "tsmiiCHN"
        Me.tsmiiCHN.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiCHN.Text = "Chinese"
        '
        'tsmiiCYR
        '
        Me.tsmiiCYR.Name = "tsmiiCYR"
        Me.tsmiiCYR.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiCYR.Text = "Cyrillic"
        '
        'tsmiiGRE
        '
        Me.tsmiiGRE.Name = "tsmiiGRE"
        Me.tsmiiGRE.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiGRE.Text = "Greek"
        '
        'tsmiiHBR
        '
        Me.tsmiiHBR.Name = "tsmiiHBR"
        Me.tsmiiHBR.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiHBR.Text = "Hebrew"
        '
        'tsmiiJPN
        '
        Me.tsmiiJPN.Name = "tsmiiJPN"
        Me.tsmiiJPN.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiJPN.Text = "Japanese"
        '
        'tsmiiKOR
        '
        Me.tsmiiKOR.Name = "tsmiiKOR"
        Me.tsmiiKOR.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiKOR.Text = "Korean"
        '
        'tsmiiNEU
        '
        Me.tsmiiNEU.Name = "tsmiiNEU"
        Me.tsmiiNEU.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiNEU.Text = "North European"
        '
        'tsmiiTHA
        '
        Me.tsmiiTHA.Name = "tsmiiTHA"
        Me.tsmiiTHA.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiTHA.Text = "Thai"
        '
        'tsmiiTUR
        '
        Me.tsmiiTUR.Name = "tsmiiTUR"
        Me.tsmiiTUR.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiTUR.Text = "Turkish"
        '
        'tsmiiVTN
        '
        Me.tsmiiVTN.Name = "tsmiiVTN"
        Me.tsmiiVTN.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiVTN.Text = "Vietnamese"
        '
        'tsmiiWEU
        '
        Me.tsmiiWEU.Name = "tsmiiWEU"
        Me.tsmiiWEU.Size = New System.Drawing.Size(170, 22)
        Me.tsmiiWEU.Text = "Western European"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 365)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pbARLogo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbAR)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbErrPar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(862, 171)
        Me.SplitContainer1.SplitterDistance = 430
        Me.SplitContainer1.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 39)
        Me.Panel1.TabIndex = 6
        '
        'SaveFileDialogLOG
        '
        Me.SaveFileDialogLOG.DefaultExt = "log"
        Me.SaveFileDialogLOG.FileName = "LOG"
        Me.SaveFileDialogLOG.Filter = "LOG files (*.log)|*.log|All files (*.*)|*.*"
        Me.SaveFileDialogLOG.RestoreDirectory = True
        Me.SaveFileDialogLOG.Title = "Save LOG files as..."
        '
        'Num
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Num.DefaultCellStyle = DataGridViewCellStyle1
        Me.Num.FillWeight = 50.0!
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.Width = 50
        '
        'cName
        '
        Me.cName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cName.DefaultCellStyle = DataGridViewCellStyle2
        Me.cName.HeaderText = "Name"
        Me.cName.Name = "cName"
        Me.cName.ReadOnly = True
        '
        'cFullName
        '
        Me.cFullName.HeaderText = "FullName"
        Me.cFullName.Name = "cFullName"
        Me.cFullName.ReadOnly = True
        Me.cFullName.Visible = False
        '
        'cStatus
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.cStatus.DefaultCellStyle = DataGridViewCellStyle3
        Me.cStatus.FillWeight = 150.0!
        Me.cStatus.HeaderText = "Status"
        Me.cStatus.Name = "cStatus"
        Me.cStatus.ReadOnly = True
        Me.cStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'frmShowLOGFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 536)
        Me.Controls.Add(Me.rtbLOG)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.dgwSelectSrcFile)
        Me.Controls.Add(Me.msLOG)
        Me.Icon = My.Resources.Resources.Icon
        Me.MainMenuStrip = Me.msLOG
        Me.Name = "frmShowLOGFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LOG File"
        CType(Me.dgwSelectSrcFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.pbARLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAR.ResumeLayout(False)
        Me.gbAR.PerformLayout()
        Me.cmsImport.ResumeLayout(False)
        Me.cmsOpenInExplorer.ResumeLayout(False)
        Me.msLOG.ResumeLayout(False)
        Me.msLOG.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgwSelectSrcFile As System.Windows.Forms.DataGridView
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rtbLOG As System.Windows.Forms.RichTextBox
    Friend WithEvents gbAR As System.Windows.Forms.GroupBox
    Friend WithEvents lCDDrive As System.Windows.Forms.Label
    Friend WithEvents cbCDDrive As System.Windows.Forms.ComboBox
    Friend WithEvents lCorrectionOffset As System.Windows.Forms.Label
    Friend WithEvents lPercentageAgreeValue As System.Windows.Forms.Label
    Friend WithEvents lSubmittedBy As System.Windows.Forms.Label
    Friend WithEvents lSubmittedByValue As System.Windows.Forms.Label
    Friend WithEvents lPercentageAgree As System.Windows.Forms.Label
    Friend WithEvents lCorrectionOffsetValue As System.Windows.Forms.Label
    Friend WithEvents pbARLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tbErrPar As System.Windows.Forms.TextBox
    Friend WithEvents bTest As System.Windows.Forms.Button
    Friend WithEvents cmsImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiImportCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsOpenInExplorer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents smiOpenInExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msLOG As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiLOGoptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiInEncoding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmii7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmii0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmii1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiiARB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiBAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiCEU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiCHN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiCYR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiGRE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiHBR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiJPN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiKOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiNEU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiTHA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiTUR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiVTN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiiWEU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialogLOG As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cStatus As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
