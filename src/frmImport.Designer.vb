<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.dgvMain = New System.Windows.Forms.DataGridView()
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Performer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Songwriter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rtbImport = New System.Windows.Forms.RichTextBox()
        Me.cmsImport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiImportUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiImportCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiImportSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.pLineNumbers = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bMaskEditor = New System.Windows.Forms.Button()
        Me.cbMask = New System.Windows.Forms.ComboBox()
        Me.lMask = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bOK = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsImport.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AllowUserToDeleteRows = False
        Me.dgvMain.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DeepSkyBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMain.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Performer, Me.Title, Me.Songwriter})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DeepSkyBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMain.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvMain.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgvMain.Location = New System.Drawing.Point(0, 173)
        Me.dgvMain.MultiSelect = False
        Me.dgvMain.Name = "dgvMain"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMain.RowHeadersVisible = False
        Me.dgvMain.RowHeadersWidth = 25
        Me.dgvMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMain.Size = New System.Drawing.Size(523, 187)
        Me.dgvMain.TabIndex = 1
        Me.dgvMain.TabStop = False
        '
        'Num
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Num.DefaultCellStyle = DataGridViewCellStyle5
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Num.Width = 35
        '
        'Performer
        '
        Me.Performer.HeaderText = "Performer"
        Me.Performer.Name = "Performer"
        Me.Performer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Performer.Width = 111
        '
        'Title
        '
        Me.Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Songwriter
        '
        Me.Songwriter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Songwriter.HeaderText = "Songwriter"
        Me.Songwriter.Name = "Songwriter"
        Me.Songwriter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rtbImport
        '
        Me.rtbImport.ContextMenuStrip = Me.cmsImport
        Me.rtbImport.DetectUrls = False
        Me.rtbImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbImport.EnableAutoDragDrop = True
        Me.rtbImport.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rtbImport.Location = New System.Drawing.Point(30, 0)
        Me.rtbImport.Name = "rtbImport"
        Me.rtbImport.Size = New System.Drawing.Size(493, 173)
        Me.rtbImport.TabIndex = 2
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
        Me.pLineNumbers.Location = New System.Drawing.Point(0, 0)
        Me.pLineNumbers.Name = "pLineNumbers"
        Me.pLineNumbers.Size = New System.Drawing.Size(30, 173)
        Me.pLineNumbers.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rtbImport)
        Me.Panel1.Controls.Add(Me.pLineNumbers)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(523, 173)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bMaskEditor)
        Me.Panel2.Controls.Add(Me.cbMask)
        Me.Panel2.Controls.Add(Me.lMask)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(523, 52)
        Me.Panel2.TabIndex = 5
        '
        'bMaskEditor
        '
        Me.bMaskEditor.Location = New System.Drawing.Point(436, 13)
        Me.bMaskEditor.Name = "bMaskEditor"
        Me.bMaskEditor.Size = New System.Drawing.Size(75, 23)
        Me.bMaskEditor.TabIndex = 29
        Me.bMaskEditor.TabStop = False
        Me.bMaskEditor.Text = "Mask Editor"
        Me.bMaskEditor.UseVisualStyleBackColor = True
        '
        'cbMask
        '
        Me.cbMask.FormattingEnabled = True
        Me.cbMask.Location = New System.Drawing.Point(61, 15)
        Me.cbMask.Name = "cbMask"
        Me.cbMask.Size = New System.Drawing.Size(369, 21)
        Me.cbMask.TabIndex = 27
        Me.cbMask.TabStop = False
        '
        'lMask
        '
        Me.lMask.AutoSize = True
        Me.lMask.Location = New System.Drawing.Point(12, 18)
        Me.lMask.Name = "lMask"
        Me.lMask.Size = New System.Drawing.Size(33, 13)
        Me.lMask.TabIndex = 28
        Me.lMask.Text = "Mask"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 412)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(523, 52)
        Me.Panel3.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.bCancel)
        Me.Panel4.Controls.Add(Me.bOK)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(342, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(181, 52)
        Me.Panel4.TabIndex = 0
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(94, 17)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 1
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(13, 17)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 0
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Controls.Add(Me.dgvMain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 52)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(523, 360)
        Me.Panel5.TabIndex = 7
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 464)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = Global.CUE_Corrector.My.Resources.Resources.Icon
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Tracks Info"
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsImport.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Performer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Songwriter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtbImport As System.Windows.Forms.RichTextBox
    Friend WithEvents pLineNumbers As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents bMaskEditor As System.Windows.Forms.Button
    Friend WithEvents cbMask As System.Windows.Forms.ComboBox
    Friend WithEvents lMask As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents cmsImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiImportUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportSelectAll As System.Windows.Forms.ToolStripMenuItem
End Class
