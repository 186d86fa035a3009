<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolsReplaceIllegal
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
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.tbReplaceIllegal = New System.Windows.Forms.TextBox
        Me.lReplaceillegalSymbols = New System.Windows.Forms.Label
        Me.tbNoANSISymbols = New System.Windows.Forms.TextBox
        Me.lNoANSISymbols = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(98, 121)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 0
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(179, 121)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 1
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'tbReplaceIllegal
        '
        Me.tbReplaceIllegal.Location = New System.Drawing.Point(143, 22)
        Me.tbReplaceIllegal.MaxLength = 1
        Me.tbReplaceIllegal.Name = "tbReplaceIllegal"
        Me.tbReplaceIllegal.Size = New System.Drawing.Size(30, 20)
        Me.tbReplaceIllegal.TabIndex = 3
        '
        'lReplaceillegalSymbols
        '
        Me.lReplaceillegalSymbols.AutoSize = True
        Me.lReplaceillegalSymbols.Location = New System.Drawing.Point(12, 25)
        Me.lReplaceillegalSymbols.Name = "lReplaceillegalSymbols"
        Me.lReplaceillegalSymbols.Size = New System.Drawing.Size(121, 13)
        Me.lReplaceillegalSymbols.TabIndex = 0
        Me.lReplaceillegalSymbols.Text = "In Folder/File Names To"
        '
        'tbNoANSISymbols
        '
        Me.tbNoANSISymbols.Location = New System.Drawing.Point(143, 57)
        Me.tbNoANSISymbols.MaxLength = 1
        Me.tbNoANSISymbols.Name = "tbNoANSISymbols"
        Me.tbNoANSISymbols.Size = New System.Drawing.Size(30, 20)
        Me.tbNoANSISymbols.TabIndex = 4
        '
        'lNoANSISymbols
        '
        Me.lNoANSISymbols.AutoSize = True
        Me.lNoANSISymbols.Location = New System.Drawing.Point(12, 60)
        Me.lNoANSISymbols.Name = "lNoANSISymbols"
        Me.lNoANSISymbols.Size = New System.Drawing.Size(107, 13)
        Me.lNoANSISymbols.TabIndex = 5
        Me.lNoANSISymbols.Text = "No ANSI Symbols To"
        '
        'frmToolsReplaceIllegal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 160)
        Me.Controls.Add(Me.lNoANSISymbols)
        Me.Controls.Add(Me.tbNoANSISymbols)
        Me.Controls.Add(Me.tbReplaceIllegal)
        Me.Controls.Add(Me.lReplaceillegalSymbols)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmToolsReplaceIllegal"
        Me.Icon = My.Resources.Resources.Icon
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Replace Illegal Character"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents tbReplaceIllegal As System.Windows.Forms.TextBox
    Friend WithEvents lReplaceillegalSymbols As System.Windows.Forms.Label
    Friend WithEvents tbNoANSISymbols As System.Windows.Forms.TextBox
    Friend WithEvents lNoANSISymbols As System.Windows.Forms.Label
End Class
