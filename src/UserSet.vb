''' <summary>
''' The user's settings, saved with XmlSerializer as part of MyProps. Every field and nested type
''' must stay serializable.
''' </summary>
<Serializable()> _
Public Class UserSet
    ''' <summary>
    ''' NoFound is negative, so GetErrLOGPar and SelectError never report a value the log lacks.
    ''' </summary>
    Public Enum eYesNo
        NoFound = -1
        No = 0
        Yes = 1
    End Enum
    ''' <summary>
    ''' Every combined Secure mode is declared after SecureWithNOC2NOAccurateStreamNODisableCache;
    ''' frmShowLOGFile tells them apart with a greater-than test.
    ''' </summary>
    Public Enum eReadMode
        NoFound = -1
        Secure = 0
        Paranoid = 1
        Burst = 2
        Fast = 3
        NoMode = 4
        SecureWithNOC2NOAccurateStreamNODisableCache = 5
        SecureWithNOC2AccurateStreamNODisableCache = 6
        SecureWithNOC2NOAccurateStreamDisableCache = 7
        SecureWithC2AccurateStreamNODisableCache = 8
        SecureWithC2AccurateStreamDisableCache = 9
        SecureWithNOC2AccurateStreamDisableCache = 10
    End Enum
    Public Enum eGapHandling
        NoFound = -1
        AppendedToPreviousTrack = 0
        NotDetectedThusAppendedToPreviousTrack = 1
        AppendedToNextTrack = 2
        LeftOut = 3
    End Enum
    Public Enum eStatus
        isError = 0
        isWarning = 1
        NoShow = 2
    End Enum
    Public Enum NumberFormat
        x
        xx
        xxx
    End Enum
    Public Enum TextCasing
        lower
        UPPER
        Sentece
        Proper
    End Enum
    ''' <summary>
    ''' In the order of frmFreeDB's encoding list.
    ''' </summary>
    Public Enum eFreeDBEncoding
        UTF8 = 0
        ISO88591 = 1
        ASCII = 2
    End Enum

    ''' <summary>
    ''' The wanted values of a rip log's settings and the status each mismatch is reported with.
    ''' The fields after the statuses hold what a parsed log says.
    ''' </summary>
    <Serializable()> _
    Public Structure sLOGVal
        Public ReadMode As eReadMode
        Public ReadModeShort As eReadMode
        Public UtilizeAccurateStream As eYesNo
        Public DefeatAudioCache As eYesNo
        Public MakeUseOfC2Pointers As eYesNo
        Public OverradIntoLead_InAndLead_Out As eYesNo
        Public FillUpMissingOffsetSamplesWithSilence As eYesNo
        Public DeleteLeadingAndTrailingSilentBlocks As eYesNo
        Public NullSamplesUsedInCRCCalculations As eYesNo
        Public GapHandling As eGapHandling
        Public ThereWereErrors As Boolean
        Public ReadModeStatus As eStatus
        Public UtilizeAccurateStreamStatus As eStatus
        Public DefeatAudioCacheStatus As eStatus
        Public MakeUseOfC2PointersStatus As eStatus
        Public OverradIntoLead_InAndLead_OutStatus As eStatus
        Public FillUpMissingOffsetSamplesWithSilenceStatus As eStatus
        Public DeleteLeadingAndTrailingSilentBlocksStatus As eStatus
        Public NullSamplesUsedInCRCCalculationsStatus As eStatus
        Public GapHandlingStatus As eStatus
        Public ReadOffsetCorrectionStatus As eStatus
        Public CombinedReadWriteOffsetCorrectionStatus As eStatus
        Public ThereWereErrorsStatus As eStatus
        Public RangeQualityStatus As eStatus
        Public TrackQualityStatus As eStatus
        Public ReadOffsetCorrection As String
        Public CombinedReadWriteOffsetCorrection As Boolean
        Public CRCCopy As String
        Public CRCTest As String
        Public SuspiciousPosition As Boolean
        Public TimingProblem As Boolean
        Public CopyAborted As Boolean
        Public TrackQuality As Integer
    End Structure
    <Serializable()> _
    Public Structure sReplacement
        Public Active As Boolean
        Public IgnoreCase As Boolean
        Public Before As String
        Public After As String
    End Structure
    <Serializable()> _
    Public Structure SBookmarks
        Public Name As String
        Public startFirstNode As String
        Public startLocation As String
    End Structure
    <Serializable()> _
    Public Structure sStatistics
        Public StartupProgram As Integer
        Public EditedCUE As Integer
    End Structure
    <Serializable()> _
    Public Structure sTransliterate
        Public NameOnly As Boolean
        Public All As Boolean
    End Structure

    ''' <summary>
    ''' The usual secure EAC settings: Secure mode, AccurateStream on, audio cache defeated, no C2,
    ''' silence filled, null samples in the CRC, gaps appended to the previous track.
    ''' </summary>
    Public Shared Function DefaultLOGCorVal() As sLOGVal
        Dim v As sLOGVal
        v.ReadMode = eReadMode.Secure
        v.ReadModeShort = eReadMode.SecureWithNOC2AccurateStreamDisableCache
        v.UtilizeAccurateStream = eYesNo.Yes
        v.DefeatAudioCache = eYesNo.Yes
        v.MakeUseOfC2Pointers = eYesNo.No
        v.OverradIntoLead_InAndLead_Out = eYesNo.No
        v.FillUpMissingOffsetSamplesWithSilence = eYesNo.Yes
        v.DeleteLeadingAndTrailingSilentBlocks = eYesNo.No
        v.NullSamplesUsedInCRCCalculations = eYesNo.Yes
        v.GapHandling = eGapHandling.AppendedToPreviousTrack
        v.ThereWereErrors = False
        v.ReadModeStatus = eStatus.isError
        v.UtilizeAccurateStreamStatus = eStatus.isWarning
        v.DefeatAudioCacheStatus = eStatus.isError
        v.MakeUseOfC2PointersStatus = eStatus.isWarning
        v.OverradIntoLead_InAndLead_OutStatus = eStatus.isWarning
        v.FillUpMissingOffsetSamplesWithSilenceStatus = eStatus.isError
        v.DeleteLeadingAndTrailingSilentBlocksStatus = eStatus.isError
        v.NullSamplesUsedInCRCCalculationsStatus = eStatus.isWarning
        v.GapHandlingStatus = eStatus.isWarning
        v.ReadOffsetCorrectionStatus = eStatus.isError
        v.CombinedReadWriteOffsetCorrectionStatus = eStatus.isError
        v.ThereWereErrorsStatus = eStatus.isError
        v.RangeQualityStatus = eStatus.isWarning
        v.TrackQualityStatus = eStatus.isWarning
        Return v
    End Function

    Public LOGCorVal As sLOGVal = DefaultLOGCorVal()
    ''' <summary>
    ''' Encodings are getEncoding values: 0 to 6 are list indices, 10 and above code pages.
    ''' </summary>
    Public EncodingIn As Integer = 0
    Public EncodingOut As Integer = 0
    Public EncodingLOG As Integer = 0
    Public FreeDBEncoding As eFreeDBEncoding = eFreeDBEncoding.UTF8
    Public ReplaceSymbol As String = "_"
    Public ReplaceNoANSISymbol As String = "_"
    Public ReplaceNoANSISymbols As Boolean = False
    Public Transliterate As sTransliterate
    Public WordsReplacements As New List(Of sReplacement)
    Public Bookmarks As New List(Of SBookmarks)
    Public Statistics As sStatistics
    Public ImportMask As String() = {"%NN%. %tracktitle%", "%NN% - %tracktitle%", "%trackperformer% - %tracktitle%"}
    Public SelectedImportMask As String = "%NN%. %tracktitle%"
    Public ViewLineNumbersInEditor As Boolean = True
    Public CoverFileName As String = "folder"
    Public CoverWidth As Integer = 500
    Public CoverHeight As Integer = 500
    Public CoverPreview As Boolean = False
    Public RenamingCover As Boolean = True
    Public CopySourceFile As Boolean = False
    Public CoverFormat As mImage.ePictureFormat = mImage.ePictureFormat.jpg
    Public CoverSearchOption As IO.SearchOption = IO.SearchOption.AllDirectories
    ''' <summary>
    ''' The masks a correction names the folder, the CUE (with LOG and CDTEXTFILE) and the track
    ''' files by, with the saved lists of frmMaskEditor.
    ''' </summary>
    Public FolderMask As String = "%performer% - %year% - %title%"
    Public FolderMasks As String() = {"%performer% - %year% - %title%", "%year% - %title%"}
    Public CUEMask As String = "%performer% - %title%"
    Public CUEMasks As String() = {"%performer% - %title%"}
    Public TrackMask As String = "%NN% - %tracktitle%"
    Public TrackMasks As String() = {"%NN% - %tracktitle%", "%NN%. %trackperformer% - %tracktitle%"}
    ''' <summary>
    ''' The extension a corrected FILE line names: an mCUE.sExtType value (mCUE is not public).
    ''' </summary>
    Public ExtType As Integer = mCUE.sExtType.correct
    Public MoveImages As Boolean = False
    Public ImagesFolder As String = "Covers"
    ''' <summary>
    ''' More folders to take images from, separated by ";"; a relative one lies in the rip folder.
    ''' </summary>
    Public ImagesAltFolders As String = ""
    Public ImagesSearchOption As IO.SearchOption = IO.SearchOption.TopDirectoryOnly
    Public MoveVideo As Boolean = False
    Public VideoFolder As String = "Video"
    Public VideoAltFolders As String = ""
    Public VideoSearchOption As IO.SearchOption = IO.SearchOption.TopDirectoryOnly
    Public VideoFormats As String = "avi;mkv;mp4;mpg;vob"
    ''' <summary>
    ''' frmTags' options for writing tags into the audio files.
    ''' </summary>
    Public TagsEmbeddedCUE As Boolean = False
    Public TagsEmbeddedLOG As Boolean = False
    Public TagsAddCover As Boolean = False
    Public TagsDeleteOld As Boolean = False
    Public TagsAddAll As Boolean = False
    Public CheckUpdateInStart As Boolean = False
End Class

''' <summary>
''' The main window's size, saved beside UserSet.
''' </summary>
<Serializable()> _
Public Class View
    Public Width As Integer = 900
    Public Height As Integer = 650
    Public Maximized As Boolean = False
End Class
