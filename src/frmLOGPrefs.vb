' A dialog for editing log-check preferences. Each row has a localized label, a value combo and a
' status combo whose positions mean error, warning or not shown. The constructor loads the stored
' values into LogV and fills the language list, and selecting a language runs ChangeLanguage.
' ChangeLanguage relabels every row and reselects each combo from LogV. Paired mapping functions
' convert between enum values and combo positions, so the item order built in ChangeLanguage must
' match them. OK reads the combos back into Props.UserSet.LOGCorVal and derives ReadModeShort from
' four of the choices.
Partial Public Class frmLOGPrefs
    ''' <summary>
    ''' Source for what the combos display; it changes only in the constructor and on Default, never
    ''' when the user edits a combo, so OK reads the combos rather than this field except for two
    ''' statuses that have no row here.
    ''' </summary>
    Private LogV As UserSet.sLOGVal

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TopMost = frmMain.TopMost

        ' Must be loaded before SelectedIndex is set below, because that assignment raises
        ' SelectedIndexChanged, which runs ChangeLanguage and reads LogV.
        LogV = Props.UserSet.LOGCorVal

        For I As Integer = 0 To LOGLangs.Count - 1
            cbLanguage.Items.Add(LOGLangs.Item(I).LanguageEnglish)
        Next
        ' Moving from no selection to position 4 fires SelectedIndexChanged, so this line is what
        ' first fills every row; LOGLangs needs at least five entries or the assignment throws.
        cbLanguage.SelectedIndex = 4

        ' bDefault has no Handles clause on its handler, so it is wired up here.
        AddHandler bDefault.Click, AddressOf bDefault_Click
    End Sub

    Private Sub ChangeLanguage()
        ' Used as an index into LOGLangs, so the language combo's item order must match LOGLangs
        ' as added in the constructor.
        Dim Index As Integer = cbLanguage.SelectedIndex

        ' Yes at position 0 and No at 1, the order GetIndexYesNO and GetYesNOIndex assume.
        Dim aYesNo() As String = {LOGLangs.Item(Index).GetYesNoStr(UserSet.eYesNo.Yes), LOGLangs.Item(Index).GetYesNoStr(UserSet.eYesNo.No)}

        ' Each call sets the localized caption, rebuilds the value items, selects the position for
        ' LogV's value and selects the position for its status.
        SetCB(lUtilizeAccurateStream, cbUtilizeAccurateStream, LOGLangs.Item(Index).UtilizeAccurateStream, aYesNo, GetIndexYesNO(LogV.UtilizeAccurateStream), cbUtilizeAccurateStreamError, GetIndexStatus(LogV.UtilizeAccurateStreamStatus))
        SetCB(lDefeatAudioCache, cbDefeatAudioCache, LOGLangs.Item(Index).DefeatAudioCache, aYesNo, GetIndexYesNO(LogV.DefeatAudioCache), cbDefeatAudioCacheError, GetIndexStatus(LogV.DefeatAudioCacheStatus))
        SetCB(lMakeUseOfC2Pointers, cbMakeUseOfC2Pointers, LOGLangs.Item(Index).MakeUseOfC2Pointers, aYesNo, GetIndexYesNO(LogV.MakeUseOfC2Pointers), cbMakeUseOfC2PointersError, GetIndexStatus(LogV.MakeUseOfC2PointersStatus))
        SetCB(lOverradIntoLead_InAndLead_Out, cbOverradIntoLead_InAndLead_Out, LOGLangs.Item(Index).OverradIntoLead_InAndLead_Out, aYesNo, GetIndexYesNO(LogV.OverradIntoLead_InAndLead_Out), cbOverradIntoLead_InAndLead_OutError, GetIndexStatus(LogV.OverradIntoLead_InAndLead_OutStatus))
        SetCB(lFillUpMissingOffsetSamplesWithSilence, cbFillUpMissingOffsetSamplesWithSilence, LOGLangs.Item(Index).FillUpMissingOffsetSamplesWithSilence, aYesNo, GetIndexYesNO(LogV.FillUpMissingOffsetSamplesWithSilence), cbFillUpMissingOffsetSamplesWithSilenceError, GetIndexStatus(LogV.FillUpMissingOffsetSamplesWithSilenceStatus))
        SetCB(lDeleteLeadingAndTrailingSilentBlocks, cbDeleteLeadingAndTrailingSilentBlocks, LOGLangs.Item(Index).DeleteLeadingAndTrailingSilentBlocks, aYesNo, GetIndexYesNO(LogV.DeleteLeadingAndTrailingSilentBlocks), cbDeleteLeadingAndTrailingSilentBlocksError, GetIndexStatus(LogV.DeleteLeadingAndTrailingSilentBlocksStatus))
        SetCB(lNullSamplesUsedInCRCCalculations, cbNullSamplesUsedInCRCCalculations, LOGLangs.Item(Index).NullSamplesUsedInCRCCalculations, aYesNo, GetIndexYesNO(LogV.NullSamplesUsedInCRCCalculations), cbNullSamplesUsedInCRCCalculationsError, GetIndexStatus(LogV.NullSamplesUsedInCRCCalculationsStatus))

        ' Positions Secure 0, Paranoid 1, Burst 2, Fast 3, matching GetIndexRM and GetRMIndex;
        ' reordering this array requires changing both.
        Dim aRM() As String = {LOGLangs.Item(Index).GetReadModeStr(UserSet.eReadMode.Secure), LOGLangs.Item(Index).GetReadModeStr(UserSet.eReadMode.Paranoid), LOGLangs.Item(Index).GetReadModeStr(UserSet.eReadMode.Burst), LOGLangs.Item(Index).GetReadModeStr(UserSet.eReadMode.Fast)}
        SetCB(lReadMode, cbReadMode, LOGLangs.Item(Index).ReadMode, aRM, GetIndexRM(LogV.ReadMode), cbReadModeError, GetIndexStatus(LogV.ReadModeStatus))
        ' Positions 0 to 3 follow the same order as GetIndexGH and GetGHIndex.
        Dim aGH() As String = {LOGLangs.Item(Index).GetGapHandlingStr(UserSet.eGapHandling.AppendedToPreviousTrack), LOGLangs.Item(Index).GetGapHandlingStr(UserSet.eGapHandling.NotDetectedThusAppendedToPreviousTrack), LOGLangs.Item(Index).GetGapHandlingStr(UserSet.eGapHandling.AppendedToNextTrack), LOGLangs.Item(Index).GetGapHandlingStr(UserSet.eGapHandling.LeftOut)}
        SetCB(lGapHandling, cbGapHandling, LOGLangs.Item(Index).GapHandling, aGH, GetIndexGH(LogV.GapHandling), cbGapHandlingError, GetIndexStatus(LogV.GapHandlingStatus))
        ' Range and track quality rows have only a status combo; passing Nothing for the value
        ' combo makes SetCB skip it, so the items and selection arguments are ignored.
        SetCB(lRangeQuality, Nothing, LOGLangs.Item(Index).RangeQuality, Nothing, Nothing, cbRangeQualityError, GetIndexStatus(LogV.RangeQualityStatus))
        SetCB(lTrackQuality, Nothing, LOGLangs.Item(Index).TrackQuality, Nothing, Nothing, cbTrackQualityError, GetIndexStatus(LogV.TrackQualityStatus))

    End Sub


    ''' <summary>
    ''' Clearing before AddRange keeps repeated language switches from stacking duplicate entries;
    ''' only the value combo's items are rebuilt, while the status combo gets just a new selection.
    ''' </summary>
    Private Sub SetCB(ByVal Label As Label, ByVal cb As ComboBox, ByVal Name As String, ByVal items() As String, ByVal selItem As Integer, ByVal cbStatus As ComboBox, ByVal selItemStatus As Integer)
        Label.Text = Name

        If Not cb Is Nothing Then
            cb.Items.Clear()
            cb.Items.AddRange(items)
            cb.SelectedIndex = selItem
        End If

        cbStatus.SelectedIndex = selItemStatus
    End Sub

    ''' <summary>
    ''' Yes gives 0; every other value gives 1, the No position.
    ''' </summary>
    Private Function GetIndexYesNO(ByVal val As UserSet.eYesNo) As Integer
        If val = UserSet.eYesNo.Yes Then
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Position 0 is Yes; any other index, including -1 when nothing is selected, becomes No.
    ''' </summary>
    Private Function GetYesNOIndex(ByVal val As Integer) As UserSet.eYesNo
        If val = 0 Then
            Return UserSet.eYesNo.Yes
        Else
            Return UserSet.eYesNo.No
        End If
    End Function

    ''' <summary>
    ''' A value outside the three cases leaves the Select without a Return, so the function yields
    ''' the Integer default 0, the error position.
    ''' </summary>
    Private Function GetIndexStatus(ByVal val As UserSet.eStatus) As Integer
        Select Case val
            Case UserSet.eStatus.isError : Return 0
            Case UserSet.eStatus.isWarning : Return 1
            Case UserSet.eStatus.NoShow : Return 2
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetIndexStatus; an index outside 0 to 2, such as -1, returns the enum's zero
    ''' value.
    ''' </summary>
    Private Function GetStatusIndex(ByVal val As Integer) As UserSet.eStatus
        Select Case val
            Case 0 : Return UserSet.eStatus.isError
            Case 1 : Return UserSet.eStatus.isWarning
            Case 2 : Return UserSet.eStatus.NoShow
        End Select
    End Function

    ''' <summary>
    ''' For example Burst maps to 2 because aRM in ChangeLanguage lists Burst third.
    ''' </summary>
    Private Function GetIndexRM(ByVal val As UserSet.eReadMode) As Integer
        Select Case val
            Case UserSet.eReadMode.Burst : Return 2
            Case UserSet.eReadMode.Fast : Return 3
            Case UserSet.eReadMode.Paranoid : Return 1
            Case UserSet.eReadMode.Secure : Return 0
        End Select
    End Function

    ''' <summary>
    ''' An index outside 0 to 3 returns the enum's zero value.
    ''' </summary>
    Private Function GetRMIndex(ByVal val As Integer) As UserSet.eReadMode
        Select Case val
            Case 2 : Return UserSet.eReadMode.Burst
            Case 3 : Return UserSet.eReadMode.Fast
            Case 1 : Return UserSet.eReadMode.Paranoid
            Case 0 : Return UserSet.eReadMode.Secure
        End Select
    End Function

    ''' <summary>
    ''' Positions follow the aGH order built in ChangeLanguage.
    ''' </summary>
    Private Function GetIndexGH(ByVal val As UserSet.eGapHandling) As Integer
        Select Case val
            Case UserSet.eGapHandling.AppendedToPreviousTrack : Return 0
            Case UserSet.eGapHandling.NotDetectedThusAppendedToPreviousTrack : Return 1
            Case UserSet.eGapHandling.AppendedToNextTrack : Return 2
            Case UserSet.eGapHandling.LeftOut : Return 3
        End Select
    End Function

    ''' <summary>
    ''' An index outside 0 to 3 returns the enum's zero value.
    ''' </summary>
    Private Function GetGHIndex(ByVal val As Integer) As UserSet.eGapHandling
        Select Case val
            Case 0 : Return UserSet.eGapHandling.AppendedToPreviousTrack
            Case 1 : Return UserSet.eGapHandling.NotDetectedThusAppendedToPreviousTrack
            Case 2 : Return UserSet.eGapHandling.AppendedToNextTrack
            Case 3 : Return UserSet.eGapHandling.LeftOut
        End Select
    End Function

    ''' <summary>
    ''' Also fires when the constructor sets the starting language, which is how the rows are first
    ''' filled.
    ''' </summary>
    Private Sub cbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLanguage.SelectedIndexChanged
        ChangeLanguage()
    End Sub

    ''' <summary>
    ''' Puts the default LOGCorVal back into the dialog; OK then stores it.
    ''' </summary>
    Private Sub bDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ChangeLanguage must follow, since combos are refreshed from LogV only there; nothing
        ' reaches Props until OK.
        LogV = UserSet.DefaultLOGCorVal()
        ChangeLanguage()
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        ' These two statuses have no row in the dialog, so they come straight from LogV; after
        ' Default they take the default values.
        Props.UserSet.LOGCorVal.ThereWereErrorsStatus = LogV.ThereWereErrorsStatus
        Props.UserSet.LOGCorVal.CombinedReadWriteOffsetCorrectionStatus = LogV.CombinedReadWriteOffsetCorrectionStatus

        ' Each status combo position goes back through GetStatusIndex, the inverse of the mapping
        ' used to fill it.
        Props.UserSet.LOGCorVal.UtilizeAccurateStreamStatus = GetStatusIndex(cbUtilizeAccurateStreamError.SelectedIndex)
        Props.UserSet.LOGCorVal.DefeatAudioCacheStatus = GetStatusIndex(cbDefeatAudioCacheError.SelectedIndex)
        Props.UserSet.LOGCorVal.MakeUseOfC2PointersStatus = GetStatusIndex(cbMakeUseOfC2PointersError.SelectedIndex)
        Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_OutStatus = GetStatusIndex(cbOverradIntoLead_InAndLead_OutError.SelectedIndex)
        Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilenceStatus = GetStatusIndex(cbFillUpMissingOffsetSamplesWithSilenceError.SelectedIndex)
        Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocksStatus = GetStatusIndex(cbDeleteLeadingAndTrailingSilentBlocksError.SelectedIndex)
        Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculationsStatus = GetStatusIndex(cbNullSamplesUsedInCRCCalculationsError.SelectedIndex)
        Props.UserSet.LOGCorVal.ReadModeStatus = GetStatusIndex(cbReadModeError.SelectedIndex)
        Props.UserSet.LOGCorVal.GapHandlingStatus = GetStatusIndex(cbGapHandlingError.SelectedIndex)
        Props.UserSet.LOGCorVal.RangeQualityStatus = GetStatusIndex(cbRangeQualityError.SelectedIndex)
        Props.UserSet.LOGCorVal.TrackQualityStatus = GetStatusIndex(cbTrackQualityError.SelectedIndex)

        ' The Yes/No values are stored before ReadModeShort is derived below, which reads them
        ' back from Props.
        Props.UserSet.LOGCorVal.UtilizeAccurateStream = GetYesNOIndex(cbUtilizeAccurateStream.SelectedIndex)
        Props.UserSet.LOGCorVal.DefeatAudioCache = GetYesNOIndex(cbDefeatAudioCache.SelectedIndex)
        Props.UserSet.LOGCorVal.MakeUseOfC2Pointers = GetYesNOIndex(cbMakeUseOfC2Pointers.SelectedIndex)
        Props.UserSet.LOGCorVal.OverradIntoLead_InAndLead_Out = GetYesNOIndex(cbOverradIntoLead_InAndLead_Out.SelectedIndex)
        Props.UserSet.LOGCorVal.FillUpMissingOffsetSamplesWithSilence = GetYesNOIndex(cbFillUpMissingOffsetSamplesWithSilence.SelectedIndex)
        Props.UserSet.LOGCorVal.DeleteLeadingAndTrailingSilentBlocks = GetYesNOIndex(cbDeleteLeadingAndTrailingSilentBlocks.SelectedIndex)
        Props.UserSet.LOGCorVal.NullSamplesUsedInCRCCalculations = GetYesNOIndex(cbNullSamplesUsedInCRCCalculations.SelectedIndex)

        ' Read mode and gap handling must be stored before the ReadModeShort checks, which test
        ' ReadMode.
        Props.UserSet.LOGCorVal.ReadMode = GetRMIndex(cbReadMode.SelectedIndex)
        Props.UserSet.LOGCorVal.GapHandling = GetGHIndex(cbGapHandling.SelectedIndex)

        ' Burst is the fallback kept whenever no branch below matches, e.g. Paranoid mode, or
        ' Secure with C2 Yes and accurate stream No, or Secure with C2, accurate stream and cache
        ' all No.
        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.Burst
        ' Only Secure is refined, by C2 first, then accurate stream, then audio cache; e.g.
        ' Secure, C2 Yes, stream Yes, cache No gives SecureWithC2AccurateStreamNODisableCache.
        If Props.UserSet.LOGCorVal.ReadMode = UserSet.eReadMode.Secure Then
            If Props.UserSet.LOGCorVal.MakeUseOfC2Pointers = UserSet.eYesNo.Yes Then
                If Props.UserSet.LOGCorVal.UtilizeAccurateStream = UserSet.eYesNo.Yes Then
                    If Props.UserSet.LOGCorVal.DefeatAudioCache = UserSet.eYesNo.Yes Then
                        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.SecureWithC2AccurateStreamDisableCache
                    ElseIf Props.UserSet.LOGCorVal.DefeatAudioCache = UserSet.eYesNo.No Then
                        ' GetYesNOIndex returns only Yes or No, so with C2 and accurate stream
                        ' both Yes one of these two assignments always runs.
                        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.SecureWithC2AccurateStreamNODisableCache
                    End If
                End If
            Else
                ' C2 is No here; with accurate stream Yes, the cache choice selects one of two
                ' values.
                If Props.UserSet.LOGCorVal.UtilizeAccurateStream = UserSet.eYesNo.Yes Then
                    If Props.UserSet.LOGCorVal.DefeatAudioCache = UserSet.eYesNo.Yes Then
                        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.SecureWithNOC2AccurateStreamDisableCache
                    Else
                        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.SecureWithNOC2AccurateStreamNODisableCache
                    End If
                Else
                    ' With C2 and accurate stream both No, only cache Yes changes the result;
                    ' cache No keeps Burst.
                    If Props.UserSet.LOGCorVal.DefeatAudioCache = UserSet.eYesNo.Yes Then
                        Props.UserSet.LOGCorVal.ReadModeShort = UserSet.eReadMode.SecureWithNOC2NOAccurateStreamDisableCache
                    End If
                End If
            End If
        End If
    End Sub
End Class
