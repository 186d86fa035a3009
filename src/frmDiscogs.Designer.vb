<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscogs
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgwSelectAlbum = New System.Windows.Forms.DataGridView()
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.summary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bShowTrackList = New System.Windows.Forms.Button()
        Me.rtbTrackList = New System.Windows.Forms.RichTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rtbSummary = New System.Windows.Forms.RichTextBox()
        Me.pbPrimary = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.pbSecondary = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.dgwSelectAlbum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.pbSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgwSelectAlbum
        '
        Me.dgwSelectAlbum.AllowUserToAddRows = False
        Me.dgwSelectAlbum.AllowUserToDeleteRows = False
        Me.dgwSelectAlbum.AllowUserToResizeColumns = False
        Me.dgwSelectAlbum.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwSelectAlbum.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgwSelectAlbum.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSelectAlbum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgwSelectAlbum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSelectAlbum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Title, Me.uri, Me.summary})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwSelectAlbum.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgwSelectAlbum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwSelectAlbum.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgwSelectAlbum.Location = New System.Drawing.Point(0, 0)
        Me.dgwSelectAlbum.MultiSelect = False
        Me.dgwSelectAlbum.Name = "dgwSelectAlbum"
        Me.dgwSelectAlbum.ReadOnly = True
        Me.dgwSelectAlbum.RowHeadersVisible = False
        Me.dgwSelectAlbum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwSelectAlbum.Size = New System.Drawing.Size(322, 126)
        Me.dgwSelectAlbum.TabIndex = 1
        '
        'Num
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Num.DefaultCellStyle = DataGridViewCellStyle9
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.Width = 35
        '
        'Title
        '
        Me.Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Title.DefaultCellStyle = DataGridViewCellStyle7
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        '
        'uri
        '
        Me.uri.HeaderText = "uri"
        Me.uri.Name = "uri"
        Me.uri.ReadOnly = True
        Me.uri.Visible = False
        '
        'summary
        '
        Me.summary.HeaderText = "summary"
        Me.summary.Name = "summary"
        Me.summary.ReadOnly = True
        Me.summary.Visible = False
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
        Me.Panel1.Location = New System.Drawing.Point(0, 429)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(591, 39)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bShowTrackList)
        Me.Panel2.Controls.Add(Me.bOK)
        Me.Panel2.Controls.Add(Me.bCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(117, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(474, 39)
        Me.Panel2.TabIndex = 0
        '
        'bShowTrackList
        '
        Me.bShowTrackList.Location = New System.Drawing.Point(191, 8)
        Me.bShowTrackList.Name = "bShowTrackList"
        Me.bShowTrackList.Size = New System.Drawing.Size(97, 23)
        Me.bShowTrackList.TabIndex = 6
        Me.bShowTrackList.Text = "Show Tracklist"
        Me.bShowTrackList.UseVisualStyleBackColor = True
        '
        'rtbTrackList
        '
        Me.rtbTrackList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbTrackList.Location = New System.Drawing.Point(0, 0)
        Me.rtbTrackList.Name = "rtbTrackList"
        Me.rtbTrackList.Size = New System.Drawing.Size(591, 303)
        Me.rtbTrackList.TabIndex = 6
        Me.rtbTrackList.Text = ""
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgwSelectAlbum)
        Me.Panel3.Controls.Add(Me.rtbSummary)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(591, 126)
        Me.Panel3.TabIndex = 7
        '
        'rtbSummary
        '
        Me.rtbSummary.Dock = System.Windows.Forms.DockStyle.Right
        Me.rtbSummary.Location = New System.Drawing.Point(322, 0)
        Me.rtbSummary.Name = "rtbSummary"
        Me.rtbSummary.Size = New System.Drawing.Size(269, 126)
        Me.rtbSummary.TabIndex = 2
        Me.rtbSummary.Text = ""
        '
        'pbPrimary
        '
        Me.pbPrimary.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbPrimary.Location = New System.Drawing.Point(0, 0)
        Me.pbPrimary.Name = "pbPrimary"
        Me.pbPrimary.Size = New System.Drawing.Size(150, 150)
        Me.pbPrimary.TabIndex = 8
        Me.pbPrimary.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.rtbTrackList)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 126)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(591, 303)
        Me.Panel4.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ProgressBar1)
        Me.Panel5.Controls.Add(Me.pbSecondary)
        Me.Panel5.Controls.Add(Me.pbPrimary)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(441, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(150, 303)
        Me.Panel5.TabIndex = 9
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 134)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(144, 10)
        Me.ProgressBar1.TabIndex = 10
        Me.ProgressBar1.Visible = False
        '
        'pbSecondary
        '
        Me.pbSecondary.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbSecondary.Location = New System.Drawing.Point(0, 150)
        Me.pbSecondary.Name = "pbSecondary"
        Me.pbSecondary.Size = New System.Drawing.Size(150, 153)
        Me.pbSecondary.TabIndex = 9
        Me.pbSecondary.TabStop = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'frmDiscogs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 468)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = My.Resources.Resources.Icon
        Me.Name = "frmDiscogs"
        Me.Text = "Discogs"
        CType(Me.dgwSelectAlbum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.pbPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.pbSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgwSelectAlbum As System.Windows.Forms.DataGridView
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bShowTrackList As System.Windows.Forms.Button
    Friend WithEvents rtbTrackList As System.Windows.Forms.RichTextBox
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents summary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rtbSummary As System.Windows.Forms.RichTextBox
    Friend WithEvents pbPrimary As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pbSecondary As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
