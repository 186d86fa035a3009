<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatistics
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
        Me.lStartupProgramText = New System.Windows.Forms.Label
        Me.lEditedCUEText = New System.Windows.Forms.Label
        Me.bOK = New System.Windows.Forms.Button
        Me.bReset = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lStartupProgram = New System.Windows.Forms.Label
        Me.lEditedCUE = New System.Windows.Forms.Label
        Me.bCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lStartupProgramText
        '
        Me.lStartupProgramText.AutoSize = True
        Me.lStartupProgramText.Location = New System.Drawing.Point(5, 15)
        Me.lStartupProgramText.Name = "lStartupProgramText"
        Me.lStartupProgramText.Size = New System.Drawing.Size(83, 13)
        Me.lStartupProgramText.TabIndex = 0
        Me.lStartupProgramText.Text = "Startup Program"
        '
        'lEditedCUEText
        '
        Me.lEditedCUEText.AutoSize = True
        Me.lEditedCUEText.Location = New System.Drawing.Point(5, 45)
        Me.lEditedCUEText.Name = "lEditedCUEText"
        Me.lEditedCUEText.Size = New System.Drawing.Size(62, 13)
        Me.lEditedCUEText.TabIndex = 1
        Me.lEditedCUEText.Text = "Edited CUE"
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(135, 96)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 2
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bReset
        '
        Me.bReset.Location = New System.Drawing.Point(222, 23)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(75, 23)
        Me.bReset.TabIndex = 3
        Me.bReset.Text = "Reset"
        Me.bReset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lEditedCUE)
        Me.GroupBox1.Controls.Add(Me.bReset)
        Me.GroupBox1.Controls.Add(Me.lStartupProgram)
        Me.GroupBox1.Controls.Add(Me.lStartupProgramText)
        Me.GroupBox1.Controls.Add(Me.lEditedCUEText)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 72)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'lStartupProgram
        '
        Me.lStartupProgram.Location = New System.Drawing.Point(115, 15)
        Me.lStartupProgram.Name = "lStartupProgram"
        Me.lStartupProgram.Size = New System.Drawing.Size(75, 13)
        Me.lStartupProgram.TabIndex = 2
        Me.lStartupProgram.Text = "0"
        Me.lStartupProgram.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEditedCUE
        '
        Me.lEditedCUE.Location = New System.Drawing.Point(115, 45)
        Me.lEditedCUE.Name = "lEditedCUE"
        Me.lEditedCUE.Size = New System.Drawing.Size(75, 13)
        Me.lEditedCUE.TabIndex = 3
        Me.lEditedCUE.Text = "0"
        Me.lEditedCUE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(227, 96)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 5
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'frmStatistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(319, 127)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatistics"
        Me.Icon = My.Resources.Resources.Icon
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistics"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lStartupProgramText As System.Windows.Forms.Label
    Friend WithEvents lEditedCUEText As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lEditedCUE As System.Windows.Forms.Label
    Friend WithEvents lStartupProgram As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
