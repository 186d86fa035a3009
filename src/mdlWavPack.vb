''' <summary>
''' Decodes a WavPack file through WavPackUtils in blocks of up to SAMPLE_BUFFER_SIZE interleaved
''' values. Each block is packed into little-endian bytes by format_samples and fed to
''' mdlCalcCRC.sampleCRC, with progress sent to the form. Failures are appended to CRCmsg with
''' CRChaveError set. After decoding, the unpacked count is checked against the header's count and
''' the decoder's error count. The file stream is kept in a module field so that DisposeCalcCRCForWV
''' can close it after the run or on a break.
''' </summary>
Module mdlWavPack
    ''' <summary>
    ''' Counts Int32 values across all channels, not frames per channel; the byte buffers allow up
    ''' to 4 bytes per value.
    ''' </summary>
    Private SAMPLE_BUFFER_SIZE As Integer = 1024
    Private Temp_buffer() As Int32
    Private fistream As System.IO.FileStream
    Private chBuffer As Byte()

    Public Sub DisposeCalcCRCForWV()
        If fistream Is Nothing Then Exit Sub
        fistream.Close()
        fistream.Dispose()
    End Sub

    Public Sub CalcCRCWavPack(ByVal inputWVFile As String)

        Temp_buffer = New Int32(SAMPLE_BUFFER_SIZE - 1) {}
        chBuffer = New Byte(4 * SAMPLE_BUFFER_SIZE - 1) {}
        Dim total_unpacked_samples As Long = 0

        Dim pWavePack As WavpackContext = New WavpackContext()

        Try
            ' Only a missing file is handled here, and other open failures propagate to the
            ' caller; the field keeps the stream so DisposeCalcCRCForWV can close it.
            fistream = New System.IO.FileStream(inputWVFile, IO.FileMode.Open, IO.FileAccess.Read)
            Dim stream As New System.IO.BufferedStream(fistream, 16384)
            Dim instreamWAW As New System.IO.BinaryReader(stream)
            pWavePack = WavPackUtils.WavpackOpenFileInput(instreamWAW)
        Catch ex As System.IO.FileNotFoundException
            CRChaveError = True
            CRCmsg &= "*** cannot open file!" & vbLf
            Exit Sub
        End Try

        Dim num_channels As Int32 = WavPackUtils.WavpackGetReducedChannels(pWavePack)
        Dim total_samples As Long = WavPackUtils.WavpackGetNumSamples(pWavePack)
        Dim bytes_per_sample As Int32 = WavPackUtils.WavpackGetBytesPerSample(pWavePack)

        Dim LastValue As Integer = -1
        Dim CalcProcent As Integer
        Dim samples_unpacked As Long
        Try
            Do
                ' Asks for whole frames: stereo gives 1024 / 2 = 512 frames filling all 1024
                ' values, and the return is a frame count.
                samples_unpacked = WavPackUtils.WavpackUnpackSamples(pWavePack, Temp_buffer, SAMPLE_BUFFER_SIZE / num_channels)

                total_unpacked_samples = total_unpacked_samples + samples_unpacked

                If (samples_unpacked > 0) Then
                    ' Turns frames into values so that format_samples and the CRC length cover
                    ' every channel, e.g. 512 stereo frames become 1024 values.
                    samples_unpacked = samples_unpacked * num_channels
                    chBuffer = format_samples(bytes_per_sample, Temp_buffer, samples_unpacked)
                End If
                ' The length is what format_samples filled, bytes_per_sample a value: 1024 16-bit
                ' values give 2048 bytes. The final pass reaches here with 0 samples, so sampleCRC
                ' gets a length of 0.
                Call mdlCalcCRC.sampleCRC(chBuffer, bytes_per_sample * samples_unpacked)

                ' Both counts are frames. An unknown length of -1 gives a negative percentage,
                ' which never beats LastValue, so the bar stays put.
                CalcProcent = (total_unpacked_samples / total_samples) * 100
                If CalcProcent > LastValue Then
                    vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegatePB, CalcProcent)
                    LastValue = CalcProcent
                End If

                If (0 = samples_unpacked) Then
                    Exit Do
                End If
            Loop

        Catch ex As Exception
            CRChaveError = True
            CRCmsg &= "*** cannot decode file: " & ex.Message & vbLf
        End Try

        ' -1 means the header gave no length, so the count comparison is skipped.
        If (WavPackUtils.WavpackGetNumSamples(pWavePack) <> -1) Then
            If (total_unpacked_samples <> WavPackUtils.WavpackGetNumSamples(pWavePack)) Then
                CRChaveError = True
                CRCmsg &= "*** incorrect number of samples!" & vbLf
            End If
        End If

        ' Errors the decoder counted are reported even when every block unpacked and the count
        ' matched.
        Dim num_errors As Int64 = WavPackUtils.WavpackGetNumErrors(pWavePack)

        If (num_errors > 0) Then
            CRChaveError = True
            CRCmsg &= "*** " & num_errors & " crc errors detected!" & vbLf
        End If

    End Sub
    ''' <summary>
    ''' Writes samcnt values from src as bps little-endian bytes each into a new buffer sized for a
    ''' full block, so only the first bps * samcnt bytes carry data; a bps outside 1 to 4 returns
    ''' all zeros. For bps 2, a value of -2 becomes the bytes FE FF.
    ''' </summary>
    Public Function format_samples(ByVal bps As Integer, ByVal src() As Int32, ByVal samcnt As Long) As Byte()
        Dim temp As Int32

        Dim dst_p As Int32 = 0
        Dim f32_p As Int32 = 0

        Dim dst(bps * SAMPLE_BUFFER_SIZE - 1) As Byte

        Select Case bps
            Case 1
                While (0 < samcnt)
                    samcnt -= 1
                    ' 8-bit values are offset by 128 to unsigned bytes: -128 gives 0 and 0 gives
                    ' 128. dst_p also serves as the source index, because both advance by one per
                    ' value.
                    dst(dst_p) = CByte(255 And (src(dst_p) + 128) And 255)
                    dst_p += 1
                End While
            Case 2
                While (0 < samcnt)
                    samcnt -= 1
                    temp = src(f32_p)
                    dst(dst_p) = CByte(255 And temp)
                    dst_p += 1
                    dst(dst_p) = CByte(255 And temp >> 8)
                    dst_p += 1
                    f32_p += 1
                End While
            Case 3
                While (0 < samcnt)
                    samcnt -= 1
                    temp = src(f32_p)
                    dst(dst_p) = CByte(255 And temp)
                    dst_p += 1
                    dst(dst_p) = CByte(255 And temp >> 8)
                    dst_p += 1
                    dst(dst_p) = CByte(255 And temp >> 16)
                    dst_p += 1
                    f32_p += 1
                End While
            Case 4
                While (0 < samcnt)
                    samcnt -= 1
                    temp = src(f32_p)
                    dst(dst_p) = CByte(255 And temp)
                    dst_p += 1
                    ' Uses an unsigned shift so the upper bytes of negative values come from the
                    ' value's own bits.
                    dst(dst_p) = CByte(255 And SupportClass.URShift(temp, 8))
                    dst_p += 1
                    dst(dst_p) = CByte(255 And SupportClass.URShift(temp, 16))
                    dst_p += 1
                    dst(dst_p) = CByte(255 And SupportClass.URShift(temp, 24))
                    dst_p += 1
                    f32_p += 1
                End While
        End Select
        Return dst
    End Function

End Module
