<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookmarks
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
        Me.dgvBookmarks = New System.Windows.Forms.DataGridView()
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cstartFirstNode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cstartLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bMoveUp = New System.Windows.Forms.Button()
        Me.bMoveDown = New System.Windows.Forms.Button()
        Me.bDelete = New System.Windows.Forms.Button()
        CType(Me.dgvBookmarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvBookmarks
        '
        Me.dgvBookmarks.AllowUserToAddRows = False
        Me.dgvBookmarks.AllowUserToDeleteRows = False
        Me.dgvBookmarks.AllowUserToResizeColumns = False
        Me.dgvBookmarks.AllowUserToResizeRows = False
        Me.dgvBookmarks.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvBookmarks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvBookmarks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBookmarks.ColumnHeadersVisible = False
        Me.dgvBookmarks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cName, Me.cstartFirstNode, Me.cstartLocation})
        Me.dgvBookmarks.Location = New System.Drawing.Point(3, 6)
        Me.dgvBookmarks.MultiSelect = False
        Me.dgvBookmarks.Name = "dgvBookmarks"
        Me.dgvBookmarks.RowHeadersVisible = False
        Me.dgvBookmarks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBookmarks.Size = New System.Drawing.Size(268, 251)
        Me.dgvBookmarks.TabIndex = 0
        '
        'cName
        '
        Me.cName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cName.HeaderText = "Name"
        Me.cName.Name = "cName"
        '
        'cstartFirstNode
        '
        Me.cstartFirstNode.HeaderText = "startFirstNode"
        Me.cstartFirstNode.Name = "cstartFirstNode"
        Me.cstartFirstNode.Visible = False
        '
        'cstartLocation
        '
        Me.cstartLocation.HeaderText = "startLocation"
        Me.cstartLocation.Name = "cstartLocation"
        Me.cstartLocation.Visible = False
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(292, 234)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bMoveUp
        '
        Me.bMoveUp.Location = New System.Drawing.Point(292, 6)
        Me.bMoveUp.Name = "bMoveUp"
        Me.bMoveUp.Size = New System.Drawing.Size(75, 23)
        Me.bMoveUp.TabIndex = 2
        Me.bMoveUp.Text = "Move Up"
        Me.bMoveUp.UseVisualStyleBackColor = True
        '
        'bMoveDown
        '
        Me.bMoveDown.Location = New System.Drawing.Point(292, 35)
        Me.bMoveDown.Name = "bMoveDown"
        Me.bMoveDown.Size = New System.Drawing.Size(75, 23)
        Me.bMoveDown.TabIndex = 3
        Me.bMoveDown.Text = "Move Down"
        Me.bMoveDown.UseVisualStyleBackColor = True
        '
        'bDelete
        '
        Me.bDelete.Location = New System.Drawing.Point(292, 78)
        Me.bDelete.Name = "bDelete"
        Me.bDelete.Size = New System.Drawing.Size(75, 23)
        Me.bDelete.TabIndex = 4
        Me.bDelete.Text = "Delete"
        Me.bDelete.UseVisualStyleBackColor = True
        '
        'frmBookmarks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 262)
        Me.Controls.Add(Me.bDelete)
        Me.Controls.Add(Me.bMoveDown)
        Me.Controls.Add(Me.bMoveUp)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.dgvBookmarks)
        Me.Icon = Global.CUE_Corrector.My.Resources.Resources.Icon
        Me.Name = "frmBookmarks"
        Me.Text = "Bookmarks"
        CType(Me.dgvBookmarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvBookmarks As System.Windows.Forms.DataGridView
    Friend WithEvents cName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cstartFirstNode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cstartLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bMoveUp As System.Windows.Forms.Button
    Friend WithEvents bMoveDown As System.Windows.Forms.Button
    Friend WithEvents bDelete As System.Windows.Forms.Button
End Class
