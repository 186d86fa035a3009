<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromText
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportFromText))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.rtbImport = New System.Windows.Forms.RichTextBox
        Me.cmsImport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiImportUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiImportCut = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiImportSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.pLineNumbers = New System.Windows.Forms.Panel
        Me.tsText = New System.Windows.Forms.ToolStrip
        Me.tssbCase = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmiCaseProper = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCaseSentence = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCaseUPPER = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCaselower = New System.Windows.Forms.ToolStripMenuItem
        Me.tssbClear = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmiClearNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiClearSymbol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiClearSpace = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiClearBlankLines = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiToolsConvertToQuotes = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiToolsQuotes = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiToolsEllipsisTo3Dots = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiToolsDotsToEllipsis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiToolsComma = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiToolsViewNumberPanel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbClearRTB = New System.Windows.Forms.ToolStripButton
        Me.dgwImport = New System.Windows.Forms.DataGridView
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Item = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bFromGrid = New System.Windows.Forms.Button
        Me.bToGrid = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.bOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsImport.SuspendLayout()
        Me.tsText.SuspendLayout()
        CType(Me.dgwImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.rtbImport)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pLineNumbers)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsText)
        Me.SplitContainer1.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgwImport)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer1.Size = New System.Drawing.Size(649, 265)
        Me.SplitContainer1.SplitterDistance = 283
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'rtbImport
        '
        Me.rtbImport.ContextMenuStrip = Me.cmsImport
        Me.rtbImport.DetectUrls = False
        Me.rtbImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbImport.EnableAutoDragDrop = True
        Me.rtbImport.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rtbImport.Location = New System.Drawing.Point(30, 25)
        Me.rtbImport.Name = "rtbImport"
        Me.rtbImport.Size = New System.Drawing.Size(253, 240)
        Me.rtbImport.TabIndex = 0
        Me.rtbImport.Text = ""
        Me.rtbImport.WordWrap = False
        '
        'cmsImport
        '
        Me.cmsImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportUndo, Me.ToolStripSeparator1, Me.tsmiImportCut, Me.tsmiImportCopy, Me.tsmiImportPaste, Me.tsmiImportClear, Me.ToolStripSeparator2, Me.tsmiImportSelectAll})
        Me.cmsImport.Name = "cmsDisc"
        Me.cmsImport.Size = New System.Drawing.Size(123, 148)
        '
        'tsmiImportUndo
        '
        Me.tsmiImportUndo.Image = CType(resources.GetObject("tsmiImportUndo.Image"), System.Drawing.Image)
        Me.tsmiImportUndo.Name = "tsmiImportUndo"
        Me.tsmiImportUndo.Size = New System.Drawing.Size(122, 22)
        Me.tsmiImportUndo.Text = "Undo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(119, 6)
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
        'pLineNumbers
        '
        Me.pLineNumbers.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pLineNumbers.Dock = System.Windows.Forms.DockStyle.Left
        Me.pLineNumbers.Font = New System.Drawing.Font("Lucida Console", 9.75!)
        Me.pLineNumbers.Location = New System.Drawing.Point(0, 25)
        Me.pLineNumbers.Name = "pLineNumbers"
        Me.pLineNumbers.Size = New System.Drawing.Size(30, 240)
        Me.pLineNumbers.TabIndex = 2
        '
        'tsText
        '
        Me.tsText.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssbCase, Me.tssbClear, Me.tsbClearRTB})
        Me.tsText.Location = New System.Drawing.Point(0, 0)
        Me.tsText.Name = "tsText"
        Me.tsText.Size = New System.Drawing.Size(283, 25)
        Me.tsText.TabIndex = 1
        Me.tsText.Text = "tsCase"
        '
        'tssbCase
        '
        Me.tssbCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssbCase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCaseProper, Me.tsmiCaseSentence, Me.tsmiCaseUPPER, Me.tsmiCaselower})
        Me.tssbCase.Image = CType(resources.GetObject("tssbCase.Image"), System.Drawing.Image)
        Me.tssbCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbCase.Name = "tssbCase"
        Me.tssbCase.Size = New System.Drawing.Size(48, 22)
        Me.tssbCase.Text = "Case"
        '
        'tsmiCaseProper
        '
        Me.tsmiCaseProper.Name = "tsmiCaseProper"
        Me.tsmiCaseProper.Size = New System.Drawing.Size(148, 22)
        Me.tsmiCaseProper.Text = "Proper Case"
        '
        'tsmiCaseSentence
        '
        Me.tsmiCaseSentence.Name = "tsmiCaseSentence"
        Me.tsmiCaseSentence.Size = New System.Drawing.Size(148, 22)
        Me.tsmiCaseSentence.Text = "Sentence case"
        '
        'tsmiCaseUPPER
        '
        Me.tsmiCaseUPPER.Name = "tsmiCaseUPPER"
        Me.tsmiCaseUPPER.Size = New System.Drawing.Size(148, 22)
        Me.tsmiCaseUPPER.Text = "UPPER CASE"
        '
        'tsmiCaselower
        '
        Me.tsmiCaselower.Name = "tsmiCaselower"
        Me.tsmiCaselower.Size = New System.Drawing.Size(148, 22)
        Me.tsmiCaselower.Text = "lower case"
        '
        'tssbClear
        '
        Me.tssbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssbClear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiClearNumber, Me.tsmiClearSymbol, Me.tsmiClearSpace, Me.tsmiClearBlankLines, Me.ToolStripSeparator3, Me.tsmiToolsConvertToQuotes, Me.tsmiToolsQuotes, Me.ToolStripSeparator5, Me.tsmiToolsEllipsisTo3Dots, Me.tsmiToolsDotsToEllipsis, Me.tsmiToolsComma, Me.ToolStripSeparator4, Me.tsmiToolsViewNumberPanel})
        Me.tssbClear.Image = CType(resources.GetObject("tssbClear.Image"), System.Drawing.Image)
        Me.tssbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbClear.Name = "tssbClear"
        Me.tssbClear.Size = New System.Drawing.Size(52, 22)
        Me.tssbClear.Text = "Tools"
        '
        'tsmiClearNumber
        '
        Me.tsmiClearNumber.Name = "tsmiClearNumber"
        Me.tsmiClearNumber.Size = New System.Drawing.Size(230, 22)
        Me.tsmiClearNumber.Text = "Clear Beginning Of Lines"
        '
        'tsmiClearSymbol
        '
        Me.tsmiClearSymbol.Name = "tsmiClearSymbol"
        Me.tsmiClearSymbol.Size = New System.Drawing.Size(230, 22)
        Me.tsmiClearSymbol.Text = "Clear End Of Lines"
        '
        'tsmiClearSpace
        '
        Me.tsmiClearSpace.Name = "tsmiClearSpace"
        Me.tsmiClearSpace.Size = New System.Drawing.Size(230, 22)
        Me.tsmiClearSpace.Text = "Remove Multispaces"
        Me.tsmiClearSpace.ToolTipText = "Convert the multiple spaces into a single space"
        '
        'tsmiClearBlankLines
        '
        Me.tsmiClearBlankLines.Name = "tsmiClearBlankLines"
        Me.tsmiClearBlankLines.Size = New System.Drawing.Size(230, 22)
        Me.tsmiClearBlankLines.Text = "Remove Blank Lines"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'tsmiToolsConvertToQuotes
        '
        Me.tsmiToolsConvertToQuotes.Name = "tsmiToolsConvertToQuotes"
        Me.tsmiToolsConvertToQuotes.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsConvertToQuotes.Text = "Convert "" To Quotes"
        '
        'tsmiToolsQuotes
        '
        Me.tsmiToolsQuotes.Name = "tsmiToolsQuotes"
        Me.tsmiToolsQuotes.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsQuotes.Text = "Swap Quotes («...» <-> ''...'')"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(227, 6)
        '
        'tsmiToolsEllipsisTo3Dots
        '
        Me.tsmiToolsEllipsisTo3Dots.Name = "tsmiToolsEllipsisTo3Dots"
        Me.tsmiToolsEllipsisTo3Dots.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsEllipsisTo3Dots.Text = "Replace Ellipsis To Three Dots"
        '
        'tsmiToolsDotsToEllipsis
        '
        Me.tsmiToolsDotsToEllipsis.Name = "tsmiToolsDotsToEllipsis"
        Me.tsmiToolsDotsToEllipsis.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsDotsToEllipsis.Text = "Replace Three Dots To Ellipsis"
        '
        'tsmiToolsComma
        '
        Me.tsmiToolsComma.Name = "tsmiToolsComma"
        Me.tsmiToolsComma.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsComma.Text = "Correct Punctuation"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'tsmiToolsViewNumberPanel
        '
        Me.tsmiToolsViewNumberPanel.CheckOnClick = True
        Me.tsmiToolsViewNumberPanel.Name = "tsmiToolsViewNumberPanel"
        Me.tsmiToolsViewNumberPanel.Size = New System.Drawing.Size(230, 22)
        Me.tsmiToolsViewNumberPanel.Text = "View Line Numbers"
        '
        'tsbClearRTB
        '
        Me.tsbClearRTB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearRTB.Image = CType(resources.GetObject("tsbClearRTB.Image"), System.Drawing.Image)
        Me.tsbClearRTB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearRTB.Name = "tsbClearRTB"
        Me.tsbClearRTB.Size = New System.Drawing.Size(23, 22)
        Me.tsbClearRTB.ToolTipText = "Clear"
        '
        'dgwImport
        '
        Me.dgwImport.AllowUserToAddRows = False
        Me.dgwImport.AllowUserToDeleteRows = False
        Me.dgwImport.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwImport.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgwImport.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwImport.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgwImport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwImport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Item})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwImport.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgwImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwImport.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgwImport.Location = New System.Drawing.Point(50, 0)
        Me.dgwImport.Name = "dgwImport"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwImport.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgwImport.RowHeadersVisible = False
        Me.dgwImport.RowHeadersWidth = 25
        Me.dgwImport.Size = New System.Drawing.Size(311, 265)
        Me.dgwImport.TabIndex = 0
        '
        'Num
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Num.DefaultCellStyle = DataGridViewCellStyle7
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.Width = 35
        '
        'Item
        '
        Me.Item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Item.HeaderText = "Item"
        Me.Item.Name = "Item"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bFromGrid)
        Me.Panel2.Controls.Add(Me.bToGrid)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(50, 265)
        Me.Panel2.TabIndex = 1
        '
        'bFromGrid
        '
        Me.bFromGrid.Image = CType(resources.GetObject("bFromGrid.Image"), System.Drawing.Image)
        Me.bFromGrid.Location = New System.Drawing.Point(7, 92)
        Me.bFromGrid.Name = "bFromGrid"
        Me.bFromGrid.Size = New System.Drawing.Size(36, 36)
        Me.bFromGrid.TabIndex = 1
        Me.bFromGrid.UseVisualStyleBackColor = True
        '
        'bToGrid
        '
        Me.bToGrid.Image = CType(resources.GetObject("bToGrid.Image"), System.Drawing.Image)
        Me.bToGrid.Location = New System.Drawing.Point(7, 50)
        Me.bToGrid.Name = "bToGrid"
        Me.bToGrid.Size = New System.Drawing.Size(36, 36)
        Me.bToGrid.TabIndex = 0
        Me.bToGrid.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(564, 9)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(483, 9)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.bCancel)
        Me.Panel1.Controls.Add(Me.bOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 265)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(649, 41)
        Me.Panel1.TabIndex = 1
        '
        'frmImportFromText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 306)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmImportFromText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import From Text"
        Me.Icon = My.Resources.Resources.Icon
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsImport.ResumeLayout(False)
        Me.tsText.ResumeLayout(False)
        Me.tsText.PerformLayout()
        CType(Me.dgwImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents rtbImport As System.Windows.Forms.RichTextBox
    Friend WithEvents dgwImport As System.Windows.Forms.DataGridView
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmsImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiImportUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bFromGrid As System.Windows.Forms.Button
    Friend WithEvents bToGrid As System.Windows.Forms.Button
    Friend WithEvents tsText As System.Windows.Forms.ToolStrip
    Friend WithEvents tssbCase As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiCaseProper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCaseSentence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCaseUPPER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCaselower As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssbClear As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiClearNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClearSymbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClearSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClearBlankLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiToolsQuotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmiToolsEllipsisTo3Dots As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolsDotsToEllipsis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolsComma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pLineNumbers As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiToolsViewNumberPanel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClearRTB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiToolsConvertToQuotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
