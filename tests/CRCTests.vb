''' <summary>
''' Checks the CRC calculator window, the hash window and the AccurateRip summary against checksums
''' computed independently in this class. Samples builds one fixed second of stereo PCM. MakeAudio
''' writes that second as WAV, FLAC and WavPack next to a CUE over the three. Crc32 and ArCrc turn
''' the same bytes into the hex strings the windows must print. CalculatorText drives
''' frmCRCCalculator: its handler is registered with OnDialog before ShowCRC is called, waits
''' through WhenDone for "Time elapsed", copies the text and closes the window. The decoder test
''' then feeds broken, missing and misnamed files through that same path.
''' </summary>
Public Class CRCTests
    ''' <summary>
    ''' One second of 16-bit stereo: a rising pattern with every tenth sample frame silent.
    ''' </summary>
    Private Shared Function Samples() As Byte()
        ' 176400 bytes: 44100 frames of four bytes each, a left then a right 16-bit sample in the
        ' byte order BitConverter gives on this machine; frames the loop skips stay zero.
        Dim data(44100 * 4 - 1) As Byte
        For i As Integer = 0 To 44099
            ' Every frame whose index is a multiple of ten (0, 10, 20, ...) stays four zero bytes,
            ' which gives the "without null samples" CRC something to leave out.
            If i Mod 10 = 0 Then Continue For
            ' Frame 1 gives left = 37 - 15000 = -14963 and right = 53 - 10000 = -9947; the Mod
            ' keeps both values inside the Short range.
            Dim left As Short = CShort((i * 37) Mod 30000 - 15000)
            Dim right As Short = CShort((i * 53) Mod 20000 - 10000)
            BitConverter.GetBytes(left).CopyTo(data, i * 4)
            BitConverter.GetBytes(right).CopyTo(data, i * 4 + 2)
        Next
        Return data
    End Function

    ''' <summary>
    ''' CRC-32 bit by bit, apart from the program's table, over the bytes the keep function lets
    ''' through two at a time.
    ''' </summary>
    Private Shared Function Crc32(ByVal data As Byte(), ByVal keep As Func(Of Integer, Boolean)) As String
        Dim crc As UInteger = &HFFFFFFFFUI
        ' Steps one 16-bit sample at a time, so keep is asked about each sample's first byte index
        ' and decides for both bytes; data's length must be even, since i + 1 is read unchecked.
        For i As Integer = 0 To data.Length - 1 Step 2
            If Not keep(i) Then Continue For
            For k As Integer = i To i + 1
                crc = crc Xor data(k)
                For b As Integer = 1 To 8
                    ' Reflected CRC-32 with the standard polynomial, one bit per step, so eight
                    ' steps fold in one byte.
                    crc = If((crc And 1UI) = 1UI, (crc >> 1) Xor &HEDB88320UI, crc >> 1)
                Next
            Next
        Next
        ' Final inversion, then eight uppercase hex digits, the form the calculator window prints.
        Return (Not crc).ToString("X8")
    End Function

    ''' <summary>
    ''' Adds each 32-bit word (one stereo frame) times its 1-based position and cuts the sum to 32
    ''' bits after every addition. Frame 0 adds 0 because it is silent, and frame 1 adds twice its
    ''' word. Working in ULong keeps the product, under 2^48, from overflowing before the mask.
    ''' </summary>
    Private Shared Function ArCrc(ByVal data As Byte()) As String
        Dim sum As ULong = 0
        For i As Integer = 0 To data.Length - 4 Step 4
            sum = (sum + CULng(BitConverter.ToUInt32(data, i)) * CULng(i \ 4 + 1)) And &HFFFFFFFFUL
        Next
        Return sum.ToString("X8")
    End Function

    ''' <summary>
    ''' The same audio as wav, flac and wv in a folder, with a CUE over the three files.
    ''' </summary>
    Private Shared Function MakeAudio() As String
        Dim folder As String = NewFolder()
        Dim wav As String = WriteWav(folder, "a.wav", Samples())
        ' flac is told to overwrite (-f) and stay silent (-s); wavpack's -y answers yes to
        ' overwriting.
        CoverAndTagsTests.Run("flac", "-s -f -o """ & Path.Combine(folder, "b.flac") & """ """ & wav & """")
        CoverAndTagsTests.Run("wavpack", "-q -y """ & wav & """ -o """ & Path.Combine(folder, "c.wv") & """")
        ' Three FILE entries with one track each, so the sheet describes a per-track rip whose
        ' three tracks hold identical audio.
        WriteText(folder, "abc.cue", "FILE ""a.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
            "FILE ""b.flac"" WAVE" & vbLf & "  TRACK 02 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
            "FILE ""c.wv"" WAVE" & vbLf & "  TRACK 03 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf)
        Return folder
    End Function

    Private Function CalculatorText(ByVal fileName As String) As String
        Dim text As String = ""
        ' The handler is in place before ShowCRC opens the window; the closure writes text, which
        ' stays empty if the condition never holds.
        OnDialog(Of frmCRCCalculator)(Sub(d)
                                          WhenDone(Function() d.rtbInfo.Text.Contains("Time elapsed"), Sub()
                                                                                                           text = d.rtbInfo.Text
                                                                                                           d.bOK.PerformClick()
                                                                                                       End Sub)
                                      End Sub)
        MainForm().ShowCRC(fileName)
        Return text
    End Function

    <Fact>
    Sub CRC_IsTheSameAndRightForWavFlacAndWavPack()
        Dim folder As String = MakeAudio()
        Dim data As Byte() = Samples()
        ' The three lines must appear in this order. "Without null samples" drops every 16-bit
        ' sample whose two bytes are both zero, and the window's CRLF output is turned into LF
        ' before comparing.
        Dim expected As String = "CRC32: " & Crc32(data, Function(i) True) & vbLf & _
            "CRC32 without null samples: " & Crc32(data, Function(i) data(i) <> 0 OrElse data(i + 1) <> 0) & vbLf & _
            "AccurateRip CRC v1: " & ArCrc(data)
        ' A FLAC stream whose STREAMINFO leaves the sample count unset (0) decodes all the same.
        Dim flac As Byte() = File.ReadAllBytes(Path.Combine(folder, "b.flac"))
        ' In STREAMINFO the 36-bit total sample count starts in the low four bits of byte 21 and
        ' runs through byte 25. Before it come the 4-byte marker, the 4-byte block header, 10
        ' bytes of block and frame sizes, and 28 bits of rate, channels and bit depth. Clearing
        ' those bits sets the count to 0.
        flac(21) = flac(21) And CByte(&HF0)
        Array.Clear(flac, 22, 4)
        File.WriteAllBytes(Path.Combine(folder, "d.flac"), flac)
        For Each name As String In {"a.wav", "b.flac", "c.wv", "d.flac"}
            Assert.Contains(expected, CalculatorText(Path.Combine(folder, name)).Replace(vbCrLf, vbLf))
        Next
        ' Mono WavPack: every byte of the decoded samples counts, no more.
        File.WriteAllBytes(Path.Combine(folder, "mono.raw"), data)
        ' The same bytes as raw 16-bit mono at 44100 Hz decode to exactly data, so the CRC32 must
        ' equal the stereo one; only that line is checked.
        CoverAndTagsTests.Run("wavpack", "-q -y --raw-pcm=44100,16,1 """ & Path.Combine(folder, "mono.raw") & """ -o """ & Path.Combine(folder, "mono.wv") & """")
        Assert.Contains("CRC32: " & Crc32(data, Function(i) True) & vbLf, CalculatorText(Path.Combine(folder, "mono.wv")).Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Sub Decoders_ReportWhatTheyCouldNotRead()
        Dim folder As String = NewFolder()
        Dim truncated As String = WriteWav(folder, "short.wav", New Byte(39) {})
        Dim bytes As Byte() = File.ReadAllBytes(truncated)
        ' Stores 4000 at offset 40, far more than the 40 sample bytes handed to WriteWav, so
        ' reading runs out of data.
        BitConverter.GetBytes(4000).CopyTo(bytes, 40)
        File.WriteAllBytes(truncated, bytes)
        Assert.Contains("*** cannot read from input file!", CalculatorText(truncated))
        ' Starts with RIFF but carries no WAVE form type, so the format check must reject it.
        File.WriteAllText(Path.Combine(folder, "text.wav"), "RIFF but not a wave file at all, just words")
        Assert.Contains("*** non-WAVE format!", CalculatorText(Path.Combine(folder, "text.wav")))
        Assert.Contains("*** cannot open file!", CalculatorText(Path.Combine(folder, "none.wv")))
        ' A FLAC file that is missing, cut short or damaged gives its error and no CRC.
        Dim flac As Byte() = File.ReadAllBytes(Path.Combine(MakeAudio(), "b.flac"))
        ' short.flac is the first half, copied by Take before the loop below changes the array.
        File.WriteAllBytes(Path.Combine(folder, "short.flac"), flac.Take(flac.Length \ 2).ToArray())
        ' XORs the 100 bytes from the middle with 0x5A, leaving the start of the file untouched.
        For i As Integer = flac.Length \ 2 To flac.Length \ 2 + 99
            flac(i) = CByte(flac(i) Xor &H5A)
        Next
        File.WriteAllBytes(Path.Combine(folder, "bad.flac"), flac)
        ' none.flac is never written; all three files must give an error marker and no CRC32 line.
        For Each name As String In {"none.flac", "short.flac", "bad.flac"}
            Dim text As String = CalculatorText(Path.Combine(folder, name))
            Assert.Contains("***", text)
            Assert.DoesNotContain("CRC32", text)
        Next
        ' No APE encoder is served here: FLAC data under an .ape name still takes mdlAPE's path,
        ' which hands the file to ffmpeg.
        Dim audio As String = MakeAudio()
        File.Copy(Path.Combine(audio, "b.flac"), Path.Combine(audio, "d.ape"))
        ' Only the presence of the CRC32 line is checked here.
        Assert.Contains("CRC32: " & Crc32(Samples(), Function(i) True), CalculatorText(Path.Combine(audio, "d.ape")))
    End Sub

    <Fact>
    Sub Hash_GivesCRC32MD5AndSHA1OfAFile()
        Dim fileName As String = WriteText(NewFolder(), "abc.txt", "")
        ' WriteText only creates the file; the widely used test sentence replaces its content, and
        ' the three strings asserted below are that sentence's standard CRC32, MD5 and SHA-1.
        File.WriteAllText(fileName, "The quick brown fox jumps over the lazy dog")
        Dim result As String() = Nothing
        OnDialog(Of frmHASH)(Sub(d)
                                 ' All three boxes are read once SHA1 is filled, so the test rests
                                 ' on CRC32 and MD5 being filled no later.
                                 WhenDone(Function() d.tbSHA1.Text <> "", Sub()
                                                                              result = {d.tbCRC32.Text, d.tbMD5.Text, d.tbSHA1.Text}
                                                                              d.bOK.PerformClick()
                                                                          End Sub)
                             End Sub)
        MainForm().ShowHash(fileName)
        Assert.Equal({"414FA339", "9E107D9D372BB6826BD81D3542A419D6", "2FD4E1C67A2D28FCED849EE1BB76E7391B93EB12"}, result)

        ' A file that cannot be read is reported, and the program goes on.
        Dim status As String = ""
        OnDialog(Of frmHASH)(Sub(d)
                                 WhenDone(Function() d.tsslStatus.Text.StartsWith("Error"), Sub()
                                                                                              status = d.tsslStatus.Text
                                                                                              d.bOK.PerformClick()
                                                                                          End Sub)
                             End Sub)
        ' The error status must name the file that could not be read.
        MainForm().ShowHash(fileName & ".missing")
        Assert.Contains("abc.txt.missing", status)

        ' The CRC32 of a stream of 2 GB or more.
        Using d As New frmHASH
            ' Reading Handle creates the window handle; the delegate and vars.frmH are set up
            ' first, so GetCrc32 has this form in place while it runs.
            Dim handle As IntPtr = d.Handle
            d.myDelegate1 = AddressOf d.ShowCRC1
            vars.frmH = d
            ' Length claims 3 GB while only the sentence's 43 bytes can be read. The CRC must
            ' match the real bytes, so the claimed length must not drive how much is read.
            Dim large As Stream = New LargeStream(File.ReadAllBytes(fileName))
            Assert.Equal(&H414FA339, New mCRC32().GetCrc32(large))
        End Using
    End Sub

    ''' <summary>
    ''' A few bytes that give their length as 3 GB.
    ''' </summary>
    Private Class LargeStream
        Inherits MemoryStream
        Public Sub New(ByVal data As Byte())
            MyBase.New(data)
        End Sub
        Public Overrides ReadOnly Property Length As Long
            Get
                ' 3 << 30 = 3,221,225,472, which is beyond Int32.MaxValue, so Integer arithmetic
                ' on this length would overflow.
                Return 3L << 30
            End Get
        End Property
    End Class

    <Fact>
    Sub AccurateRip_SummarisesEveryTrackFile()
        Dim folder As String = MakeAudio()
        Dim f As frmMain = MainForm()
        f.OpenCUE(Path.Combine(folder, "abc.cue"))
        Dim summary As String = ""
        ' No WhenDone here: the summary is read as soon as the handler runs, so the test rests on
        ' it being complete by then.
        OnDialog(Of frmAR)(Sub(d)
                               summary = d.tbARResume.Text
                               d.bOK.PerformClick()
                           End Sub)
        f.tsmiAccurateRip.PerformClick()
        Dim ar As String = "AccurateRip CRC v1: " & ArCrc(Samples())
        ' Each file name must start a line, in CUE order, with the same v1 CRC somewhere after it.
        ' (.|\r\n)* spans lines because . skips \n, and the CRC text holds no regex
        ' metacharacters, so it matches literally.
        Assert.Matches("^a\.wav\r\n(.|\r\n)*" & ar & "(.|\r\n)*b\.flac\r\n(.|\r\n)*" & ar & "(.|\r\n)*c\.wv\r\n(.|\r\n)*" & ar, summary)
    End Sub
End Class
