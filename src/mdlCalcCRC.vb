''' <summary>
''' The checksums of decoded 16-bit stereo audio, fed buffer by buffer through sampleCRC: the
''' CRC32 of all samples (a rip log's copy CRC), the CRC32 without null samples, and the
''' AccurateRip CRC v1 of the file taken as one track.
''' </summary>
Module mdlCalcCRC
    ''' <summary>
    ''' Decoder messages; a decoder sets CRChaveError when it could not read the file.
    ''' </summary>
    Public CRCmsg As String = ""
    Public CRChaveError As Boolean = False

    Private crcTable As UInteger() = MakeTable()
    Private crcAll As UInteger
    Private crcNoNull As UInteger
    Private arCRC As UInteger
    Private arPos As UInteger

    Private Function MakeTable() As UInteger()
        Dim t(255) As UInteger
        For i As UInteger = 0 To 255
            Dim c As UInteger = i
            For j As Integer = 1 To 8
                If (c And 1UI) <> 0 Then c = (c >> 1) Xor &HEDB88320UI Else c = c >> 1
            Next
            t(i) = c
        Next
        Return t
    End Function

    Public Sub InitCRC()
        crcAll = &HFFFFFFFFUI
        crcNoNull = &HFFFFFFFFUI
        arCRC = 0
        arPos = 1
        CRCmsg = ""
        CRChaveError = False
    End Sub

    Private Function Update(ByVal crc As UInteger, ByVal b As Byte) As UInteger
        Return crcTable((crc Xor b) And &HFFUI) Xor (crc >> 8)
    End Function

    ''' <summary>
    ''' Adds len bytes of buffer: 4 bytes a sample, left and right 16-bit little-endian. A null
    ''' sample is a 16-bit value of zero, left out of the second CRC.
    ''' </summary>
    Public Sub sampleCRC(ByVal buffer As Byte(), ByVal len As Long)
        Dim i As Integer = 0
        While i + 3 < len
            For k As Integer = 0 To 3
                crcAll = Update(crcAll, buffer(i + k))
            Next
            For k As Integer = 0 To 2 Step 2
                If buffer(i + k) <> 0 OrElse buffer(i + k + 1) <> 0 Then
                    crcNoNull = Update(Update(crcNoNull, buffer(i + k)), buffer(i + k + 1))
                End If
            Next
            arCRC = CUInt((CULng(arCRC) + CULng(BitConverter.ToUInt32(buffer, i)) * arPos) And &HFFFFFFFFUL)
            arPos += 1UI
            i += 4
        End While
    End Sub

    ''' <summary>
    ''' The decoder's messages followed by the three checksums.
    ''' </summary>
    Public Function msgCRC() As String
        If CRChaveError Then Return CRCmsg
        Return CRCmsg & String.Format("CRC32: {0:X8}{3}CRC32 without null samples: {1:X8}{3}AccurateRip CRC v1: {2:X8}", _
            Not crcAll, Not crcNoNull, arCRC, vbNewLine)
    End Function
End Module
