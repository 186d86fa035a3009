<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaskEditor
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaskEditor))
        Me.bPerformer = New System.Windows.Forms.Button
        Me.bTitle = New System.Windows.Forms.Button
        Me.lMask = New System.Windows.Forms.Label
        Me.tbMask = New System.Windows.Forms.TextBox
        Me.gbVariables = New System.Windows.Forms.GroupBox
        Me.bSongwriter = New System.Windows.Forms.Button
        Me.bFormat = New System.Windows.Forms.Button
        Me.bCatalog = New System.Windows.Forms.Button
        Me.bNNN = New System.Windows.Forms.Button
        Me.bNN = New System.Windows.Forms.Button
        Me.bN = New System.Windows.Forms.Button
        Me.bFile = New System.Windows.Forms.Button
        Me.bTrackperformer = New System.Windows.Forms.Button
        Me.btracktitle = New System.Windows.Forms.Button
        Me.bComment = New System.Windows.Forms.Button
        Me.bDiskid = New System.Windows.Forms.Button
        Me.bGenre = New System.Windows.Forms.Button
        Me.bYear = New System.Windows.Forms.Button
        Me.gbSavedMasks = New System.Windows.Forms.GroupBox
        Me.dgwSavedMasks = New System.Windows.Forms.DataGridView
        Me.mask = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bAdd = New System.Windows.Forms.Button
        Me.bRemove = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.bOK = New System.Windows.Forms.Button
        Me.gbVariables.SuspendLayout()
        Me.gbSavedMasks.SuspendLayout()
        CType(Me.dgwSavedMasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bPerformer
        '
        Me.bPerformer.Location = New System.Drawing.Point(10, 21)
        Me.bPerformer.Name = "bPerformer"
        Me.bPerformer.Size = New System.Drawing.Size(120, 23)
        Me.bPerformer.TabIndex = 0
        Me.bPerformer.Text = "%performer%"
        Me.bPerformer.UseVisualStyleBackColor = True
        '
        'bTitle
        '
        Me.bTitle.Location = New System.Drawing.Point(140, 21)
        Me.bTitle.Name = "bTitle"
        Me.bTitle.Size = New System.Drawing.Size(120, 23)
        Me.bTitle.TabIndex = 1
        Me.bTitle.Text = "%title%"
        Me.bTitle.UseVisualStyleBackColor = True
        '
        'lMask
        '
        Me.lMask.AutoSize = True
        Me.lMask.Location = New System.Drawing.Point(15, 18)
        Me.lMask.Name = "lMask"
        Me.lMask.Size = New System.Drawing.Size(36, 13)
        Me.lMask.TabIndex = 2
        Me.lMask.Text = "Mask:"
        '
        'tbMask
        '
        Me.tbMask.Location = New System.Drawing.Point(76, 15)
        Me.tbMask.Name = "tbMask"
        Me.tbMask.Size = New System.Drawing.Size(330, 20)
        Me.tbMask.TabIndex = 3
        '
        'gbVariables
        '
        Me.gbVariables.Controls.Add(Me.bSongwriter)
        Me.gbVariables.Controls.Add(Me.bFormat)
        Me.gbVariables.Controls.Add(Me.bCatalog)
        Me.gbVariables.Controls.Add(Me.bNNN)
        Me.gbVariables.Controls.Add(Me.bNN)
        Me.gbVariables.Controls.Add(Me.bN)
        Me.gbVariables.Controls.Add(Me.bFile)
        Me.gbVariables.Controls.Add(Me.bTrackperformer)
        Me.gbVariables.Controls.Add(Me.btracktitle)
        Me.gbVariables.Controls.Add(Me.bComment)
        Me.gbVariables.Controls.Add(Me.bDiskid)
        Me.gbVariables.Controls.Add(Me.bGenre)
        Me.gbVariables.Controls.Add(Me.bYear)
        Me.gbVariables.Controls.Add(Me.bPerformer)
        Me.gbVariables.Controls.Add(Me.bTitle)
        Me.gbVariables.Location = New System.Drawing.Point(12, 66)
        Me.gbVariables.Name = "gbVariables"
        Me.gbVariables.Size = New System.Drawing.Size(395, 179)
        Me.gbVariables.TabIndex = 4
        Me.gbVariables.TabStop = False
        Me.gbVariables.Text = "Variables"
        '
        'bSongwriter
        '
        Me.bSongwriter.Location = New System.Drawing.Point(270, 81)
        Me.bSongwriter.Name = "bSongwriter"
        Me.bSongwriter.Size = New System.Drawing.Size(120, 23)
        Me.bSongwriter.TabIndex = 12
        Me.bSongwriter.Text = "%songwriter%"
        Me.bSongwriter.UseVisualStyleBackColor = True
        '
        'bFormat
        '
        Me.bFormat.Location = New System.Drawing.Point(140, 111)
        Me.bFormat.Name = "bFormat"
        Me.bFormat.Size = New System.Drawing.Size(120, 23)
        Me.bFormat.TabIndex = 13
        Me.bFormat.Text = "%format%"
        Me.bFormat.UseVisualStyleBackColor = True
        '
        'bCatalog
        '
        Me.bCatalog.Location = New System.Drawing.Point(10, 111)
        Me.bCatalog.Name = "bCatalog"
        Me.bCatalog.Size = New System.Drawing.Size(120, 23)
        Me.bCatalog.TabIndex = 12
        Me.bCatalog.Text = "%catalog%"
        Me.bCatalog.UseVisualStyleBackColor = True
        '
        'bNNN
        '
        Me.bNNN.Location = New System.Drawing.Point(270, 141)
        Me.bNNN.Name = "bNNN"
        Me.bNNN.Size = New System.Drawing.Size(120, 23)
        Me.bNNN.TabIndex = 11
        Me.bNNN.Text = "%NNN%"
        Me.bNNN.UseVisualStyleBackColor = True
        '
        'bNN
        '
        Me.bNN.Location = New System.Drawing.Point(140, 141)
        Me.bNN.Name = "bNN"
        Me.bNN.Size = New System.Drawing.Size(120, 23)
        Me.bNN.TabIndex = 10
        Me.bNN.Text = "%NN%"
        Me.bNN.UseVisualStyleBackColor = True
        '
        'bN
        '
        Me.bN.Location = New System.Drawing.Point(10, 141)
        Me.bN.Name = "bN"
        Me.bN.Size = New System.Drawing.Size(120, 23)
        Me.bN.TabIndex = 9
        Me.bN.Text = "%N%"
        Me.bN.UseVisualStyleBackColor = True
        '
        'bFile
        '
        Me.bFile.Location = New System.Drawing.Point(270, 111)
        Me.bFile.Name = "bFile"
        Me.bFile.Size = New System.Drawing.Size(120, 23)
        Me.bFile.TabIndex = 8
        Me.bFile.Text = "%file%"
        Me.bFile.UseVisualStyleBackColor = True
        '
        'bTrackperformer
        '
        Me.bTrackperformer.Location = New System.Drawing.Point(10, 81)
        Me.bTrackperformer.Name = "bTrackperformer"
        Me.bTrackperformer.Size = New System.Drawing.Size(120, 23)
        Me.bTrackperformer.TabIndex = 7
        Me.bTrackperformer.Text = "%trackperformer%"
        Me.bTrackperformer.UseVisualStyleBackColor = True
        '
        'btracktitle
        '
        Me.btracktitle.Location = New System.Drawing.Point(140, 81)
        Me.btracktitle.Name = "btracktitle"
        Me.btracktitle.Size = New System.Drawing.Size(120, 23)
        Me.btracktitle.TabIndex = 6
        Me.btracktitle.Text = "%tracktitle%"
        Me.btracktitle.UseVisualStyleBackColor = True
        '
        'bComment
        '
        Me.bComment.Location = New System.Drawing.Point(270, 51)
        Me.bComment.Name = "bComment"
        Me.bComment.Size = New System.Drawing.Size(120, 23)
        Me.bComment.TabIndex = 5
        Me.bComment.Text = "%comment%"
        Me.bComment.UseVisualStyleBackColor = True
        '
        'bDiskid
        '
        Me.bDiskid.Location = New System.Drawing.Point(140, 51)
        Me.bDiskid.Name = "bDiskid"
        Me.bDiskid.Size = New System.Drawing.Size(120, 23)
        Me.bDiskid.TabIndex = 4
        Me.bDiskid.Text = "%diskid%"
        Me.bDiskid.UseVisualStyleBackColor = True
        '
        'bGenre
        '
        Me.bGenre.Location = New System.Drawing.Point(10, 51)
        Me.bGenre.Name = "bGenre"
        Me.bGenre.Size = New System.Drawing.Size(120, 23)
        Me.bGenre.TabIndex = 3
        Me.bGenre.Text = "%genre%"
        Me.bGenre.UseVisualStyleBackColor = True
        '
        'bYear
        '
        Me.bYear.Location = New System.Drawing.Point(270, 21)
        Me.bYear.Name = "bYear"
        Me.bYear.Size = New System.Drawing.Size(120, 23)
        Me.bYear.TabIndex = 2
        Me.bYear.Text = "%year%"
        Me.bYear.UseVisualStyleBackColor = True
        '
        'gbSavedMasks
        '
        Me.gbSavedMasks.Controls.Add(Me.dgwSavedMasks)
        Me.gbSavedMasks.Controls.Add(Me.bAdd)
        Me.gbSavedMasks.Controls.Add(Me.bRemove)
        Me.gbSavedMasks.Location = New System.Drawing.Point(432, 9)
        Me.gbSavedMasks.Name = "gbSavedMasks"
        Me.gbSavedMasks.Size = New System.Drawing.Size(311, 236)
        Me.gbSavedMasks.TabIndex = 7
        Me.gbSavedMasks.TabStop = False
        Me.gbSavedMasks.Text = "Saved Masks"
        '
        'dgwSavedMasks
        '
        Me.dgwSavedMasks.AllowUserToAddRows = False
        Me.dgwSavedMasks.AllowUserToDeleteRows = False
        Me.dgwSavedMasks.AllowUserToResizeColumns = False
        Me.dgwSavedMasks.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwSavedMasks.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgwSavedMasks.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSavedMasks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgwSavedMasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSavedMasks.ColumnHeadersVisible = False
        Me.dgwSavedMasks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mask})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwSavedMasks.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgwSavedMasks.Location = New System.Drawing.Point(6, 19)
        Me.dgwSavedMasks.MultiSelect = False
        Me.dgwSavedMasks.Name = "dgwSavedMasks"
        Me.dgwSavedMasks.ReadOnly = True
        Me.dgwSavedMasks.RowHeadersVisible = False
        Me.dgwSavedMasks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwSavedMasks.Size = New System.Drawing.Size(299, 182)
        Me.dgwSavedMasks.TabIndex = 3
        '
        'mask
        '
        Me.mask.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.mask.HeaderText = "mask"
        Me.mask.Name = "mask"
        Me.mask.ReadOnly = True
        '
        'bAdd
        '
        Me.bAdd.Image = CType(resources.GetObject("bAdd.Image"), System.Drawing.Image)
        Me.bAdd.Location = New System.Drawing.Point(203, 207)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(100, 23)
        Me.bAdd.TabIndex = 2
        Me.bAdd.Text = "Add Mask"
        Me.bAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'bRemove
        '
        Me.bRemove.Image = CType(resources.GetObject("bRemove.Image"), System.Drawing.Image)
        Me.bRemove.Location = New System.Drawing.Point(97, 207)
        Me.bRemove.Name = "bRemove"
        Me.bRemove.Size = New System.Drawing.Size(100, 23)
        Me.bRemove.TabIndex = 1
        Me.bRemove.Text = "Remove Mask"
        Me.bRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bRemove.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(613, 273)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(130, 23)
        Me.bCancel.TabIndex = 8
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(477, 273)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(130, 23)
        Me.bOK.TabIndex = 9
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'frmMaskEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 308)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.gbSavedMasks)
        Me.Controls.Add(Me.gbVariables)
        Me.Controls.Add(Me.tbMask)
        Me.Controls.Add(Me.lMask)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.Name = "frmMaskEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mask Editor"
        Me.gbVariables.ResumeLayout(False)
        Me.gbSavedMasks.ResumeLayout(False)
        CType(Me.dgwSavedMasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents bPerformer As System.Windows.Forms.Button
    Friend WithEvents bTitle As System.Windows.Forms.Button
    Friend WithEvents lMask As System.Windows.Forms.Label
    Friend WithEvents tbMask As System.Windows.Forms.TextBox
    Friend WithEvents gbVariables As System.Windows.Forms.GroupBox
    Friend WithEvents gbSavedMasks As System.Windows.Forms.GroupBox
    Friend WithEvents bAdd As System.Windows.Forms.Button
    Friend WithEvents bRemove As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents dgwSavedMasks As System.Windows.Forms.DataGridView
    Friend WithEvents mask As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bFile As System.Windows.Forms.Button
    Friend WithEvents bTrackperformer As System.Windows.Forms.Button
    Friend WithEvents btracktitle As System.Windows.Forms.Button
    Friend WithEvents bComment As System.Windows.Forms.Button
    Friend WithEvents bDiskid As System.Windows.Forms.Button
    Friend WithEvents bGenre As System.Windows.Forms.Button
    Friend WithEvents bYear As System.Windows.Forms.Button
    Friend WithEvents bNNN As System.Windows.Forms.Button
    Friend WithEvents bNN As System.Windows.Forms.Button
    Friend WithEvents bN As System.Windows.Forms.Button
    Friend WithEvents bCatalog As System.Windows.Forms.Button
    Friend WithEvents bFormat As System.Windows.Forms.Button
    Friend WithEvents bSongwriter As System.Windows.Forms.Button

End Class
