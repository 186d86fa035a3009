''' <summary>
''' The wording of XLD rip logs. One sXLDLOG holds the labels (XLDLOGLangs), another the values a
''' log gives (frmShowLOGFile's XLDLOGVal), so every field is text.
''' </summary>
Public Module mXLDLOG
    Public Structure sXLDLOG
        ''' <summary>
        ''' Compares equal to UserSet.eYesNo, so XLD values check against the EAC preferences.
        ''' </summary>
        Public Enum eYesNo
            NoFound = UserSet.eYesNo.NoFound
            No = UserSet.eYesNo.No
            Yes = UserSet.eYesNo.Yes
        End Enum
        Public ReadOffsetCorrection As String
        Public UseCDParanoiaMode As String
        Public DisableAudioCache As String
        Public MakeUseOfC2Pointers As String
        Public UsedDrive As String
        Public CRC32HashTestRun As String
        Public CRC32Hash As String
        Public ReadError As String
        Public InconsistencyInErrorSectors As String
        Public Tracks As String
        Public AllTracks As String
        ''' <summary>
        ''' The answers are the same in every instance, since the Get functions run on the values.
        ''' </summary>
        Private Const Yes As String = "YES"
        Private Const No As String = "NO"
        Private Const OK As String = "OK"

        ''' <summary>
        ''' "YES" gives Yes, "NO" gives No, other text NoFound.
        ''' </summary>
        Function GetYesNo(ByVal val As String) As eYesNo
            If String.Equals(val, Yes, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.Yes
            If String.Equals(val, No, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.No
            Return eYesNo.NoFound
        End Function
        Function GetYesNoStr(ByVal val As eYesNo) As String
            Select Case val
                Case eYesNo.Yes : Return Yes
                Case eYesNo.No : Return No
                Case Else : Return ""
            End Select
        End Function
        ''' <summary>
        ''' The paranoia value names its mode after the answer: "YES (CDParanoia III 10.2)" is Yes.
        ''' </summary>
        Function GetYesNoMode(ByVal val As String) As eYesNo
            If val.StartsWith(Yes, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.Yes
            If val.StartsWith(No, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.No
            Return eYesNo.NoFound
        End Function
        Function GetYesNoModeStr(ByVal val As eYesNo) As String
            Return GetYesNoStr(val)
        End Function
        ''' <summary>
        ''' XLD writes "OK" for a defeated audio cache and "NO" otherwise.
        ''' </summary>
        Function GetOKNo(ByVal val As String) As eYesNo
            If String.Equals(val, OK, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.Yes
            If String.Equals(val, No, StringComparison.OrdinalIgnoreCase) Then Return eYesNo.No
            Return eYesNo.NoFound
        End Function
        Function GetOKNoStr(ByVal val As eYesNo) As String
            Select Case val
                Case eYesNo.Yes : Return OK
                Case eYesNo.No : Return No
                Case Else : Return ""
            End Select
        End Function
    End Structure

    ''' <summary>
    ''' One XLD track's findings; the Ind fields are line numbers for highlighting.
    ''' </summary>
    Public Structure sXLDTrack
        Public track As Integer
        Public CRC32HashTestRun As String
        Public CRC32Hash As String
        Public CRC32HashTestRunInd As Integer
        Public CRC32Hashind As Integer
        Public ReadError As String
        Public InconsistencyInErrorSectors As String
        Friend Sub New(ByVal _track As Integer, ByVal _CRC32HashTestRun As String, ByVal _CRC32Hash As String, ByVal _CRC32HashTestRunInd As Integer, ByVal _CRC32Hashind As Integer, ByVal _ReadError As String, ByVal _InconsistencyInErrorSectors As String)
            track = _track
            CRC32HashTestRun = _CRC32HashTestRun
            CRC32Hash = _CRC32Hash
            CRC32HashTestRunInd = _CRC32HashTestRunInd
            CRC32Hashind = _CRC32Hashind
            ReadError = _ReadError
            InconsistencyInErrorSectors = _InconsistencyInErrorSectors
        End Sub
    End Structure
End Module
