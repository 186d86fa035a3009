<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedTags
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
        Me.bCancel = New System.Windows.Forms.Button()
        Me.lPerformer = New System.Windows.Forms.Label()
        Me.cbPerformer = New System.Windows.Forms.ComboBox()
        Me.cbTitle = New System.Windows.Forms.ComboBox()
        Me.lTitle = New System.Windows.Forms.Label()
        Me.cbSongWriter = New System.Windows.Forms.ComboBox()
        Me.lSongWriter = New System.Windows.Forms.Label()
        Me.cPerformer = New System.Windows.Forms.CheckBox()
        Me.cTitle = New System.Windows.Forms.CheckBox()
        Me.cSongWriter = New System.Windows.Forms.CheckBox()
        Me.cISRC = New System.Windows.Forms.CheckBox()
        Me.cbISRC = New System.Windows.Forms.ComboBox()
        Me.lISRC = New System.Windows.Forms.Label()
        Me.cREM = New System.Windows.Forms.CheckBox()
        Me.cbREM = New System.Windows.Forms.ComboBox()
        Me.lREM = New System.Windows.Forms.Label()
        Me.cINDEX01 = New System.Windows.Forms.CheckBox()
        Me.cbINDEX01 = New System.Windows.Forms.ComboBox()
        Me.lINDEX01 = New System.Windows.Forms.Label()
        Me.cINDEX00 = New System.Windows.Forms.CheckBox()
        Me.cbINDEX00 = New System.Windows.Forms.ComboBox()
        Me.lINDEX00 = New System.Windows.Forms.Label()
        Me.bSaveAndNext = New System.Windows.Forms.Button()
        Me.bSaveAndPrev = New System.Windows.Forms.Button()
        Me.cPREGAP = New System.Windows.Forms.CheckBox()
        Me.cbPREGAP = New System.Windows.Forms.ComboBox()
        Me.lPREGAP = New System.Windows.Forms.Label()
        Me.cPOSTGAP = New System.Windows.Forms.CheckBox()
        Me.cbPOSTGAP = New System.Windows.Forms.ComboBox()
        Me.lPOSTGAP = New System.Windows.Forms.Label()
        Me.cFLAGS = New System.Windows.Forms.CheckBox()
        Me.cbFLAGS = New System.Windows.Forms.ComboBox()
        Me.lFLAGS = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(153, 382)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 0
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(234, 382)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 1
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'lPerformer
        '
        Me.lPerformer.AutoSize = True
        Me.lPerformer.Location = New System.Drawing.Point(15, 30)
        Me.lPerformer.Name = "lPerformer"
        Me.lPerformer.Size = New System.Drawing.Size(52, 13)
        Me.lPerformer.TabIndex = 2
        Me.lPerformer.Text = "Performer"
        '
        'cbPerformer
        '
        Me.cbPerformer.FormattingEnabled = True
        Me.cbPerformer.Location = New System.Drawing.Point(100, 27)
        Me.cbPerformer.Name = "cbPerformer"
        Me.cbPerformer.Size = New System.Drawing.Size(209, 21)
        Me.cbPerformer.TabIndex = 3
        '
        'cbTitle
        '
        Me.cbTitle.FormattingEnabled = True
        Me.cbTitle.Location = New System.Drawing.Point(100, 57)
        Me.cbTitle.Name = "cbTitle"
        Me.cbTitle.Size = New System.Drawing.Size(209, 21)
        Me.cbTitle.TabIndex = 5
        '
        'lTitle
        '
        Me.lTitle.AutoSize = True
        Me.lTitle.Location = New System.Drawing.Point(15, 60)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(27, 13)
        Me.lTitle.TabIndex = 4
        Me.lTitle.Text = "Title"
        '
        'cbSongWriter
        '
        Me.cbSongWriter.FormattingEnabled = True
        Me.cbSongWriter.Location = New System.Drawing.Point(100, 87)
        Me.cbSongWriter.Name = "cbSongWriter"
        Me.cbSongWriter.Size = New System.Drawing.Size(209, 21)
        Me.cbSongWriter.TabIndex = 7
        '
        'lSongWriter
        '
        Me.lSongWriter.AutoSize = True
        Me.lSongWriter.Location = New System.Drawing.Point(15, 90)
        Me.lSongWriter.Name = "lSongWriter"
        Me.lSongWriter.Size = New System.Drawing.Size(57, 13)
        Me.lSongWriter.TabIndex = 6
        Me.lSongWriter.Text = "Songwriter"
        '
        'cPerformer
        '
        Me.cPerformer.AutoSize = True
        Me.cPerformer.Location = New System.Drawing.Point(82, 30)
        Me.cPerformer.Name = "cPerformer"
        Me.cPerformer.Size = New System.Drawing.Size(15, 14)
        Me.cPerformer.TabIndex = 10
        Me.cPerformer.UseVisualStyleBackColor = True
        '
        'cTitle
        '
        Me.cTitle.AutoSize = True
        Me.cTitle.Location = New System.Drawing.Point(82, 60)
        Me.cTitle.Name = "cTitle"
        Me.cTitle.Size = New System.Drawing.Size(15, 14)
        Me.cTitle.TabIndex = 11
        Me.cTitle.UseVisualStyleBackColor = True
        '
        'cSongWriter
        '
        Me.cSongWriter.AutoSize = True
        Me.cSongWriter.Location = New System.Drawing.Point(82, 90)
        Me.cSongWriter.Name = "cSongWriter"
        Me.cSongWriter.Size = New System.Drawing.Size(15, 14)
        Me.cSongWriter.TabIndex = 12
        Me.cSongWriter.UseVisualStyleBackColor = True
        '
        'cISRC
        '
        Me.cISRC.AutoSize = True
        Me.cISRC.Location = New System.Drawing.Point(82, 120)
        Me.cISRC.Name = "cISRC"
        Me.cISRC.Size = New System.Drawing.Size(15, 14)
        Me.cISRC.TabIndex = 22
        Me.cISRC.UseVisualStyleBackColor = True
        '
        'cbISRC
        '
        Me.cbISRC.FormattingEnabled = True
        Me.cbISRC.Location = New System.Drawing.Point(100, 117)
        Me.cbISRC.Name = "cbISRC"
        Me.cbISRC.Size = New System.Drawing.Size(209, 21)
        Me.cbISRC.TabIndex = 21
        '
        'lISRC
        '
        Me.lISRC.AutoSize = True
        Me.lISRC.Location = New System.Drawing.Point(15, 120)
        Me.lISRC.Name = "lISRC"
        Me.lISRC.Size = New System.Drawing.Size(32, 13)
        Me.lISRC.TabIndex = 20
        Me.lISRC.Text = "ISRC"
        '
        'cREM
        '
        Me.cREM.AutoSize = True
        Me.cREM.Location = New System.Drawing.Point(82, 150)
        Me.cREM.Name = "cREM"
        Me.cREM.Size = New System.Drawing.Size(15, 14)
        Me.cREM.TabIndex = 25
        Me.cREM.UseVisualStyleBackColor = True
        '
        'cbREM
        '
        Me.cbREM.FormattingEnabled = True
        Me.cbREM.Location = New System.Drawing.Point(100, 147)
        Me.cbREM.Name = "cbREM"
        Me.cbREM.Size = New System.Drawing.Size(209, 21)
        Me.cbREM.TabIndex = 24
        '
        'lREM
        '
        Me.lREM.AutoSize = True
        Me.lREM.Location = New System.Drawing.Point(15, 150)
        Me.lREM.Name = "lREM"
        Me.lREM.Size = New System.Drawing.Size(31, 13)
        Me.lREM.TabIndex = 23
        Me.lREM.Text = "REM"
        '
        'cINDEX01
        '
        Me.cINDEX01.AutoSize = True
        Me.cINDEX01.Location = New System.Drawing.Point(82, 240)
        Me.cINDEX01.Name = "cINDEX01"
        Me.cINDEX01.Size = New System.Drawing.Size(15, 14)
        Me.cINDEX01.TabIndex = 28
        Me.cINDEX01.UseVisualStyleBackColor = True
        '
        'cbINDEX01
        '
        Me.cbINDEX01.FormattingEnabled = True
        Me.cbINDEX01.Location = New System.Drawing.Point(100, 237)
        Me.cbINDEX01.Name = "cbINDEX01"
        Me.cbINDEX01.Size = New System.Drawing.Size(209, 21)
        Me.cbINDEX01.TabIndex = 27
        '
        'lINDEX01
        '
        Me.lINDEX01.AutoSize = True
        Me.lINDEX01.Location = New System.Drawing.Point(15, 240)
        Me.lINDEX01.Name = "lINDEX01"
        Me.lINDEX01.Size = New System.Drawing.Size(55, 13)
        Me.lINDEX01.TabIndex = 26
        Me.lINDEX01.Text = "INDEX 01"
        '
        'cINDEX00
        '
        Me.cINDEX00.AutoSize = True
        Me.cINDEX00.Location = New System.Drawing.Point(82, 210)
        Me.cINDEX00.Name = "cINDEX00"
        Me.cINDEX00.Size = New System.Drawing.Size(15, 14)
        Me.cINDEX00.TabIndex = 31
        Me.cINDEX00.UseVisualStyleBackColor = True
        '
        'cbINDEX00
        '
        Me.cbINDEX00.FormattingEnabled = True
        Me.cbINDEX00.Location = New System.Drawing.Point(100, 207)
        Me.cbINDEX00.Name = "cbINDEX00"
        Me.cbINDEX00.Size = New System.Drawing.Size(209, 21)
        Me.cbINDEX00.TabIndex = 30
        '
        'lINDEX00
        '
        Me.lINDEX00.AutoSize = True
        Me.lINDEX00.Location = New System.Drawing.Point(15, 210)
        Me.lINDEX00.Name = "lINDEX00"
        Me.lINDEX00.Size = New System.Drawing.Size(55, 13)
        Me.lINDEX00.TabIndex = 29
        Me.lINDEX00.Text = "INDEX 00"
        '
        'bSaveAndNext
        '
        Me.bSaveAndNext.Location = New System.Drawing.Point(205, 347)
        Me.bSaveAndNext.Name = "bSaveAndNext"
        Me.bSaveAndNext.Size = New System.Drawing.Size(104, 23)
        Me.bSaveAndNext.TabIndex = 32
        Me.bSaveAndNext.Text = "Save And Next"
        Me.bSaveAndNext.UseVisualStyleBackColor = True
        '
        'bSaveAndPrev
        '
        Me.bSaveAndPrev.Location = New System.Drawing.Point(82, 347)
        Me.bSaveAndPrev.Name = "bSaveAndPrev"
        Me.bSaveAndPrev.Size = New System.Drawing.Size(104, 23)
        Me.bSaveAndPrev.TabIndex = 33
        Me.bSaveAndPrev.Text = "Save And Prev."
        Me.bSaveAndPrev.UseVisualStyleBackColor = True
        '
        'cPREGAP
        '
        Me.cPREGAP.AutoSize = True
        Me.cPREGAP.Location = New System.Drawing.Point(82, 180)
        Me.cPREGAP.Name = "cPREGAP"
        Me.cPREGAP.Size = New System.Drawing.Size(15, 14)
        Me.cPREGAP.TabIndex = 36
        Me.cPREGAP.UseVisualStyleBackColor = True
        '
        'cbPREGAP
        '
        Me.cbPREGAP.FormattingEnabled = True
        Me.cbPREGAP.Location = New System.Drawing.Point(100, 177)
        Me.cbPREGAP.Name = "cbPREGAP"
        Me.cbPREGAP.Size = New System.Drawing.Size(209, 21)
        Me.cbPREGAP.TabIndex = 35
        '
        'lPREGAP
        '
        Me.lPREGAP.AutoSize = True
        Me.lPREGAP.Location = New System.Drawing.Point(15, 180)
        Me.lPREGAP.Name = "lPREGAP"
        Me.lPREGAP.Size = New System.Drawing.Size(51, 13)
        Me.lPREGAP.TabIndex = 34
        Me.lPREGAP.Text = "PREGAP"
        '
        'cPOSTGAP
        '
        Me.cPOSTGAP.AutoSize = True
        Me.cPOSTGAP.Location = New System.Drawing.Point(82, 270)
        Me.cPOSTGAP.Name = "cPOSTGAP"
        Me.cPOSTGAP.Size = New System.Drawing.Size(15, 14)
        Me.cPOSTGAP.TabIndex = 39
        Me.cPOSTGAP.UseVisualStyleBackColor = True
        '
        'cbPOSTGAP
        '
        Me.cbPOSTGAP.FormattingEnabled = True
        Me.cbPOSTGAP.Location = New System.Drawing.Point(100, 267)
        Me.cbPOSTGAP.Name = "cbPOSTGAP"
        Me.cbPOSTGAP.Size = New System.Drawing.Size(209, 21)
        Me.cbPOSTGAP.TabIndex = 38
        '
        'lPOSTGAP
        '
        Me.lPOSTGAP.AutoSize = True
        Me.lPOSTGAP.Location = New System.Drawing.Point(15, 270)
        Me.lPOSTGAP.Name = "lPOSTGAP"
        Me.lPOSTGAP.Size = New System.Drawing.Size(58, 13)
        Me.lPOSTGAP.TabIndex = 37
        Me.lPOSTGAP.Text = "POSTGAP"
        '
        'cFLAGS
        '
        Me.cFLAGS.AutoSize = True
        Me.cFLAGS.Location = New System.Drawing.Point(82, 300)
        Me.cFLAGS.Name = "cFLAGS"
        Me.cFLAGS.Size = New System.Drawing.Size(15, 14)
        Me.cFLAGS.TabIndex = 42
        Me.cFLAGS.UseVisualStyleBackColor = True
        '
        'cbFLAGS
        '
        Me.cbFLAGS.FormattingEnabled = True
        Me.cbFLAGS.Location = New System.Drawing.Point(100, 297)
        Me.cbFLAGS.Name = "cbFLAGS"
        Me.cbFLAGS.Size = New System.Drawing.Size(209, 21)
        Me.cbFLAGS.TabIndex = 41
        '
        'lFLAGS
        '
        Me.lFLAGS.AutoSize = True
        Me.lFLAGS.Location = New System.Drawing.Point(15, 300)
        Me.lFLAGS.Name = "lFLAGS"
        Me.lFLAGS.Size = New System.Drawing.Size(41, 13)
        Me.lFLAGS.TabIndex = 40
        Me.lFLAGS.Text = "FLAGS"
        '
        'frmAdvancedTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 424)
        Me.Controls.Add(Me.cFLAGS)
        Me.Controls.Add(Me.cbFLAGS)
        Me.Controls.Add(Me.lFLAGS)
        Me.Controls.Add(Me.cPOSTGAP)
        Me.Controls.Add(Me.cbPOSTGAP)
        Me.Controls.Add(Me.lPOSTGAP)
        Me.Controls.Add(Me.cPREGAP)
        Me.Controls.Add(Me.cbPREGAP)
        Me.Controls.Add(Me.lPREGAP)
        Me.Controls.Add(Me.bSaveAndPrev)
        Me.Controls.Add(Me.bSaveAndNext)
        Me.Controls.Add(Me.cINDEX00)
        Me.Controls.Add(Me.cbINDEX00)
        Me.Controls.Add(Me.lINDEX00)
        Me.Controls.Add(Me.cINDEX01)
        Me.Controls.Add(Me.cbINDEX01)
        Me.Controls.Add(Me.lINDEX01)
        Me.Controls.Add(Me.cREM)
        Me.Controls.Add(Me.cbREM)
        Me.Controls.Add(Me.lREM)
        Me.Controls.Add(Me.cISRC)
        Me.Controls.Add(Me.cbISRC)
        Me.Controls.Add(Me.lISRC)
        Me.Controls.Add(Me.cSongWriter)
        Me.Controls.Add(Me.cTitle)
        Me.Controls.Add(Me.cPerformer)
        Me.Controls.Add(Me.cbSongWriter)
        Me.Controls.Add(Me.lSongWriter)
        Me.Controls.Add(Me.cbTitle)
        Me.Controls.Add(Me.lTitle)
        Me.Controls.Add(Me.cbPerformer)
        Me.Controls.Add(Me.lPerformer)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvancedTags"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Tags"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents lPerformer As System.Windows.Forms.Label
    Friend WithEvents cbPerformer As System.Windows.Forms.ComboBox
    Friend WithEvents cbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents cbSongWriter As System.Windows.Forms.ComboBox
    Friend WithEvents lSongWriter As System.Windows.Forms.Label
    Friend WithEvents cPerformer As System.Windows.Forms.CheckBox
    Friend WithEvents cTitle As System.Windows.Forms.CheckBox
    Friend WithEvents cSongWriter As System.Windows.Forms.CheckBox
    Friend WithEvents cISRC As System.Windows.Forms.CheckBox
    Friend WithEvents cbISRC As System.Windows.Forms.ComboBox
    Friend WithEvents lISRC As System.Windows.Forms.Label
    Friend WithEvents cREM As System.Windows.Forms.CheckBox
    Friend WithEvents cbREM As System.Windows.Forms.ComboBox
    Friend WithEvents lREM As System.Windows.Forms.Label
    Friend WithEvents cINDEX01 As System.Windows.Forms.CheckBox
    Friend WithEvents cbINDEX01 As System.Windows.Forms.ComboBox
    Friend WithEvents lINDEX01 As System.Windows.Forms.Label
    Friend WithEvents cINDEX00 As System.Windows.Forms.CheckBox
    Friend WithEvents cbINDEX00 As System.Windows.Forms.ComboBox
    Friend WithEvents lINDEX00 As System.Windows.Forms.Label
    Friend WithEvents bSaveAndNext As System.Windows.Forms.Button
    Friend WithEvents bSaveAndPrev As System.Windows.Forms.Button
    Friend WithEvents cPREGAP As System.Windows.Forms.CheckBox
    Friend WithEvents cbPREGAP As System.Windows.Forms.ComboBox
    Friend WithEvents lPREGAP As System.Windows.Forms.Label
    Friend WithEvents cPOSTGAP As System.Windows.Forms.CheckBox
    Friend WithEvents cbPOSTGAP As System.Windows.Forms.ComboBox
    Friend WithEvents lPOSTGAP As System.Windows.Forms.Label
    Friend WithEvents cFLAGS As System.Windows.Forms.CheckBox
    Friend WithEvents cbFLAGS As System.Windows.Forms.ComboBox
    Friend WithEvents lFLAGS As System.Windows.Forms.Label
End Class
