''' <summary>
''' The audio formats the CRC calculation can decode, told apart by the file's extension.
''' </summary>
Module mdlAudioTypes
    Public Enum eAudioFormat
        unknown
        wav
        flac
        APEv2
        wavpack
    End Enum

    Public Function GetTagTypeByFileName(ByVal FileName As String) As eAudioFormat
        Select Case IO.Path.GetExtension(FileName).ToLower
            Case ".wav" : Return eAudioFormat.wav
            Case ".flac" : Return eAudioFormat.flac
            Case ".ape" : Return eAudioFormat.APEv2
            Case ".wv" : Return eAudioFormat.wavpack
            Case Else : Return eAudioFormat.unknown
        End Select
    End Function
End Module
