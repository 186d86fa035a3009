''' <summary>
''' Shared global state: the frmCRCCalculator and frmHASH instances, with frmH receiving mCRC32's
''' progress, log translation tables, the drive offsets in Model with their lookup keys, crop
''' directions, and one cover operation holding a rotation and coordinates.
''' </summary>
Module vars
   Public pFrmCRCCalculator As frmCRCCalculator
   Public frmH As frmHASH
   Public LOGLangs As New List(Of mEACLog.sLOGTrans)
   Public XLDLOGLangs As mXLDLOG.sXLDLOG
   Structure sARCDDriveOffset
      Public CDDrive As String
      Public CorrectionOffset As String
      Public SubmittedBy As String
      Public PercentageAgree As Integer
      ''' <summary>
      ''' PercentageAgree arrives as text and goes through CInt, so a non-numeric value throws.
      ''' </summary>
      Friend Sub New(_CDDrive As String, _CorrectionOffset As String, _SubmittedBy As String, _PercentageAgree As String)
         CDDrive = _CDDrive
         CorrectionOffset = _CorrectionOffset
         SubmittedBy = _SubmittedBy
         PercentageAgree = CInt(_PercentageAgree)
      End Sub
   End Structure
   Public Model As New List(Of sARCDDriveOffset)
   ''' <summary>
   ''' The drive names of Model, lower case without punctuation, at the same indexes.
   ''' </summary>
   Public DriveKeys As New List(Of String)
   Public Enum eCrop
      auto = -1
      all = 0
      right = 1
      left = 2
      up = 3
      down = 4
   End Enum
   Structure sOpCover
      Public RotateFlip As System.Drawing.RotateFlipType
      Public x1, y1, x2, y2 As Integer
   End Structure
   Public opCover As sOpCover
End Module
