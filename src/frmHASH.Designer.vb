<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHASH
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
        Me.tbCRC32 = New System.Windows.Forms.TextBox()
        Me.tbMD5 = New System.Windows.Forms.TextBox()
        Me.tbSHA1 = New System.Windows.Forms.TextBox()
        Me.lCRC32 = New System.Windows.Forms.Label()
        Me.lMD5 = New System.Windows.Forms.Label()
        Me.lSHA1 = New System.Windows.Forms.Label()
        Me.bOK = New System.Windows.Forms.Button()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbCRC32 = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbCRC32
        '
        Me.tbCRC32.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbCRC32.Location = New System.Drawing.Point(77, 19)
        Me.tbCRC32.Name = "tbCRC32"
        Me.tbCRC32.Size = New System.Drawing.Size(298, 19)
        Me.tbCRC32.TabIndex = 0
        Me.tbCRC32.TabStop = False
        '
        'tbMD5
        '
        Me.tbMD5.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbMD5.Location = New System.Drawing.Point(77, 49)
        Me.tbMD5.Name = "tbMD5"
        Me.tbMD5.Size = New System.Drawing.Size(298, 19)
        Me.tbMD5.TabIndex = 1
        Me.tbMD5.TabStop = False
        '
        'tbSHA1
        '
        Me.tbSHA1.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbSHA1.Location = New System.Drawing.Point(77, 79)
        Me.tbSHA1.Name = "tbSHA1"
        Me.tbSHA1.Size = New System.Drawing.Size(298, 19)
        Me.tbSHA1.TabIndex = 2
        Me.tbSHA1.TabStop = False
        '
        'lCRC32
        '
        Me.lCRC32.AutoSize = True
        Me.lCRC32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lCRC32.ForeColor = System.Drawing.Color.DarkBlue
        Me.lCRC32.Location = New System.Drawing.Point(10, 20)
        Me.lCRC32.Name = "lCRC32"
        Me.lCRC32.Size = New System.Drawing.Size(44, 13)
        Me.lCRC32.TabIndex = 3
        Me.lCRC32.Text = "CRC32:"
        '
        'lMD5
        '
        Me.lMD5.AutoSize = True
        Me.lMD5.ForeColor = System.Drawing.Color.DarkBlue
        Me.lMD5.Location = New System.Drawing.Point(10, 50)
        Me.lMD5.Name = "lMD5"
        Me.lMD5.Size = New System.Drawing.Size(33, 13)
        Me.lMD5.TabIndex = 4
        Me.lMD5.Text = "MD5:"
        '
        'lSHA1
        '
        Me.lSHA1.AutoSize = True
        Me.lSHA1.ForeColor = System.Drawing.Color.DarkBlue
        Me.lSHA1.Location = New System.Drawing.Point(10, 80)
        Me.lSHA1.Name = "lSHA1"
        Me.lSHA1.Size = New System.Drawing.Size(41, 13)
        Me.lSHA1.TabIndex = 5
        Me.lSHA1.Text = "SHA-1:"
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(300, 129)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslStatus, Me.tspbCRC32})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 166)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(387, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 6
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'tsslStatus
        '
        Me.tsslStatus.Name = "tsslStatus"
        Me.tsslStatus.Size = New System.Drawing.Size(56, 17)
        Me.tsslStatus.Text = "tsslStatus"
        '
        'tspbCRC32
        '
        Me.tspbCRC32.Name = "tspbCRC32"
        Me.tspbCRC32.Size = New System.Drawing.Size(100, 16)
        '
        'frmHASH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 188)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.lSHA1)
        Me.Controls.Add(Me.lMD5)
        Me.Controls.Add(Me.lCRC32)
        Me.Controls.Add(Me.tbSHA1)
        Me.Controls.Add(Me.tbMD5)
        Me.Controls.Add(Me.tbCRC32)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHASH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hash Report"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCRC32 As System.Windows.Forms.TextBox
    Friend WithEvents tbMD5 As System.Windows.Forms.TextBox
    Friend WithEvents tbSHA1 As System.Windows.Forms.TextBox
    Friend WithEvents lCRC32 As System.Windows.Forms.Label
    Friend WithEvents lMD5 As System.Windows.Forms.Label
    Friend WithEvents lSHA1 As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tspbCRC32 As System.Windows.Forms.ToolStripProgressBar
End Class
