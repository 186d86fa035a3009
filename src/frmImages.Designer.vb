<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImages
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
        Me.gbImages = New System.Windows.Forms.GroupBox()
        Me.cbImagesSearchOption = New System.Windows.Forms.CheckBox()
        Me.tbDirsImagesFolder = New System.Windows.Forms.TextBox()
        Me.cbMoveImages = New System.Windows.Forms.CheckBox()
        Me.tbImagesFolder = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.gbImages.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbImages
        '
        Me.gbImages.Controls.Add(Me.cbImagesSearchOption)
        Me.gbImages.Controls.Add(Me.tbDirsImagesFolder)
        Me.gbImages.Controls.Add(Me.cbMoveImages)
        Me.gbImages.Controls.Add(Me.tbImagesFolder)
        Me.gbImages.Controls.Add(Me.Label7)
        Me.gbImages.Location = New System.Drawing.Point(4, 3)
        Me.gbImages.Name = "gbImages"
        Me.gbImages.Size = New System.Drawing.Size(366, 128)
        Me.gbImages.TabIndex = 29
        Me.gbImages.TabStop = False
        '
        'cbImagesSearchOption
        '
        Me.cbImagesSearchOption.AutoSize = True
        Me.cbImagesSearchOption.Location = New System.Drawing.Point(11, 101)
        Me.cbImagesSearchOption.Name = "cbImagesSearchOption"
        Me.cbImagesSearchOption.Size = New System.Drawing.Size(173, 17)
        Me.cbImagesSearchOption.TabIndex = 30
        Me.cbImagesSearchOption.Text = "Find Images In Top Folder Only"
        Me.cbImagesSearchOption.UseVisualStyleBackColor = True
        '
        'tbDirsImagesFolder
        '
        Me.tbDirsImagesFolder.Location = New System.Drawing.Point(153, 58)
        Me.tbDirsImagesFolder.Name = "tbDirsImagesFolder"
        Me.tbDirsImagesFolder.Size = New System.Drawing.Size(200, 20)
        Me.tbDirsImagesFolder.TabIndex = 3
        '
        'cbMoveImages
        '
        Me.cbMoveImages.AutoSize = True
        Me.cbMoveImages.Location = New System.Drawing.Point(9, 25)
        Me.cbMoveImages.Name = "cbMoveImages"
        Me.cbMoveImages.Size = New System.Drawing.Size(138, 17)
        Me.cbMoveImages.TabIndex = 29
        Me.cbMoveImages.Text = "Move Images To Folder"
        Me.cbMoveImages.UseVisualStyleBackColor = True
        '
        'tbImagesFolder
        '
        Me.tbImagesFolder.Location = New System.Drawing.Point(153, 23)
        Me.tbImagesFolder.Name = "tbImagesFolder"
        Me.tbImagesFolder.Size = New System.Drawing.Size(200, 20)
        Me.tbImagesFolder.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Alternative Folders:"
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(188, 149)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 30
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(282, 149)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 31
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'frmImages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 185)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.gbImages)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImages"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Images"
        Me.gbImages.ResumeLayout(False)
        Me.gbImages.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbImages As System.Windows.Forms.GroupBox
    Friend WithEvents tbDirsImagesFolder As System.Windows.Forms.TextBox
    Friend WithEvents cbMoveImages As System.Windows.Forms.CheckBox
    Friend WithEvents tbImagesFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbImagesSearchOption As System.Windows.Forms.CheckBox
End Class
