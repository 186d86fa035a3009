<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.bOK = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LName = New System.Windows.Forms.Label()
        Me.lVersion = New System.Windows.Forms.Label()
        Me.lDate = New System.Windows.Forms.Label()
        Me.lCopyrights1 = New System.Windows.Forms.Label()
        Me.lCopyrights2 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(196, 209)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 0
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(126, 126)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LName.Location = New System.Drawing.Point(168, 12)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(49, 16)
        Me.LName.TabIndex = 2
        Me.LName.Text = "Name"
        '
        'lVersion
        '
        Me.lVersion.AutoSize = True
        Me.lVersion.Location = New System.Drawing.Point(168, 42)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(42, 13)
        Me.lVersion.TabIndex = 3
        Me.lVersion.Text = "Version"
        '
        'lDate
        '
        Me.lDate.AutoSize = True
        Me.lDate.Location = New System.Drawing.Point(168, 67)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(30, 13)
        Me.lDate.TabIndex = 4
        Me.lDate.Text = "Date"
        '
        'lCopyrights1
        '
        Me.lCopyrights1.AutoSize = True
        Me.lCopyrights1.Location = New System.Drawing.Point(168, 106)
        Me.lCopyrights1.Name = "lCopyrights1"
        Me.lCopyrights1.Size = New System.Drawing.Size(56, 13)
        Me.lCopyrights1.TabIndex = 5
        Me.lCopyrights1.Text = "Copyrights"
        '
        'lCopyrights2
        '
        Me.lCopyrights2.AutoSize = True
        Me.lCopyrights2.Location = New System.Drawing.Point(168, 125)
        Me.lCopyrights2.Name = "lCopyrights2"
        Me.lCopyrights2.Size = New System.Drawing.Size(56, 13)
        Me.lCopyrights2.TabIndex = 6
        Me.lCopyrights2.Text = "Cppyrights"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.LinkArea = New System.Windows.Forms.LinkArea(10, 29)
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.Location = New System.Drawing.Point(12, 185)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(163, 17)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Manual On docs.example"
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 244)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.lCopyrights2)
        Me.Controls.Add(Me.lCopyrights1)
        Me.Controls.Add(Me.lDate)
        Me.Controls.Add(Me.lVersion)
        Me.Controls.Add(Me.LName)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LName As System.Windows.Forms.Label
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents lDate As System.Windows.Forms.Label
    Friend WithEvents lCopyrights1 As System.Windows.Forms.Label
    Friend WithEvents lCopyrights2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
