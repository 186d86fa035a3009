<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideo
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
        Me.gbImages = New System.Windows.Forms.GroupBox
        Me.cbVideoSearchOption = New System.Windows.Forms.CheckBox
        Me.tbDirsVideoFolder = New System.Windows.Forms.TextBox
        Me.cbMoveVideo = New System.Windows.Forms.CheckBox
        Me.tbVideoFolder = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.tbVideoFormat = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbImages.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbImages
        '
        Me.gbImages.Controls.Add(Me.tbVideoFormat)
        Me.gbImages.Controls.Add(Me.Label1)
        Me.gbImages.Controls.Add(Me.cbVideoSearchOption)
        Me.gbImages.Controls.Add(Me.tbDirsVideoFolder)
        Me.gbImages.Controls.Add(Me.cbMoveVideo)
        Me.gbImages.Controls.Add(Me.tbVideoFolder)
        Me.gbImages.Controls.Add(Me.Label7)
        Me.gbImages.Location = New System.Drawing.Point(4, 3)
        Me.gbImages.Name = "gbImages"
        Me.gbImages.Size = New System.Drawing.Size(376, 171)
        Me.gbImages.TabIndex = 29
        Me.gbImages.TabStop = False
        '
        'cbVideoSearchOption
        '
        Me.cbVideoSearchOption.AutoSize = True
        Me.cbVideoSearchOption.Location = New System.Drawing.Point(9, 143)
        Me.cbVideoSearchOption.Name = "cbVideoSearchOption"
        Me.cbVideoSearchOption.Size = New System.Drawing.Size(166, 17)
        Me.cbVideoSearchOption.TabIndex = 30
        Me.cbVideoSearchOption.Text = "Find Video In Top Folder Only"
        Me.cbVideoSearchOption.UseVisualStyleBackColor = True
        '
        'tbDirsVideoFolder
        '
        Me.tbDirsVideoFolder.Location = New System.Drawing.Point(146, 60)
        Me.tbDirsVideoFolder.Name = "tbDirsVideoFolder"
        Me.tbDirsVideoFolder.Size = New System.Drawing.Size(221, 20)
        Me.tbDirsVideoFolder.TabIndex = 3
        '
        'cbMoveVideo
        '
        Me.cbMoveVideo.AutoSize = True
        Me.cbMoveVideo.Location = New System.Drawing.Point(9, 25)
        Me.cbMoveVideo.Name = "cbMoveVideo"
        Me.cbMoveVideo.Size = New System.Drawing.Size(131, 17)
        Me.cbMoveVideo.TabIndex = 29
        Me.cbMoveVideo.Text = "Move Video To Folder"
        Me.cbMoveVideo.UseVisualStyleBackColor = True
        '
        'tbVideoFolder
        '
        Me.tbVideoFolder.Location = New System.Drawing.Point(146, 23)
        Me.tbVideoFolder.Name = "tbVideoFolder"
        Me.tbVideoFolder.Size = New System.Drawing.Size(221, 20)
        Me.tbVideoFolder.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Alternative Folders:"
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(215, 191)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 30
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(296, 191)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 31
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'tbVideoFormat
        '
        Me.tbVideoFormat.Location = New System.Drawing.Point(146, 100)
        Me.tbVideoFormat.Name = "tbVideoFormat"
        Me.tbVideoFormat.Size = New System.Drawing.Size(221, 20)
        Me.tbVideoFormat.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Video format:"
        '
        'frmVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 227)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.gbImages)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVideo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video"
        Me.gbImages.ResumeLayout(False)
        Me.gbImages.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbImages As System.Windows.Forms.GroupBox
    Friend WithEvents tbDirsVideoFolder As System.Windows.Forms.TextBox
    Friend WithEvents cbMoveVideo As System.Windows.Forms.CheckBox
    Friend WithEvents tbVideoFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbVideoSearchOption As System.Windows.Forms.CheckBox
    Friend WithEvents tbVideoFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
