''' <summary>
''' Reads a PCM WAV file whose header fields sit at fixed offsets, checking them through
''' CheckRIFFHeader and CheckDWORD. The data chunk is then fed in blocks of up to 1024 four-byte
''' frames to mdlCalcCRC.sampleCRC while progress is reported. Messages build up in msg and replace
''' CRCmsg on success or failure. The stream lives in field f so DisposeCalcCRCForWAV can close it.
''' </summary>
Module mdlWave

    Private msg As String

    ''' <summary>
    ''' Reads four bytes at nOffset as an integer in the machine's byte order. On a mismatch it
    ''' appends szMessage to msg and returns False.
    ''' </summary>
    Private Function CheckDWORD(ByRef f As System.IO.FileStream, ByVal nOffset As UInteger, ByVal nProperValue As UInteger, ByVal szMessage As String) As Boolean
        Dim nValue As UInteger
        Dim nByte() As Byte = New Byte(4) {}

        f.Seek(nOffset, System.IO.SeekOrigin.Begin)
        f.Read(nByte, 0, 4)

        nValue = BitConverter.ToInt32(nByte, 0)

        If nValue <> nProperValue Then
            msg &= szMessage & vbLf
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks stop at the first mismatch, so only one message is added. The result is the data
    ''' length read at offset 40, or 0 on failure; a real length of 0 looks the same to the caller.
    ''' </summary>
    Private Function CheckRIFFHeader(ByRef f As System.IO.FileStream) As UInteger
        If Not CheckDWORD(f, 0, &H46464952, "*** non-RIFF format!") Then Return 0
        If Not CheckDWORD(f, 8, &H45564157, "*** non-WAVE format!") Then Return 0
        If Not CheckDWORD(f, 12, &H20746D66, "*** cannot find format chunk!") Then Return 0
        If Not CheckDWORD(f, 16, 16, "*** invalid format chunk size!") Then Return 0
        If Not CheckDWORD(f, 20, &H20001, "*** invalid audio format!") Then Return 0
        If Not CheckDWORD(f, 36, &H61746164, "*** cannot find data chunk!") Then Return 0

        Dim nValue As UInteger
        Dim nByte() As Byte = New Byte(4) {}

        f.Seek(40, System.IO.SeekOrigin.Begin)
        f.Read(nByte, 0, 4)

        nValue = BitConverter.ToInt32(nByte, 0)

        Return nValue
    End Function

#Region "WAV"
    Private SAMPLE_BUFFER_SIZE As Integer = 1024
    Private f As System.IO.FileStream
    Public Sub DisposeCalcCRCForWAV()
        If f Is Nothing Then Exit Sub
        f.Close()
        f.Dispose()
    End Sub
    Public Sub CalcCRCForWAV(ByVal sFileName As String)
        Dim nActualBytesRead As UInteger
        Dim pBuffer() As Byte
        Dim nWAVdataLength As UInteger
        Dim nSamplesCount As UInteger
        Dim nSamplesProcessed As UInteger
        Dim LastValue As Integer = -1
        Dim CalcProcent As Integer

        msg = ""

        If Not System.IO.File.Exists(sFileName) Then
            CRChaveError = True
            CRCmsg &= "*** cannot open file!" & vbLf
            Exit Sub
        End If

        f = New System.IO.FileStream(sFileName, IO.FileMode.Open, IO.FileAccess.Read)

        msg &= "file opened ok" & vbLf


        nWAVdataLength = CheckRIFFHeader(f)

        If nWAVdataLength = 0 Then
            CRChaveError = True
            ' Replaces CRCmsg rather than appending to it.
            CRCmsg = msg

            DisposeCalcCRCForWAV()
            Exit Sub
        Else
            msg &= "RIFF header checked ok" & vbLf
        End If

        ReDim pBuffer(4 * SAMPLE_BUFFER_SIZE - 1)

        ' Every four bytes count as one frame, and 1 to 3 leftover bytes are ignored: 10 bytes
        ' give 2 frames. A length under 4 gives 0 frames and skips the loop.
        nSamplesCount = (nWAVdataLength >> 2)

        nSamplesProcessed = 0

        While (nSamplesProcessed < nSamplesCount)
            ' Holds a frame count capped at 1024, so each read asks for at most 4096 bytes.
            nActualBytesRead = nSamplesCount - nSamplesProcessed
            If nActualBytesRead > SAMPLE_BUFFER_SIZE Then nActualBytesRead = SAMPLE_BUFFER_SIZE

            ' A short read means the file ends before the length the header gave.
            If f.Read(pBuffer, 0, 4 * nActualBytesRead) <> 4 * nActualBytesRead Then
                msg &= "*** cannot read from input file!" & vbLf

                DisposeCalcCRCForWAV()

                msg &= "file closed ok" & vbLf

                CRChaveError = True
                CRCmsg = msg
                Exit Sub
            End If

            nSamplesProcessed += nActualBytesRead

            Call mdlCalcCRC.sampleCRC(pBuffer, 4 * nActualBytesRead)

            CalcProcent = (nSamplesProcessed / nSamplesCount) * 100
            If CalcProcent > LastValue Then
                vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegatePB, CalcProcent)
                LastValue = CalcProcent
            End If
        End While

        DisposeCalcCRCForWAV()

        msg &= "file closed ok" & vbLf

        ' A finished run clears any error flag set earlier.
        CRChaveError = False
        CRCmsg = msg
    End Sub
#End Region

End Module
