<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.cbCheckUpdateInStart = New System.Windows.Forms.CheckBox
        Me.bCheckUpdate = New System.Windows.Forms.Button
        Me.bOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbCheckUpdateInStart
        '
        Me.cbCheckUpdateInStart.AutoSize = True
        Me.cbCheckUpdateInStart.Location = New System.Drawing.Point(19, 28)
        Me.cbCheckUpdateInStart.Name = "cbCheckUpdateInStart"
        Me.cbCheckUpdateInStart.Size = New System.Drawing.Size(155, 17)
        Me.cbCheckUpdateInStart.TabIndex = 31
        Me.cbCheckUpdateInStart.Text = "Check For Updates In Start"
        Me.cbCheckUpdateInStart.UseVisualStyleBackColor = True
        '
        'bCheckUpdate
        '
        Me.bCheckUpdate.Location = New System.Drawing.Point(19, 60)
        Me.bCheckUpdate.Name = "bCheckUpdate"
        Me.bCheckUpdate.Size = New System.Drawing.Size(155, 23)
        Me.bCheckUpdate.TabIndex = 30
        Me.bCheckUpdate.Text = "Check For Updates Now"
        Me.bCheckUpdate.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(75, 129)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 32
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbCheckUpdateInStart)
        Me.GroupBox1.Controls.Add(Me.bCheckUpdate)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(231, 100)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(168, 129)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 34
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(255, 164)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdate"
        Me.Text = "Update"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbCheckUpdateInStart As System.Windows.Forms.CheckBox
    Friend WithEvents bCheckUpdate As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
