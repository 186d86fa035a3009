''' <summary>
''' Program-wide values that are not saved with the user's settings. Server addresses come from
''' the appSettings of the program's .config.
''' </summary>
Public Class AppPref
    Public AppName As String = "CUE Corrector"
    ''' <summary>
    ''' The audio extensions a folder is searched for, in the order VirtuelCUE numbers the tracks.
    ''' </summary>
    Public extAudioFiles As String() = {"wav", "flac", "ape", "wv"}
    ''' <summary>
    ''' True once ARCDDriveOffset.txt has been read in this run.
    ''' </summary>
    Public CDDriveOffsetReady As Boolean = False
    ''' <summary>
    ''' The quote style of frmImportFromText's quote tool: 0 or 1.
    ''' </summary>
    Public quotesImport As Integer = 0
    ''' <summary>
    ''' True when the user asked for the update check, so its answer is shown even when there is
    ''' nothing new.
    ''' </summary>
    Public ShowDialog As Boolean = False
    Public CheckUpdateURI As String = Setting("CheckUpdateURI")
    ''' <summary>
    ''' The CDDB server's cddb.cgi and the Discogs service's base address.
    ''' </summary>
    Public FreeDBURI As String = Setting("FreeDBURI")
    Public DiscogsURI As String = Setting("DiscogsURI")

    Private Shared Function Setting(ByVal name As String) As String
        Dim value As String = System.Configuration.ConfigurationManager.AppSettings(name)
        If value Is Nothing Then Return "" Else Return value
    End Function

    ''' <summary>
    ''' Renames srcFileName to dstFileName when the two differ only in letter case, going through a
    ''' temporary name so that case-insensitive file systems take the new case too. flags is not
    ''' used. Returns False when either move fails.
    ''' </summary>
    Public Shared Function MoveFileEx(ByVal srcFileName As String, ByVal dstFileName As String, ByVal flags As Integer) As Boolean
        Dim tmpFileName As String = srcFileName & "." & Guid.NewGuid().ToString("N") & ".tmp"
        Try
            IO.File.Move(srcFileName, tmpFileName)
        Catch e As Exception
            Return False
        End Try
        Try
            IO.File.Move(tmpFileName, dstFileName)
            Return True
        Catch e As Exception
            IO.File.Move(tmpFileName, srcFileName)
            Return False
        End Try
    End Function
End Class
