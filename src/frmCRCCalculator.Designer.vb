<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCRCCalculator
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
        Me.bOK = New System.Windows.Forms.Button()
        Me.rtbInfo = New System.Windows.Forms.RichTextBox()
        Me.pbCalcCRC = New System.Windows.Forms.ProgressBar()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(486, 219)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 0
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'rtbInfo
        '
        Me.rtbInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtbInfo.Font = New System.Drawing.Font("Lucida Console", 9.75!)
        Me.rtbInfo.Location = New System.Drawing.Point(5, 5)
        Me.rtbInfo.Name = "rtbInfo"
        Me.rtbInfo.Size = New System.Drawing.Size(559, 194)
        Me.rtbInfo.TabIndex = 1
        Me.rtbInfo.Text = "Progress..."
        '
        'pbCalcCRC
        '
        Me.pbCalcCRC.Location = New System.Drawing.Point(8, 219)
        Me.pbCalcCRC.Name = "pbCalcCRC"
        Me.pbCalcCRC.Size = New System.Drawing.Size(378, 23)
        Me.pbCalcCRC.TabIndex = 2
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(405, 219)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 3
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'frmCRCCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 261)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.pbCalcCRC)
        Me.Controls.Add(Me.rtbInfo)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = Global.CUE_Corrector.My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCRCCalculator"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CRC Report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents rtbInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents pbCalcCRC As System.Windows.Forms.ProgressBar
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class
