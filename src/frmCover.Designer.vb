<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCover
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
        Me.cbCoverSearchOption = New System.Windows.Forms.CheckBox
        Me.cbCopySrcFile = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbTIF = New System.Windows.Forms.RadioButton
        Me.rbAsIs = New System.Windows.Forms.RadioButton
        Me.rbJPG = New System.Windows.Forms.RadioButton
        Me.rbPNG = New System.Windows.Forms.RadioButton
        Me.rbGIF = New System.Windows.Forms.RadioButton
        Me.rbBMP = New System.Windows.Forms.RadioButton
        Me.gbPreview = New System.Windows.Forms.GroupBox
        Me.cbPreview = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbCoverWidth = New System.Windows.Forms.TextBox
        Me.tbCoverHeight = New System.Windows.Forms.TextBox
        Me.cbRenamingCover = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbCoverName = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.GroupBox4.SuspendLayout()
        Me.gbPreview.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbCoverSearchOption
        '
        Me.cbCoverSearchOption.AutoSize = True
        Me.cbCoverSearchOption.Location = New System.Drawing.Point(10, 222)
        Me.cbCoverSearchOption.Name = "cbCoverSearchOption"
        Me.cbCoverSearchOption.Size = New System.Drawing.Size(180, 17)
        Me.cbCoverSearchOption.TabIndex = 20
        Me.cbCoverSearchOption.Text = "Show Images In Top Folder Only"
        Me.cbCoverSearchOption.UseVisualStyleBackColor = True
        '
        'cbCopySrcFile
        '
        Me.cbCopySrcFile.AutoSize = True
        Me.cbCopySrcFile.Location = New System.Drawing.Point(10, 199)
        Me.cbCopySrcFile.Name = "cbCopySrcFile"
        Me.cbCopySrcFile.Size = New System.Drawing.Size(106, 17)
        Me.cbCopySrcFile.TabIndex = 19
        Me.cbCopySrcFile.Text = "Copy Source File"
        Me.cbCopySrcFile.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbTIF)
        Me.GroupBox4.Controls.Add(Me.rbAsIs)
        Me.GroupBox4.Controls.Add(Me.rbJPG)
        Me.GroupBox4.Controls.Add(Me.rbPNG)
        Me.GroupBox4.Controls.Add(Me.rbGIF)
        Me.GroupBox4.Controls.Add(Me.rbBMP)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 102)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 68)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Format:"
        '
        'rbTIF
        '
        Me.rbTIF.AutoSize = True
        Me.rbTIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbTIF.Location = New System.Drawing.Point(90, 45)
        Me.rbTIF.Name = "rbTIF"
        Me.rbTIF.Size = New System.Drawing.Size(38, 20)
        Me.rbTIF.TabIndex = 6
        Me.rbTIF.Text = "tiff"
        Me.rbTIF.UseVisualStyleBackColor = True
        '
        'rbAsIs
        '
        Me.rbAsIs.AutoSize = True
        Me.rbAsIs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbAsIs.Location = New System.Drawing.Point(179, 44)
        Me.rbAsIs.Name = "rbAsIs"
        Me.rbAsIs.Size = New System.Drawing.Size(55, 20)
        Me.rbAsIs.TabIndex = 6
        Me.rbAsIs.Text = "As Is"
        Me.rbAsIs.UseVisualStyleBackColor = True
        '
        'rbJPG
        '
        Me.rbJPG.AutoSize = True
        Me.rbJPG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbJPG.Location = New System.Drawing.Point(6, 21)
        Me.rbJPG.Name = "rbJPG"
        Me.rbJPG.Size = New System.Drawing.Size(53, 20)
        Me.rbJPG.TabIndex = 6
        Me.rbJPG.Text = "jpeg"
        Me.rbJPG.UseVisualStyleBackColor = True
        '
        'rbPNG
        '
        Me.rbPNG.AutoSize = True
        Me.rbPNG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbPNG.Location = New System.Drawing.Point(179, 21)
        Me.rbPNG.Name = "rbPNG"
        Me.rbPNG.Size = New System.Drawing.Size(55, 20)
        Me.rbPNG.TabIndex = 6
        Me.rbPNG.Text = "PNG"
        Me.rbPNG.UseVisualStyleBackColor = True
        '
        'rbGIF
        '
        Me.rbGIF.AutoSize = True
        Me.rbGIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbGIF.Location = New System.Drawing.Point(6, 44)
        Me.rbGIF.Name = "rbGIF"
        Me.rbGIF.Size = New System.Drawing.Size(47, 20)
        Me.rbGIF.TabIndex = 6
        Me.rbGIF.Text = "GIF"
        Me.rbGIF.UseVisualStyleBackColor = True
        '
        'rbBMP
        '
        Me.rbBMP.AutoSize = True
        Me.rbBMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbBMP.Location = New System.Drawing.Point(90, 21)
        Me.rbBMP.Name = "rbBMP"
        Me.rbBMP.Size = New System.Drawing.Size(53, 20)
        Me.rbBMP.TabIndex = 6
        Me.rbBMP.Text = "bmp"
        Me.rbBMP.UseVisualStyleBackColor = True
        '
        'gbPreview
        '
        Me.gbPreview.Controls.Add(Me.cbPreview)
        Me.gbPreview.Controls.Add(Me.Label4)
        Me.gbPreview.Controls.Add(Me.Label3)
        Me.gbPreview.Controls.Add(Me.tbCoverWidth)
        Me.gbPreview.Controls.Add(Me.tbCoverHeight)
        Me.gbPreview.Location = New System.Drawing.Point(10, 49)
        Me.gbPreview.Name = "gbPreview"
        Me.gbPreview.Size = New System.Drawing.Size(240, 50)
        Me.gbPreview.TabIndex = 17
        Me.gbPreview.TabStop = False
        Me.gbPreview.Text = "   "
        '
        'cbPreview
        '
        Me.cbPreview.AutoSize = True
        Me.cbPreview.Location = New System.Drawing.Point(10, -1)
        Me.cbPreview.Name = "cbPreview"
        Me.cbPreview.Size = New System.Drawing.Size(98, 17)
        Me.cbPreview.TabIndex = 4
        Me.cbPreview.Text = "Create Preview"
        Me.cbPreview.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(135, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Height"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Width"
        '
        'tbCoverWidth
        '
        Me.tbCoverWidth.Location = New System.Drawing.Point(53, 21)
        Me.tbCoverWidth.Name = "tbCoverWidth"
        Me.tbCoverWidth.Size = New System.Drawing.Size(55, 20)
        Me.tbCoverWidth.TabIndex = 5
        '
        'tbCoverHeight
        '
        Me.tbCoverHeight.Location = New System.Drawing.Point(179, 21)
        Me.tbCoverHeight.Name = "tbCoverHeight"
        Me.tbCoverHeight.Size = New System.Drawing.Size(55, 20)
        Me.tbCoverHeight.TabIndex = 6
        '
        'cbRenamingCover
        '
        Me.cbRenamingCover.AutoSize = True
        Me.cbRenamingCover.Location = New System.Drawing.Point(10, 176)
        Me.cbRenamingCover.Name = "cbRenamingCover"
        Me.cbRenamingCover.Size = New System.Drawing.Size(184, 17)
        Me.cbRenamingCover.TabIndex = 16
        Me.cbRenamingCover.Text = "Renaming Files With Same Name"
        Me.cbRenamingCover.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Name"
        '
        'tbCoverName
        '
        Me.tbCoverName.Location = New System.Drawing.Point(66, 15)
        Me.tbCoverName.Name = "tbCoverName"
        Me.tbCoverName.Size = New System.Drawing.Size(184, 20)
        Me.tbCoverName.TabIndex = 13
        Me.tbCoverName.WordWrap = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbCoverSearchOption)
        Me.GroupBox1.Controls.Add(Me.tbCoverName)
        Me.GroupBox1.Controls.Add(Me.cbCopySrcFile)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.cbRenamingCover)
        Me.GroupBox1.Controls.Add(Me.gbPreview)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 248)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(99, 262)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 22
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(180, 262)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 23
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'frmCover
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 297)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.CUE_Corrector.My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCover"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cover"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbPreview.ResumeLayout(False)
        Me.gbPreview.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbCoverSearchOption As System.Windows.Forms.CheckBox
    Friend WithEvents cbCopySrcFile As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTIF As System.Windows.Forms.RadioButton
    Friend WithEvents rbAsIs As System.Windows.Forms.RadioButton
    Friend WithEvents rbJPG As System.Windows.Forms.RadioButton
    Friend WithEvents rbPNG As System.Windows.Forms.RadioButton
    Friend WithEvents rbGIF As System.Windows.Forms.RadioButton
    Friend WithEvents rbBMP As System.Windows.Forms.RadioButton
    Friend WithEvents gbPreview As System.Windows.Forms.GroupBox
    Friend WithEvents cbPreview As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbCoverWidth As System.Windows.Forms.TextBox
    Friend WithEvents tbCoverHeight As System.Windows.Forms.TextBox
    Friend WithEvents cbRenamingCover As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbCoverName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
