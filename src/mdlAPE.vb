''' <summary>
''' Decodes Monkey's Audio by handing the file to ffmpeg, which writes 16-bit little-endian PCM
''' to its output; the samples go to sampleCRC as they come.
''' </summary>
Module mdlAPE
    Private ffmpeg As Process

    Public Sub CalcCRCAPE(ByVal FileName As String)
        If Not IO.File.Exists(FileName) Then
            CRChaveError = True
            CRCmsg &= "*** cannot open file!" & vbLf
            Exit Sub
        End If
        Dim totalBytes As Long = 4 * TotalSamples(FileName)
        Dim psi As New ProcessStartInfo("ffmpeg", "-v error -i """ & FileName & """ -f s16le -acodec pcm_s16le -")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        ffmpeg = Process.Start(psi)
        CRCmsg &= "file opened ok" & vbLf
        Dim output As IO.Stream = ffmpeg.StandardOutput.BaseStream
        Dim buffer(4 * 4096 - 1) As Byte
        Dim filled As Integer = 0, done As Long = 0, LastValue As Integer = -1
        Do
            Dim n As Integer = output.Read(buffer, filled, buffer.Length - filled)
            If n = 0 Then Exit Do
            filled += n
            ' Only whole 4-byte samples go on; a remainder waits for the next read.
            Dim whole As Integer = filled - filled Mod 4
            mdlCalcCRC.sampleCRC(buffer, whole)
            done += whole
            Array.Copy(buffer, whole, buffer, 0, filled - whole)
            filled -= whole
            If totalBytes > 0 Then
                Dim CalcProcent As Integer = CInt(Math.Min(100, done * 100 \ totalBytes))
                If CalcProcent > LastValue Then
                    vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegatePB, CalcProcent)
                    LastValue = CalcProcent
                End If
            End If
        Loop
        Dim errors As String = ffmpeg.StandardError.ReadToEnd()
        ffmpeg.WaitForExit()
        If ffmpeg.ExitCode <> 0 OrElse done = 0 Then
            CRChaveError = True
            CRCmsg &= "*** cannot decode file!" & vbLf & errors
        Else
            CRCmsg &= "file decoded ok" & vbLf
        End If
        vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegatePB, 100)
    End Sub

    ''' <summary>
    ''' The length in samples as ffprobe reports it, or 0 when it is not known.
    ''' </summary>
    Private Function TotalSamples(ByVal FileName As String) As Long
        Try
            Dim psi As New ProcessStartInfo("ffprobe", "-v error -select_streams a:0 -show_entries stream=duration_ts -of default=nw=1:nk=1 """ & FileName & """")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Using p As Process = Process.Start(psi)
                Dim text As String = p.StandardOutput.ReadToEnd().Trim()
                p.WaitForExit()
                Dim n As Long
                If Long.TryParse(text, n) Then Return n
            End Using
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Stops a running decoder and releases it.
    ''' </summary>
    Public Sub APEDecompress_Destroy()
        If ffmpeg Is Nothing Then Exit Sub
        Try
            If Not ffmpeg.HasExited Then ffmpeg.Kill()
        Catch ex As Exception
        End Try
        ffmpeg.Dispose()
        ffmpeg = Nothing
    End Sub
End Module
