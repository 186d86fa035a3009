<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCover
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3, DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCover))
        Me.dgwSelectCover = New System.Windows.Forms.DataGridView
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bRotateNo = New System.Windows.Forms.Button
        Me.bRotate180 = New System.Windows.Forms.Button
        Me.bRotate270 = New System.Windows.Forms.Button
        Me.bRotate90 = New System.Windows.Forms.Button
        Me.lInfo = New System.Windows.Forms.Label
        Me.pbCover = New System.Windows.Forms.PictureBox
        Me.bLeft = New System.Windows.Forms.Button
        Me.bRight = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.gbPictureType = New System.Windows.Forms.GroupBox
        Me.cbPictureType = New System.Windows.Forms.ComboBox
        Me.gbCrop = New System.Windows.Forms.GroupBox
        Me.bManual = New System.Windows.Forms.Button
        Me.bNoCrop = New System.Windows.Forms.Button
        Me.bDown = New System.Windows.Forms.Button
        Me.bUp = New System.Windows.Forms.Button
        Me.gbRotate = New System.Windows.Forms.GroupBox
        Me.tsTools = New System.Windows.Forms.ToolStrip
        Me.tsbSelectImage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSaveCoverAs = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbShowOptionsMenu = New System.Windows.Forms.ToolStripButton
        Me.ofdImage = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialogCover = New System.Windows.Forms.SaveFileDialog
        Me.cmsOpenInExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.smiOpenInExplorer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenFolder = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.dgwSelectCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbPictureType.SuspendLayout()
        Me.gbCrop.SuspendLayout()
        Me.gbRotate.SuspendLayout()
        Me.tsTools.SuspendLayout()
        Me.cmsOpenInExplorer.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgwSelectCover
        '
        Me.dgwSelectCover.AllowUserToAddRows = False
        Me.dgwSelectCover.AllowUserToDeleteRows = False
        Me.dgwSelectCover.AllowUserToResizeColumns = False
        Me.dgwSelectCover.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwSelectCover.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgwSelectCover.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSelectCover.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgwSelectCover.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSelectCover.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Title, Me.FullName})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwSelectCover.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgwSelectCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwSelectCover.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgwSelectCover.Location = New System.Drawing.Point(0, 0)
        Me.dgwSelectCover.MultiSelect = False
        Me.dgwSelectCover.Name = "dgwSelectCover"
        Me.dgwSelectCover.ReadOnly = True
        Me.dgwSelectCover.RowHeadersVisible = False
        Me.dgwSelectCover.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwSelectCover.Size = New System.Drawing.Size(328, 463)
        Me.dgwSelectCover.TabIndex = 1
        '
        'Num
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Num.DefaultCellStyle = DataGridViewCellStyle3
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.Width = 35
        '
        'Title
        '
        Me.Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Title.DefaultCellStyle = DataGridViewCellStyle1
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        '
        'FullName
        '
        Me.FullName.HeaderText = "FullName"
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        Me.FullName.Visible = False
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(306, 8)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 3
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(387, 8)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 4
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 463)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 39)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bOK)
        Me.Panel2.Controls.Add(Me.bCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(160, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(474, 39)
        Me.Panel2.TabIndex = 0
        '
        'bRotateNo
        '
        Me.bRotateNo.Location = New System.Drawing.Point(35, 16)
        Me.bRotateNo.Name = "bRotateNo"
        Me.bRotateNo.Size = New System.Drawing.Size(50, 23)
        Me.bRotateNo.TabIndex = 8
        Me.bRotateNo.Text = "No"
        Me.bRotateNo.UseVisualStyleBackColor = True
        '
        'bRotate180
        '
        Me.bRotate180.Location = New System.Drawing.Point(35, 74)
        Me.bRotate180.Name = "bRotate180"
        Me.bRotate180.Size = New System.Drawing.Size(50, 23)
        Me.bRotate180.TabIndex = 7
        Me.bRotate180.Text = "180°"
        Me.bRotate180.UseVisualStyleBackColor = True
        '
        'bRotate270
        '
        Me.bRotate270.Location = New System.Drawing.Point(6, 45)
        Me.bRotate270.Name = "bRotate270"
        Me.bRotate270.Size = New System.Drawing.Size(50, 23)
        Me.bRotate270.TabIndex = 6
        Me.bRotate270.Text = "-90°"
        Me.bRotate270.UseVisualStyleBackColor = True
        '
        'bRotate90
        '
        Me.bRotate90.Location = New System.Drawing.Point(62, 45)
        Me.bRotate90.Name = "bRotate90"
        Me.bRotate90.Size = New System.Drawing.Size(50, 23)
        Me.bRotate90.TabIndex = 5
        Me.bRotate90.Text = "90°"
        Me.bRotate90.UseVisualStyleBackColor = True
        '
        'lInfo
        '
        Me.lInfo.Location = New System.Drawing.Point(7, 113)
        Me.lInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(200, 22)
        Me.lInfo.TabIndex = 4
        Me.lInfo.Text = "Label1"
        '
        'pbCover
        '
        Me.pbCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbCover.Location = New System.Drawing.Point(0, 25)
        Me.pbCover.Name = "pbCover"
        Me.pbCover.Size = New System.Drawing.Size(300, 300)
        Me.pbCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCover.TabIndex = 3
        Me.pbCover.TabStop = False
        '
        'bLeft
        '
        Me.bLeft.Location = New System.Drawing.Point(6, 45)
        Me.bLeft.Name = "bLeft"
        Me.bLeft.Size = New System.Drawing.Size(50, 23)
        Me.bLeft.TabIndex = 9
        Me.bLeft.Text = "Left"
        Me.bLeft.UseVisualStyleBackColor = True
        '
        'bRight
        '
        Me.bRight.Location = New System.Drawing.Point(62, 45)
        Me.bRight.Name = "bRight"
        Me.bRight.Size = New System.Drawing.Size(50, 23)
        Me.bRight.TabIndex = 10
        Me.bRight.Text = "Right"
        Me.bRight.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgwSelectCover)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbCover)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsTools)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(634, 463)
        Me.SplitContainer1.SplitterDistance = 328
        Me.SplitContainer1.TabIndex = 11
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.gbPictureType)
        Me.Panel3.Controls.Add(Me.gbCrop)
        Me.Panel3.Controls.Add(Me.gbRotate)
        Me.Panel3.Controls.Add(Me.lInfo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 325)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 138)
        Me.Panel3.TabIndex = 11
        '
        'gbPictureType
        '
        Me.gbPictureType.Controls.Add(Me.cbPictureType)
        Me.gbPictureType.Location = New System.Drawing.Point(6, 7)
        Me.gbPictureType.Name = "gbPictureType"
        Me.gbPictureType.Size = New System.Drawing.Size(200, 56)
        Me.gbPictureType.TabIndex = 2
        Me.gbPictureType.TabStop = False
        Me.gbPictureType.Text = "Picture Type"
        Me.gbPictureType.Visible = False
        '
        'cbPictureType
        '
        Me.cbPictureType.FormattingEnabled = True
        Me.cbPictureType.Items.AddRange(New Object() {"Artist", "Back Cover", "Band", "Composer", "Conductor", "File Icon", "Front Cover", "Illustration", "Other"})
        Me.cbPictureType.Location = New System.Drawing.Point(6, 19)
        Me.cbPictureType.Name = "cbPictureType"
        Me.cbPictureType.Size = New System.Drawing.Size(176, 21)
        Me.cbPictureType.TabIndex = 0
        '
        'gbCrop
        '
        Me.gbCrop.Controls.Add(Me.bManual)
        Me.gbCrop.Controls.Add(Me.bNoCrop)
        Me.gbCrop.Controls.Add(Me.bLeft)
        Me.gbCrop.Controls.Add(Me.bDown)
        Me.gbCrop.Controls.Add(Me.bRight)
        Me.gbCrop.Controls.Add(Me.bUp)
        Me.gbCrop.Location = New System.Drawing.Point(130, 7)
        Me.gbCrop.Name = "gbCrop"
        Me.gbCrop.Size = New System.Drawing.Size(163, 102)
        Me.gbCrop.TabIndex = 14
        Me.gbCrop.TabStop = False
        Me.gbCrop.Text = "Crop"
        '
        'bManual
        '
        Me.bManual.Location = New System.Drawing.Point(108, 16)
        Me.bManual.Name = "bManual"
        Me.bManual.Size = New System.Drawing.Size(50, 23)
        Me.bManual.TabIndex = 14
        Me.bManual.Text = "Manual"
        Me.bManual.UseVisualStyleBackColor = True
        '
        'bNoCrop
        '
        Me.bNoCrop.Location = New System.Drawing.Point(108, 74)
        Me.bNoCrop.Name = "bNoCrop"
        Me.bNoCrop.Size = New System.Drawing.Size(50, 23)
        Me.bNoCrop.TabIndex = 13
        Me.bNoCrop.Text = "No"
        Me.bNoCrop.UseVisualStyleBackColor = True
        '
        'bDown
        '
        Me.bDown.Location = New System.Drawing.Point(35, 74)
        Me.bDown.Name = "bDown"
        Me.bDown.Size = New System.Drawing.Size(50, 23)
        Me.bDown.TabIndex = 12
        Me.bDown.Text = "Down"
        Me.bDown.UseVisualStyleBackColor = True
        '
        'bUp
        '
        Me.bUp.Location = New System.Drawing.Point(35, 16)
        Me.bUp.Name = "bUp"
        Me.bUp.Size = New System.Drawing.Size(50, 23)
        Me.bUp.TabIndex = 11
        Me.bUp.Text = "Up"
        Me.bUp.UseVisualStyleBackColor = True
        '
        'gbRotate
        '
        Me.gbRotate.Controls.Add(Me.bRotateNo)
        Me.gbRotate.Controls.Add(Me.bRotate270)
        Me.gbRotate.Controls.Add(Me.bRotate90)
        Me.gbRotate.Controls.Add(Me.bRotate180)
        Me.gbRotate.Location = New System.Drawing.Point(6, 7)
        Me.gbRotate.Name = "gbRotate"
        Me.gbRotate.Size = New System.Drawing.Size(118, 102)
        Me.gbRotate.TabIndex = 13
        Me.gbRotate.TabStop = False
        Me.gbRotate.Text = "Rotate"
        '
        'tsTools
        '
        Me.tsTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectImage, Me.ToolStripSeparator2, Me.tsmiSaveCoverAs, Me.ToolStripSeparator1, Me.tsbShowOptionsMenu})
        Me.tsTools.Location = New System.Drawing.Point(0, 0)
        Me.tsTools.Name = "tsTools"
        Me.tsTools.Size = New System.Drawing.Size(300, 25)
        Me.tsTools.TabIndex = 12
        Me.tsTools.Text = "ToolStrip1"
        '
        'tsbSelectImage
        '
        Me.tsbSelectImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectImage.Image = CType(resources.GetObject("tsbSelectImage.Image"), System.Drawing.Image)
        Me.tsbSelectImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectImage.Name = "tsbSelectImage"
        Me.tsbSelectImage.Size = New System.Drawing.Size(23, 22)
        Me.tsbSelectImage.Text = "Select Image"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsmiSaveCoverAs
        '
        Me.tsmiSaveCoverAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiSaveCoverAs.Image = CType(resources.GetObject("tsmiSaveCoverAs.Image"), System.Drawing.Image)
        Me.tsmiSaveCoverAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiSaveCoverAs.Name = "tsmiSaveCoverAs"
        Me.tsmiSaveCoverAs.Size = New System.Drawing.Size(23, 22)
        Me.tsmiSaveCoverAs.Text = "Save As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbShowOptionsMenu
        '
        Me.tsbShowOptionsMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowOptionsMenu.Image = CType(resources.GetObject("tsbShowOptionsMenu.Image"), System.Drawing.Image)
        Me.tsbShowOptionsMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowOptionsMenu.Name = "tsbShowOptionsMenu"
        Me.tsbShowOptionsMenu.Size = New System.Drawing.Size(23, 22)
        Me.tsbShowOptionsMenu.Text = "Options"
        Me.tsbShowOptionsMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ofdImage
        '
        '
        'SaveFileDialogCover
        '
        Me.SaveFileDialogCover.DefaultExt = "jpg"
        Me.SaveFileDialogCover.FileName = "Image"
        Me.SaveFileDialogCover.Filter = "jpeg (*.jpeg)|*.jpe;*.jpg|PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|GIF (*.gif)|*.gif|TI" & _
            "FF (*.tiff)|*.tif|All files (*.*)|*.*"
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
        Me.smiOpenInExplorer.Text = "Open Image File"
        '
        'tsmiOpenFolder
        '
        Me.tsmiOpenFolder.Name = "tsmiOpenFolder"
        Me.tsmiOpenFolder.Size = New System.Drawing.Size(201, 22)
        Me.tsmiOpenFolder.Text = "Open Containing Folder"
        '
        'frmSelectCover
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 502)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = My.Resources.Resources.Icon
        Me.Name = "frmSelectCover"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Cover"
        CType(Me.dgwSelectCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.pbCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbPictureType.ResumeLayout(False)
        Me.gbCrop.ResumeLayout(False)
        Me.gbRotate.ResumeLayout(False)
        Me.tsTools.ResumeLayout(False)
        Me.tsTools.PerformLayout()
        Me.cmsOpenInExplorer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgwSelectCover As System.Windows.Forms.DataGridView
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pbCover As System.Windows.Forms.PictureBox
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents bRotateNo As System.Windows.Forms.Button
    Friend WithEvents bRotate180 As System.Windows.Forms.Button
    Friend WithEvents bRotate270 As System.Windows.Forms.Button
    Friend WithEvents bRotate90 As System.Windows.Forms.Button
    Friend WithEvents bRight As System.Windows.Forms.Button
    Friend WithEvents bLeft As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents bUp As System.Windows.Forms.Button
    Friend WithEvents bDown As System.Windows.Forms.Button
    Friend WithEvents gbCrop As System.Windows.Forms.GroupBox
    Friend WithEvents bNoCrop As System.Windows.Forms.Button
    Friend WithEvents gbRotate As System.Windows.Forms.GroupBox
    Friend WithEvents bManual As System.Windows.Forms.Button
    Friend WithEvents tsTools As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSelectImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ofdImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbShowOptionsMenu As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialogCover As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tsmiSaveCoverAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsOpenInExplorer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents smiOpenInExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbPictureType As System.Windows.Forms.GroupBox
    Friend WithEvents cbPictureType As System.Windows.Forms.ComboBox
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
