<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTags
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
        Me.cbEmbeddedCUE = New System.Windows.Forms.CheckBox
        Me.cbAddEmbeddedLOG = New System.Windows.Forms.CheckBox
        Me.cbAddCover = New System.Windows.Forms.CheckBox
        Me.cbDeleteOldTags = New System.Windows.Forms.CheckBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.cbAddNewTags = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cbEmbeddedCUE
        '
        Me.cbEmbeddedCUE.AutoSize = True
        Me.cbEmbeddedCUE.Location = New System.Drawing.Point(15, 20)
        Me.cbEmbeddedCUE.Name = "cbEmbeddedCUE"
        Me.cbEmbeddedCUE.Size = New System.Drawing.Size(124, 17)
        Me.cbEmbeddedCUE.TabIndex = 0
        Me.cbEmbeddedCUE.Text = "Add Embedded CUE"
        Me.cbEmbeddedCUE.UseVisualStyleBackColor = True
        '
        'cbAddEmbeddedLOG
        '
        Me.cbAddEmbeddedLOG.AutoSize = True
        Me.cbAddEmbeddedLOG.Location = New System.Drawing.Point(15, 50)
        Me.cbAddEmbeddedLOG.Name = "cbAddEmbeddedLOG"
        Me.cbAddEmbeddedLOG.Size = New System.Drawing.Size(124, 17)
        Me.cbAddEmbeddedLOG.TabIndex = 1
        Me.cbAddEmbeddedLOG.Text = "Add Embedded LOG"
        Me.cbAddEmbeddedLOG.UseVisualStyleBackColor = True
        '
        'cbAddCover
        '
        Me.cbAddCover.AutoSize = True
        Me.cbAddCover.Location = New System.Drawing.Point(15, 80)
        Me.cbAddCover.Name = "cbAddCover"
        Me.cbAddCover.Size = New System.Drawing.Size(92, 17)
        Me.cbAddCover.TabIndex = 2
        Me.cbAddCover.Text = "Add Cover Art"
        Me.cbAddCover.UseVisualStyleBackColor = True
        '
        'cbDeleteOldTags
        '
        Me.cbDeleteOldTags.AutoSize = True
        Me.cbDeleteOldTags.Location = New System.Drawing.Point(15, 110)
        Me.cbDeleteOldTags.Name = "cbDeleteOldTags"
        Me.cbDeleteOldTags.Size = New System.Drawing.Size(103, 17)
        Me.cbDeleteOldTags.TabIndex = 3
        Me.cbDeleteOldTags.Text = "Delete Old Tags"
        Me.cbDeleteOldTags.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(94, 194)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 4
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(188, 194)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 5
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'cbAddNewTags
        '
        Me.cbAddNewTags.AutoSize = True
        Me.cbAddNewTags.Location = New System.Drawing.Point(15, 140)
        Me.cbAddNewTags.Name = "cbAddNewTags"
        Me.cbAddNewTags.Size = New System.Drawing.Size(168, 17)
        Me.cbAddNewTags.TabIndex = 6
        Me.cbAddNewTags.Text = "Add All Supported Tags Fields"
        Me.cbAddNewTags.UseVisualStyleBackColor = True
        '
        'frmTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 239)
        Me.Controls.Add(Me.cbAddNewTags)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.cbDeleteOldTags)
        Me.Controls.Add(Me.cbAddCover)
        Me.Controls.Add(Me.cbAddEmbeddedLOG)
        Me.Controls.Add(Me.cbEmbeddedCUE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.Icon
        Me.Name = "frmTags"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tags"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbEmbeddedCUE As System.Windows.Forms.CheckBox
    Friend WithEvents cbAddEmbeddedLOG As System.Windows.Forms.CheckBox
    Friend WithEvents cbAddCover As System.Windows.Forms.CheckBox
    Friend WithEvents cbDeleteOldTags As System.Windows.Forms.CheckBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbAddNewTags As System.Windows.Forms.CheckBox
End Class
