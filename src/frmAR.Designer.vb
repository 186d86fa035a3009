<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAR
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
        Me.bOK = New System.Windows.Forms.Button()
        Me.tsAR = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAR = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbARResume = New System.Windows.Forms.TextBox()
        Me.sfdAR = New System.Windows.Forms.SaveFileDialog()
        Me.tsAR.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(104, 15)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'tsAR
        '
        Me.tsAR.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAR})
        Me.tsAR.Location = New System.Drawing.Point(0, 0)
        Me.tsAR.Name = "tsAR"
        Me.tsAR.Size = New System.Drawing.Size(523, 25)
        Me.tsAR.TabIndex = 2
        Me.tsAR.Text = "ToolStrip1"
        '
        'tsbSaveAR
        '
        Me.tsbSaveAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSaveAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAR.Name = "tsbSaveAR"
        Me.tsbSaveAR.Size = New System.Drawing.Size(35, 22)
        Me.tsbSaveAR.Text = "Save"
        Me.tsbSaveAR.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(523, 50)
        Me.Panel1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.bOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(323, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 50)
        Me.Panel2.TabIndex = 2
        '
        'tbARResume
        '
        Me.tbARResume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbARResume.Location = New System.Drawing.Point(0, 25)
        Me.tbARResume.Multiline = True
        Me.tbARResume.Name = "tbARResume"
        Me.tbARResume.Size = New System.Drawing.Size(523, 290)
        Me.tbARResume.TabIndex = 4
        '
        'sfdAR
        '
        Me.sfdAR.FileName = "accurateRip"
        Me.sfdAR.Filter = "txt|*.txt|All files|*.*"
        '
        'frmAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 365)
        Me.Controls.Add(Me.tbARResume)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tsAR)
        Me.Name = "frmAR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "accurateRip"
        Me.tsAR.ResumeLayout(False)
        Me.tsAR.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents tsAR As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbARResume As System.Windows.Forms.TextBox
    Friend WithEvents sfdAR As System.Windows.Forms.SaveFileDialog
End Class
