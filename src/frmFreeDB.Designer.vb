<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFreeDB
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgwSelectAlbum = New System.Windows.Forms.DataGridView()
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Artist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Album = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.defArtist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.defAlbum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbEncoding = New System.Windows.Forms.ComboBox()
        Me.bShowTrackList = New System.Windows.Forms.Button()
        Me.rtbTrackList = New System.Windows.Forms.RichTextBox()
        CType(Me.dgwSelectAlbum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgwSelectAlbum
        '
        Me.dgwSelectAlbum.AllowUserToAddRows = False
        Me.dgwSelectAlbum.AllowUserToDeleteRows = False
        Me.dgwSelectAlbum.AllowUserToResizeColumns = False
        Me.dgwSelectAlbum.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgwSelectAlbum.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgwSelectAlbum.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSelectAlbum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgwSelectAlbum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSelectAlbum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.Artist, Me.Album, Me.defArtist, Me.defAlbum})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgwSelectAlbum.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgwSelectAlbum.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgwSelectAlbum.GridColor = System.Drawing.Color.RoyalBlue
        Me.dgwSelectAlbum.Location = New System.Drawing.Point(0, 0)
        Me.dgwSelectAlbum.MultiSelect = False
        Me.dgwSelectAlbum.Name = "dgwSelectAlbum"
        Me.dgwSelectAlbum.ReadOnly = True
        Me.dgwSelectAlbum.RowHeadersVisible = False
        Me.dgwSelectAlbum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwSelectAlbum.Size = New System.Drawing.Size(511, 90)
        Me.dgwSelectAlbum.TabIndex = 1
        '
        'Num
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Num.DefaultCellStyle = DataGridViewCellStyle14
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.Width = 35
        '
        'Artist
        '
        Me.Artist.HeaderText = "Performer"
        Me.Artist.Name = "Artist"
        Me.Artist.ReadOnly = True
        Me.Artist.Width = 170
        '
        'Album
        '
        Me.Album.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Album.HeaderText = "Album"
        Me.Album.Name = "Album"
        Me.Album.ReadOnly = True
        '
        'defArtist
        '
        Me.defArtist.HeaderText = "defArtist"
        Me.defArtist.Name = "defArtist"
        Me.defArtist.ReadOnly = True
        Me.defArtist.Visible = False
        '
        'defAlbum
        '
        Me.defAlbum.HeaderText = "defAlbum"
        Me.defAlbum.Name = "defAlbum"
        Me.defAlbum.ReadOnly = True
        Me.defAlbum.Visible = False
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
        Me.Panel1.Location = New System.Drawing.Point(0, 223)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 39)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cbEncoding)
        Me.Panel2.Controls.Add(Me.bShowTrackList)
        Me.Panel2.Controls.Add(Me.bOK)
        Me.Panel2.Controls.Add(Me.bCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(37, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(474, 39)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Encoding"
        '
        'cbEncoding
        '
        Me.cbEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEncoding.FormattingEnabled = True
        Me.cbEncoding.Items.AddRange(New Object() {"UTF-8", "ISO-8859-1", "ASCII"})
        Me.cbEncoding.Location = New System.Drawing.Point(90, 9)
        Me.cbEncoding.Name = "cbEncoding"
        Me.cbEncoding.Size = New System.Drawing.Size(81, 21)
        Me.cbEncoding.TabIndex = 1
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
        Me.rtbTrackList.Location = New System.Drawing.Point(0, 90)
        Me.rtbTrackList.Name = "rtbTrackList"
        Me.rtbTrackList.Size = New System.Drawing.Size(511, 133)
        Me.rtbTrackList.TabIndex = 6
        Me.rtbTrackList.Text = ""
        '
        'frmFreeDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 262)
        Me.Controls.Add(Me.rtbTrackList)
        Me.Controls.Add(Me.dgwSelectAlbum)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFreeDB"
        Me.Icon = My.Resources.Resources.Icon
        Me.Text = "FreeDB"
        CType(Me.dgwSelectAlbum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgwSelectAlbum As System.Windows.Forms.DataGridView
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bShowTrackList As System.Windows.Forms.Button
    Friend WithEvents rtbTrackList As System.Windows.Forms.RichTextBox
    Friend WithEvents cbEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Artist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defArtist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defAlbum As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
