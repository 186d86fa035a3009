<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLOGPrefs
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
        Me.lUtilizeAccurateStream = New System.Windows.Forms.Label
        Me.cbUtilizeAccurateStream = New System.Windows.Forms.ComboBox
        Me.cbUtilizeAccurateStreamError = New System.Windows.Forms.ComboBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.cbDefeatAudioCacheError = New System.Windows.Forms.ComboBox
        Me.cbDefeatAudioCache = New System.Windows.Forms.ComboBox
        Me.lDefeatAudioCache = New System.Windows.Forms.Label
        Me.cbMakeUseOfC2PointersError = New System.Windows.Forms.ComboBox
        Me.cbMakeUseOfC2Pointers = New System.Windows.Forms.ComboBox
        Me.lMakeUseOfC2Pointers = New System.Windows.Forms.Label
        Me.cbOverradIntoLead_InAndLead_OutError = New System.Windows.Forms.ComboBox
        Me.cbOverradIntoLead_InAndLead_Out = New System.Windows.Forms.ComboBox
        Me.lOverradIntoLead_InAndLead_Out = New System.Windows.Forms.Label
        Me.cbDeleteLeadingAndTrailingSilentBlocksError = New System.Windows.Forms.ComboBox
        Me.cbDeleteLeadingAndTrailingSilentBlocks = New System.Windows.Forms.ComboBox
        Me.lDeleteLeadingAndTrailingSilentBlocks = New System.Windows.Forms.Label
        Me.cbFillUpMissingOffsetSamplesWithSilenceError = New System.Windows.Forms.ComboBox
        Me.cbFillUpMissingOffsetSamplesWithSilence = New System.Windows.Forms.ComboBox
        Me.lFillUpMissingOffsetSamplesWithSilence = New System.Windows.Forms.Label
        Me.cbNullSamplesUsedInCRCCalculationsError = New System.Windows.Forms.ComboBox
        Me.cbNullSamplesUsedInCRCCalculations = New System.Windows.Forms.ComboBox
        Me.lNullSamplesUsedInCRCCalculations = New System.Windows.Forms.Label
        Me.cbReadModeError = New System.Windows.Forms.ComboBox
        Me.cbReadMode = New System.Windows.Forms.ComboBox
        Me.lReadMode = New System.Windows.Forms.Label
        Me.cbGapHandlingError = New System.Windows.Forms.ComboBox
        Me.cbGapHandling = New System.Windows.Forms.ComboBox
        Me.lGapHandling = New System.Windows.Forms.Label
        Me.cbLanguage = New System.Windows.Forms.ComboBox
        Me.lLanguage = New System.Windows.Forms.Label
        Me.bDefault = New System.Windows.Forms.Button
        Me.cbRangeQualityError = New System.Windows.Forms.ComboBox
        Me.lRangeQuality = New System.Windows.Forms.Label
        Me.cbTrackQualityError = New System.Windows.Forms.ComboBox
        Me.lTrackQuality = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lUtilizeAccurateStream
        '
        Me.lUtilizeAccurateStream.AutoSize = True
        Me.lUtilizeAccurateStream.Location = New System.Drawing.Point(10, 40)
        Me.lUtilizeAccurateStream.Name = "lUtilizeAccurateStream"
        Me.lUtilizeAccurateStream.Size = New System.Drawing.Size(111, 13)
        Me.lUtilizeAccurateStream.TabIndex = 0
        Me.lUtilizeAccurateStream.Text = "UtilizeAccurateStream"
        '
        'cbUtilizeAccurateStream
        '
        Me.cbUtilizeAccurateStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUtilizeAccurateStream.FormattingEnabled = True
        Me.cbUtilizeAccurateStream.Location = New System.Drawing.Point(308, 37)
        Me.cbUtilizeAccurateStream.Name = "cbUtilizeAccurateStream"
        Me.cbUtilizeAccurateStream.Size = New System.Drawing.Size(110, 21)
        Me.cbUtilizeAccurateStream.TabIndex = 1
        '
        'cbUtilizeAccurateStreamError
        '
        Me.cbUtilizeAccurateStreamError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUtilizeAccurateStreamError.FormattingEnabled = True
        Me.cbUtilizeAccurateStreamError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbUtilizeAccurateStreamError.Location = New System.Drawing.Point(425, 37)
        Me.cbUtilizeAccurateStreamError.Name = "cbUtilizeAccurateStreamError"
        Me.cbUtilizeAccurateStreamError.Size = New System.Drawing.Size(110, 21)
        Me.cbUtilizeAccurateStreamError.TabIndex = 2
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(364, 431)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 3
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(463, 431)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 24
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'cbDefeatAudioCacheError
        '
        Me.cbDefeatAudioCacheError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDefeatAudioCacheError.FormattingEnabled = True
        Me.cbDefeatAudioCacheError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbDefeatAudioCacheError.Location = New System.Drawing.Point(425, 67)
        Me.cbDefeatAudioCacheError.Name = "cbDefeatAudioCacheError"
        Me.cbDefeatAudioCacheError.Size = New System.Drawing.Size(110, 21)
        Me.cbDefeatAudioCacheError.TabIndex = 27
        '
        'cbDefeatAudioCache
        '
        Me.cbDefeatAudioCache.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDefeatAudioCache.FormattingEnabled = True
        Me.cbDefeatAudioCache.Location = New System.Drawing.Point(308, 67)
        Me.cbDefeatAudioCache.Name = "cbDefeatAudioCache"
        Me.cbDefeatAudioCache.Size = New System.Drawing.Size(110, 21)
        Me.cbDefeatAudioCache.TabIndex = 26
        '
        'lDefeatAudioCache
        '
        Me.lDefeatAudioCache.AutoSize = True
        Me.lDefeatAudioCache.Location = New System.Drawing.Point(10, 70)
        Me.lDefeatAudioCache.Name = "lDefeatAudioCache"
        Me.lDefeatAudioCache.Size = New System.Drawing.Size(97, 13)
        Me.lDefeatAudioCache.TabIndex = 25
        Me.lDefeatAudioCache.Text = "DefeatAudioCache"
        '
        'cbMakeUseOfC2PointersError
        '
        Me.cbMakeUseOfC2PointersError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMakeUseOfC2PointersError.FormattingEnabled = True
        Me.cbMakeUseOfC2PointersError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbMakeUseOfC2PointersError.Location = New System.Drawing.Point(425, 97)
        Me.cbMakeUseOfC2PointersError.Name = "cbMakeUseOfC2PointersError"
        Me.cbMakeUseOfC2PointersError.Size = New System.Drawing.Size(110, 21)
        Me.cbMakeUseOfC2PointersError.TabIndex = 30
        '
        'cbMakeUseOfC2Pointers
        '
        Me.cbMakeUseOfC2Pointers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMakeUseOfC2Pointers.FormattingEnabled = True
        Me.cbMakeUseOfC2Pointers.Location = New System.Drawing.Point(308, 97)
        Me.cbMakeUseOfC2Pointers.Name = "cbMakeUseOfC2Pointers"
        Me.cbMakeUseOfC2Pointers.Size = New System.Drawing.Size(110, 21)
        Me.cbMakeUseOfC2Pointers.TabIndex = 29
        '
        'lMakeUseOfC2Pointers
        '
        Me.lMakeUseOfC2Pointers.AutoSize = True
        Me.lMakeUseOfC2Pointers.Location = New System.Drawing.Point(10, 100)
        Me.lMakeUseOfC2Pointers.Name = "lMakeUseOfC2Pointers"
        Me.lMakeUseOfC2Pointers.Size = New System.Drawing.Size(115, 13)
        Me.lMakeUseOfC2Pointers.TabIndex = 28
        Me.lMakeUseOfC2Pointers.Text = "MakeUseOfC2Pointers"
        '
        'cbOverradIntoLead_InAndLead_OutError
        '
        Me.cbOverradIntoLead_InAndLead_OutError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOverradIntoLead_InAndLead_OutError.FormattingEnabled = True
        Me.cbOverradIntoLead_InAndLead_OutError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbOverradIntoLead_InAndLead_OutError.Location = New System.Drawing.Point(425, 127)
        Me.cbOverradIntoLead_InAndLead_OutError.Name = "cbOverradIntoLead_InAndLead_OutError"
        Me.cbOverradIntoLead_InAndLead_OutError.Size = New System.Drawing.Size(110, 21)
        Me.cbOverradIntoLead_InAndLead_OutError.TabIndex = 33
        '
        'cbOverradIntoLead_InAndLead_Out
        '
        Me.cbOverradIntoLead_InAndLead_Out.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOverradIntoLead_InAndLead_Out.FormattingEnabled = True
        Me.cbOverradIntoLead_InAndLead_Out.Location = New System.Drawing.Point(308, 127)
        Me.cbOverradIntoLead_InAndLead_Out.Name = "cbOverradIntoLead_InAndLead_Out"
        Me.cbOverradIntoLead_InAndLead_Out.Size = New System.Drawing.Size(110, 21)
        Me.cbOverradIntoLead_InAndLead_Out.TabIndex = 32
        '
        'lOverradIntoLead_InAndLead_Out
        '
        Me.lOverradIntoLead_InAndLead_Out.AutoSize = True
        Me.lOverradIntoLead_InAndLead_Out.Location = New System.Drawing.Point(10, 130)
        Me.lOverradIntoLead_InAndLead_Out.Name = "lOverradIntoLead_InAndLead_Out"
        Me.lOverradIntoLead_InAndLead_Out.Size = New System.Drawing.Size(168, 13)
        Me.lOverradIntoLead_InAndLead_Out.TabIndex = 31
        Me.lOverradIntoLead_InAndLead_Out.Text = "OverradIntoLead_InAndLead_Out"
        '
        'cbDeleteLeadingAndTrailingSilentBlocksError
        '
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.FormattingEnabled = True
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.Location = New System.Drawing.Point(425, 187)
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.Name = "cbDeleteLeadingAndTrailingSilentBlocksError"
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.Size = New System.Drawing.Size(110, 21)
        Me.cbDeleteLeadingAndTrailingSilentBlocksError.TabIndex = 36
        '
        'cbDeleteLeadingAndTrailingSilentBlocks
        '
        Me.cbDeleteLeadingAndTrailingSilentBlocks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDeleteLeadingAndTrailingSilentBlocks.FormattingEnabled = True
        Me.cbDeleteLeadingAndTrailingSilentBlocks.Location = New System.Drawing.Point(308, 187)
        Me.cbDeleteLeadingAndTrailingSilentBlocks.Name = "cbDeleteLeadingAndTrailingSilentBlocks"
        Me.cbDeleteLeadingAndTrailingSilentBlocks.Size = New System.Drawing.Size(110, 21)
        Me.cbDeleteLeadingAndTrailingSilentBlocks.TabIndex = 35
        '
        'lDeleteLeadingAndTrailingSilentBlocks
        '
        Me.lDeleteLeadingAndTrailingSilentBlocks.AutoSize = True
        Me.lDeleteLeadingAndTrailingSilentBlocks.Location = New System.Drawing.Point(10, 190)
        Me.lDeleteLeadingAndTrailingSilentBlocks.Name = "lDeleteLeadingAndTrailingSilentBlocks"
        Me.lDeleteLeadingAndTrailingSilentBlocks.Size = New System.Drawing.Size(187, 13)
        Me.lDeleteLeadingAndTrailingSilentBlocks.TabIndex = 34
        Me.lDeleteLeadingAndTrailingSilentBlocks.Text = "DeleteLeadingAndTrailingSilentBlocks"
        '
        'cbFillUpMissingOffsetSamplesWithSilenceError
        '
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.FormattingEnabled = True
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.Location = New System.Drawing.Point(425, 157)
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.Name = "cbFillUpMissingOffsetSamplesWithSilenceError"
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.Size = New System.Drawing.Size(110, 21)
        Me.cbFillUpMissingOffsetSamplesWithSilenceError.TabIndex = 39
        '
        'cbFillUpMissingOffsetSamplesWithSilence
        '
        Me.cbFillUpMissingOffsetSamplesWithSilence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFillUpMissingOffsetSamplesWithSilence.FormattingEnabled = True
        Me.cbFillUpMissingOffsetSamplesWithSilence.Location = New System.Drawing.Point(308, 157)
        Me.cbFillUpMissingOffsetSamplesWithSilence.Name = "cbFillUpMissingOffsetSamplesWithSilence"
        Me.cbFillUpMissingOffsetSamplesWithSilence.Size = New System.Drawing.Size(110, 21)
        Me.cbFillUpMissingOffsetSamplesWithSilence.TabIndex = 38
        '
        'lFillUpMissingOffsetSamplesWithSilence
        '
        Me.lFillUpMissingOffsetSamplesWithSilence.AutoSize = True
        Me.lFillUpMissingOffsetSamplesWithSilence.Location = New System.Drawing.Point(10, 160)
        Me.lFillUpMissingOffsetSamplesWithSilence.Name = "lFillUpMissingOffsetSamplesWithSilence"
        Me.lFillUpMissingOffsetSamplesWithSilence.Size = New System.Drawing.Size(193, 13)
        Me.lFillUpMissingOffsetSamplesWithSilence.TabIndex = 37
        Me.lFillUpMissingOffsetSamplesWithSilence.Text = "FillUpMissingOffsetSamplesWithSilence"
        '
        'cbNullSamplesUsedInCRCCalculationsError
        '
        Me.cbNullSamplesUsedInCRCCalculationsError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNullSamplesUsedInCRCCalculationsError.FormattingEnabled = True
        Me.cbNullSamplesUsedInCRCCalculationsError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbNullSamplesUsedInCRCCalculationsError.Location = New System.Drawing.Point(425, 217)
        Me.cbNullSamplesUsedInCRCCalculationsError.Name = "cbNullSamplesUsedInCRCCalculationsError"
        Me.cbNullSamplesUsedInCRCCalculationsError.Size = New System.Drawing.Size(110, 21)
        Me.cbNullSamplesUsedInCRCCalculationsError.TabIndex = 42
        '
        'cbNullSamplesUsedInCRCCalculations
        '
        Me.cbNullSamplesUsedInCRCCalculations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNullSamplesUsedInCRCCalculations.FormattingEnabled = True
        Me.cbNullSamplesUsedInCRCCalculations.Location = New System.Drawing.Point(308, 217)
        Me.cbNullSamplesUsedInCRCCalculations.Name = "cbNullSamplesUsedInCRCCalculations"
        Me.cbNullSamplesUsedInCRCCalculations.Size = New System.Drawing.Size(110, 21)
        Me.cbNullSamplesUsedInCRCCalculations.TabIndex = 41
        '
        'lNullSamplesUsedInCRCCalculations
        '
        Me.lNullSamplesUsedInCRCCalculations.AutoSize = True
        Me.lNullSamplesUsedInCRCCalculations.Location = New System.Drawing.Point(10, 220)
        Me.lNullSamplesUsedInCRCCalculations.Name = "lNullSamplesUsedInCRCCalculations"
        Me.lNullSamplesUsedInCRCCalculations.Size = New System.Drawing.Size(178, 13)
        Me.lNullSamplesUsedInCRCCalculations.TabIndex = 40
        Me.lNullSamplesUsedInCRCCalculations.Text = "NullSamplesUsedInCRCCalculations"
        '
        'cbReadModeError
        '
        Me.cbReadModeError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbReadModeError.FormattingEnabled = True
        Me.cbReadModeError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbReadModeError.Location = New System.Drawing.Point(425, 7)
        Me.cbReadModeError.Name = "cbReadModeError"
        Me.cbReadModeError.Size = New System.Drawing.Size(110, 21)
        Me.cbReadModeError.TabIndex = 45
        '
        'cbReadMode
        '
        Me.cbReadMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbReadMode.FormattingEnabled = True
        Me.cbReadMode.Location = New System.Drawing.Point(308, 7)
        Me.cbReadMode.Name = "cbReadMode"
        Me.cbReadMode.Size = New System.Drawing.Size(110, 21)
        Me.cbReadMode.TabIndex = 44
        '
        'lReadMode
        '
        Me.lReadMode.AutoSize = True
        Me.lReadMode.Location = New System.Drawing.Point(10, 10)
        Me.lReadMode.Name = "lReadMode"
        Me.lReadMode.Size = New System.Drawing.Size(60, 13)
        Me.lReadMode.TabIndex = 43
        Me.lReadMode.Text = "ReadMode"
        '
        'cbGapHandlingError
        '
        Me.cbGapHandlingError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGapHandlingError.FormattingEnabled = True
        Me.cbGapHandlingError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbGapHandlingError.Location = New System.Drawing.Point(425, 247)
        Me.cbGapHandlingError.Name = "cbGapHandlingError"
        Me.cbGapHandlingError.Size = New System.Drawing.Size(110, 21)
        Me.cbGapHandlingError.TabIndex = 48
        '
        'cbGapHandling
        '
        Me.cbGapHandling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGapHandling.FormattingEnabled = True
        Me.cbGapHandling.Location = New System.Drawing.Point(162, 247)
        Me.cbGapHandling.Name = "cbGapHandling"
        Me.cbGapHandling.Size = New System.Drawing.Size(257, 21)
        Me.cbGapHandling.TabIndex = 47
        '
        'lGapHandling
        '
        Me.lGapHandling.AutoSize = True
        Me.lGapHandling.Location = New System.Drawing.Point(10, 250)
        Me.lGapHandling.Name = "lGapHandling"
        Me.lGapHandling.Size = New System.Drawing.Size(69, 13)
        Me.lGapHandling.TabIndex = 46
        Me.lGapHandling.Text = "GapHandling"
        '
        'cbLanguage
        '
        Me.cbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguage.FormattingEnabled = True
        Me.cbLanguage.Location = New System.Drawing.Point(391, 369)
        Me.cbLanguage.Name = "cbLanguage"
        Me.cbLanguage.Size = New System.Drawing.Size(147, 21)
        Me.cbLanguage.TabIndex = 49
        '
        'lLanguage
        '
        Me.lLanguage.AutoSize = True
        Me.lLanguage.Location = New System.Drawing.Point(330, 372)
        Me.lLanguage.Name = "lLanguage"
        Me.lLanguage.Size = New System.Drawing.Size(55, 13)
        Me.lLanguage.TabIndex = 50
        Me.lLanguage.Text = "Language"
        '
        'bDefault
        '
        Me.bDefault.Location = New System.Drawing.Point(16, 372)
        Me.bDefault.Name = "bDefault"
        Me.bDefault.Size = New System.Drawing.Size(115, 23)
        Me.bDefault.TabIndex = 51
        Me.bDefault.Text = "Default Values"
        Me.bDefault.UseVisualStyleBackColor = True
        '
        'cbRangeQualityError
        '
        Me.cbRangeQualityError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRangeQualityError.FormattingEnabled = True
        Me.cbRangeQualityError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbRangeQualityError.Location = New System.Drawing.Point(425, 277)
        Me.cbRangeQualityError.Name = "cbRangeQualityError"
        Me.cbRangeQualityError.Size = New System.Drawing.Size(110, 21)
        Me.cbRangeQualityError.TabIndex = 53
        '
        'lRangeQuality
        '
        Me.lRangeQuality.AutoSize = True
        Me.lRangeQuality.Location = New System.Drawing.Point(10, 280)
        Me.lRangeQuality.Name = "lRangeQuality"
        Me.lRangeQuality.Size = New System.Drawing.Size(71, 13)
        Me.lRangeQuality.TabIndex = 52
        Me.lRangeQuality.Text = "RangeQuality"
        '
        'cbTrackQualityError
        '
        Me.cbTrackQualityError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTrackQualityError.FormattingEnabled = True
        Me.cbTrackQualityError.Items.AddRange(New Object() {"Error", "Warning", "No show"})
        Me.cbTrackQualityError.Location = New System.Drawing.Point(425, 307)
        Me.cbTrackQualityError.Name = "cbTrackQualityError"
        Me.cbTrackQualityError.Size = New System.Drawing.Size(110, 21)
        Me.cbTrackQualityError.TabIndex = 55
        '
        'lTrackQuality
        '
        Me.lTrackQuality.AutoSize = True
        Me.lTrackQuality.Location = New System.Drawing.Point(10, 310)
        Me.lTrackQuality.Name = "lTrackQuality"
        Me.lTrackQuality.Size = New System.Drawing.Size(67, 13)
        Me.lTrackQuality.TabIndex = 54
        Me.lTrackQuality.Text = "TrackQuality"
        '
        'frmLOGPrefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 475)
        Me.Controls.Add(Me.cbTrackQualityError)
        Me.Controls.Add(Me.lTrackQuality)
        Me.Controls.Add(Me.cbRangeQualityError)
        Me.Controls.Add(Me.lRangeQuality)
        Me.Controls.Add(Me.bDefault)
        Me.Controls.Add(Me.lLanguage)
        Me.Controls.Add(Me.cbLanguage)
        Me.Controls.Add(Me.cbGapHandlingError)
        Me.Controls.Add(Me.cbGapHandling)
        Me.Controls.Add(Me.lGapHandling)
        Me.Controls.Add(Me.cbReadModeError)
        Me.Controls.Add(Me.cbReadMode)
        Me.Controls.Add(Me.lReadMode)
        Me.Controls.Add(Me.cbNullSamplesUsedInCRCCalculationsError)
        Me.Controls.Add(Me.cbNullSamplesUsedInCRCCalculations)
        Me.Controls.Add(Me.lNullSamplesUsedInCRCCalculations)
        Me.Controls.Add(Me.cbFillUpMissingOffsetSamplesWithSilenceError)
        Me.Controls.Add(Me.cbFillUpMissingOffsetSamplesWithSilence)
        Me.Controls.Add(Me.lFillUpMissingOffsetSamplesWithSilence)
        Me.Controls.Add(Me.cbDeleteLeadingAndTrailingSilentBlocksError)
        Me.Controls.Add(Me.cbDeleteLeadingAndTrailingSilentBlocks)
        Me.Controls.Add(Me.lDeleteLeadingAndTrailingSilentBlocks)
        Me.Controls.Add(Me.cbOverradIntoLead_InAndLead_OutError)
        Me.Controls.Add(Me.cbOverradIntoLead_InAndLead_Out)
        Me.Controls.Add(Me.lOverradIntoLead_InAndLead_Out)
        Me.Controls.Add(Me.cbMakeUseOfC2PointersError)
        Me.Controls.Add(Me.cbMakeUseOfC2Pointers)
        Me.Controls.Add(Me.lMakeUseOfC2Pointers)
        Me.Controls.Add(Me.cbDefeatAudioCacheError)
        Me.Controls.Add(Me.cbDefeatAudioCache)
        Me.Controls.Add(Me.lDefeatAudioCache)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.cbUtilizeAccurateStreamError)
        Me.Controls.Add(Me.cbUtilizeAccurateStream)
        Me.Controls.Add(Me.lUtilizeAccurateStream)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmLOGPrefs"
        Me.Icon = My.Resources.Resources.Icon
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LOG Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lUtilizeAccurateStream As System.Windows.Forms.Label
    Friend WithEvents cbUtilizeAccurateStream As System.Windows.Forms.ComboBox
    Friend WithEvents cbUtilizeAccurateStreamError As System.Windows.Forms.ComboBox
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cbDefeatAudioCacheError As System.Windows.Forms.ComboBox
    Friend WithEvents cbDefeatAudioCache As System.Windows.Forms.ComboBox
    Friend WithEvents lDefeatAudioCache As System.Windows.Forms.Label
    Friend WithEvents cbMakeUseOfC2PointersError As System.Windows.Forms.ComboBox
    Friend WithEvents cbMakeUseOfC2Pointers As System.Windows.Forms.ComboBox
    Friend WithEvents lMakeUseOfC2Pointers As System.Windows.Forms.Label
    Friend WithEvents cbOverradIntoLead_InAndLead_OutError As System.Windows.Forms.ComboBox
    Friend WithEvents cbOverradIntoLead_InAndLead_Out As System.Windows.Forms.ComboBox
    Friend WithEvents lOverradIntoLead_InAndLead_Out As System.Windows.Forms.Label
    Friend WithEvents cbDeleteLeadingAndTrailingSilentBlocksError As System.Windows.Forms.ComboBox
    Friend WithEvents cbDeleteLeadingAndTrailingSilentBlocks As System.Windows.Forms.ComboBox
    Friend WithEvents lDeleteLeadingAndTrailingSilentBlocks As System.Windows.Forms.Label
    Friend WithEvents cbFillUpMissingOffsetSamplesWithSilenceError As System.Windows.Forms.ComboBox
    Friend WithEvents cbFillUpMissingOffsetSamplesWithSilence As System.Windows.Forms.ComboBox
    Friend WithEvents lFillUpMissingOffsetSamplesWithSilence As System.Windows.Forms.Label
    Friend WithEvents cbNullSamplesUsedInCRCCalculationsError As System.Windows.Forms.ComboBox
    Friend WithEvents cbNullSamplesUsedInCRCCalculations As System.Windows.Forms.ComboBox
    Friend WithEvents lNullSamplesUsedInCRCCalculations As System.Windows.Forms.Label
    Friend WithEvents cbReadModeError As System.Windows.Forms.ComboBox
    Friend WithEvents cbReadMode As System.Windows.Forms.ComboBox
    Friend WithEvents lReadMode As System.Windows.Forms.Label
    Friend WithEvents cbGapHandlingError As System.Windows.Forms.ComboBox
    Friend WithEvents cbGapHandling As System.Windows.Forms.ComboBox
    Friend WithEvents lGapHandling As System.Windows.Forms.Label
    Friend WithEvents cbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lLanguage As System.Windows.Forms.Label
    Friend WithEvents bDefault As System.Windows.Forms.Button
    Friend WithEvents cbRangeQualityError As System.Windows.Forms.ComboBox
    Friend WithEvents lRangeQuality As System.Windows.Forms.Label
    Friend WithEvents cbTrackQualityError As System.Windows.Forms.ComboBox
    Friend WithEvents lTrackQuality As System.Windows.Forms.Label
End Class
