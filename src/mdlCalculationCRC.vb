''' <summary>
''' All run state lives in module fields, so only one calculation is tracked at a time; starting
''' another replaces pThread.
''' </summary>
Module mdlCalculationCRC

    Private AudioFormat As mdlAudioTypes.eAudioFormat
    Private pThread As Threading.Thread
    Private flacDecoder As Flac.FlacReader

    ''' <summary>
    ''' Runs one calculation on the calling thread and returns when it is done; the result goes to
    ''' vars.pFrmCRCCalculator like a threaded one's.
    ''' </summary>
    Public Sub CalculationCRCNow(ByVal FileName As String)
        StartCalculationCRC(FileName)
    End Sub

    Public Sub CalculationCRC(ByVal FileName As String)
        pThread = New Threading.Thread(AddressOf StartCalculationCRC)
        pThread.Priority = System.Threading.ThreadPriority.Highest
        pThread.Start(FileName)
    End Sub

    Private Sub StartCalculationCRC(ByVal FileName As String)
        AudioFormat = mdlAudioTypes.GetTagTypeByFileName(FileName)

        Dim beginTime As ULong, endTime As ULong

        ' The checksum is reset before any decoder feeds samples, so each run starts from a fresh
        ' state.
        mdlCalcCRC.InitCRC()

        beginTime = mdlTime.GetTime

        Try
            Select Case AudioFormat
                Case mdlAudioTypes.eAudioFormat.flac
                    flacDecoder = New Flac.FlacReader(FileName)
                    flacDecoder.Process()
                Case mdlAudioTypes.eAudioFormat.APEv2
                    mdlAPE.CalcCRCAPE(FileName)
                Case mdlAudioTypes.eAudioFormat.wavpack
                    mdlWavPack.CalcCRCWavPack(FileName)
                Case mdlAudioTypes.eAudioFormat.wav
                    mdlWave.CalcCRCForWAV(FileName)
                Case Else

            End Select
        Catch ex As Exception When Not TypeOf ex Is Threading.ThreadAbortException
            ' A decoder that throws, as FlacReader does on a bad frame, ends the run with its
            ' message; the decoder is still released below.
            mdlCalcCRC.CRChaveError = True
            mdlCalcCRC.CRCmsg &= "*** " & ex.Message & vbLf
        End Try

        endTime = mdlTime.GetTime

        ' Invoke runs the form's delegate on its UI thread and waits for it to finish before the
        ' decoder is released. A form that is gone takes no result.
        Try
            vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegate, String.Format("{0}Time elapsed: {1,1:f3} sec.", mdlCalcCRC.msgCRC & vbNewLine, mdlTime.GetElapsedTime(beginTime, endTime)))
        Catch ex As InvalidOperationException
        End Try

        DisposeALL()
    End Sub

    Public Function breakCRCCalculation() As Boolean
        ' Returns False when no run is active; otherwise the worker is aborted before its decoder
        ' is released.
        If pThread Is Nothing OrElse pThread.IsAlive = False Then Return False Else pThread.Abort()
        pThread = Nothing
        DisposeALL()
        Return True
    End Function

    ''' <summary>
    ''' Cleanup follows AudioFormat of the most recent run; an unrecognised format releases nothing.
    ''' </summary>
    Public Sub DisposeALL()
        Select Case AudioFormat
            Case mdlAudioTypes.eAudioFormat.flac
                ' Nothing when the file could not be opened.
                If flacDecoder IsNot Nothing Then flacDecoder.Dispose()
            Case mdlAudioTypes.eAudioFormat.APEv2
                mdlAPE.APEDecompress_Destroy()
            Case mdlAudioTypes.eAudioFormat.wavpack
                mdlWavPack.DisposeCalcCRCForWV()
            Case mdlAudioTypes.eAudioFormat.wav
                mdlWave.DisposeCalcCRCForWAV()
            Case Else

        End Select
    End Sub

End Module
