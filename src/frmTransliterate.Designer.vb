<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransliterate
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
        Me.bCancel = New System.Windows.Forms.Button
        Me.bOK = New System.Windows.Forms.Button
        Me.cbTranslitirationNameOnly = New System.Windows.Forms.CheckBox
        Me.cbTransliterateAll = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(223, 123)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 0
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(125, 123)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'cbTranslitirationNameOnly
        '
        Me.cbTranslitirationNameOnly.AutoSize = True
        Me.cbTranslitirationNameOnly.Location = New System.Drawing.Point(21, 24)
        Me.cbTranslitirationNameOnly.Name = "cbTranslitirationNameOnly"
        Me.cbTranslitirationNameOnly.Size = New System.Drawing.Size(263, 17)
        Me.cbTranslitirationNameOnly.TabIndex = 2
        Me.cbTranslitirationNameOnly.Text = "Transliterate Only The Names Of Files And Folders"
        Me.cbTranslitirationNameOnly.UseVisualStyleBackColor = True
        '
        'cbTransliterateAll
        '
        Me.cbTransliterateAll.AutoSize = True
        Me.cbTransliterateAll.Location = New System.Drawing.Point(21, 64)
        Me.cbTransliterateAll.Name = "cbTransliterateAll"
        Me.cbTransliterateAll.Size = New System.Drawing.Size(98, 17)
        Me.cbTransliterateAll.TabIndex = 3
        Me.cbTransliterateAll.Text = "Transliterate All"
        Me.cbTransliterateAll.UseVisualStyleBackColor = True
        '
        'frmTransliterate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 173)
        Me.Controls.Add(Me.cbTransliterateAll)
        Me.Controls.Add(Me.cbTranslitirationNameOnly)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Name = "frmTransliterate"
        Me.Text = "Transliterate"
        Me.Icon = My.Resources.Icon
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents cbTranslitirationNameOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransliterateAll As System.Windows.Forms.CheckBox
End Class
