Imports System.IO
Imports System.Runtime.InteropServices

Namespace Flac
''' <summary>
''' Wraps one libFLAC stream decoder for one file. Decoded frames reach FWrite, which reduces them
''' to 16-bit interleaved bytes for sampleCRC and reports progress.
''' </summary>
Class FlacReader
    Implements IDisposable
#Region "class FlacReader"
#Region "DllImports"
    Const Dll As String = "LibFlac"
#End Region
#Region "Constructors"
    Const FlacMaxChannels As Integer = 8

    ' libFLAC context variables
    Dim context As IntPtr
    Dim stream As System.IO.Stream
    Dim reader As BinaryReader

    ' Input data information
    Dim inputBitDepth As Integer
    Dim inputChannels As Integer
    Dim inputSampleRate As Integer
    Dim samples As Integer()
    Dim samplesChannel As Single()
    Dim processedSamples As Long = 0
    ''' <summary>
    ''' totalSamples stays -1 until the first decoded frame, when it is read from the decoder once.
    ''' </summary>
    Dim totalSamples As Long = -1
    ''' <summary>
    ''' Starting at -1 makes the first frame report its percent, even when that is 0.
    ''' </summary>
    Dim LastValue As Integer = -1

    ''' <summary>
    ''' The delegates are held in fields so the garbage collector keeps them alive while libFLAC
    ''' holds pointers to them. Passing them to init_file alone would let them be collected
    ''' mid-decode.
    ''' </summary>
    Dim write As WriteCallback
    Dim metadata As MetadataCallback
    Dim err As ErrorCallback

    ''' <summary>
    ''' Initializes flac decoder instance and opens input file.
    ''' </summary>
    ''' <param name="input">The input file to open.</param>
    Public Sub New(ByVal input As String)
        stream = System.IO.File.OpenRead(input)
        reader = New BinaryReader(stream)

        context = FLAC__stream_decoder_new()
        If context = IntPtr.Zero Then
        End If

        write = New WriteCallback(AddressOf FWrite)
        metadata = New MetadataCallback(AddressOf FMetadata)
        err = New ErrorCallback(AddressOf FError)
        ' Initialize decoder.
        Dim status As Integer = FLAC__stream_decoder_init_file(context, input, write, _
         metadata, err, IntPtr.Zero)
        If status <> 0 Then
            mdlCalcCRC.CRChaveError = True
            mdlCalcCRC.CRCmsg &= String.Format("*** FLAC: cannot open file: {0}!", status) & vbLf
        End If
    End Sub

    ' FLAC DLL imports
#End Region
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_new")> _
    Private Shared Function FLAC__stream_decoder_new() As IntPtr
    End Function
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_finish")> _
    Private Shared Function FLAC__stream_decoder_finish(ByVal context As IntPtr) As Boolean
    End Function
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_delete")> _
    Private Shared Sub FLAC__stream_decoder_delete(ByVal context As IntPtr)
    End Sub
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_init_file")> _
    Private Shared Function FLAC__stream_decoder_init_file(ByVal context As IntPtr, ByVal filename As String, ByVal write As WriteCallback, ByVal metadata As MetadataCallback, ByVal [error] As ErrorCallback, ByVal userData As IntPtr) As Integer
    End Function

    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_process_single")> _
    Private Shared Function FLAC__stream_decoder_process_single(ByVal context As IntPtr) As Boolean
    End Function

    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_process_until_end_of_stream")> _
    Private Shared Function FLAC__stream_decoder_process_until_end_of_stream(ByVal context As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Long matches the native 64-bit per-channel sample count.
    ''' </summary>
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_get_total_samples")> _
    Private Shared Function FLAC__stream_decoder_get_total_samples(ByVal context As IntPtr) As Long
    End Function

    ''' <summary>
    ''' DecoderState values arrive as native integers, so the members must stay in the native order.
    ''' </summary>
    <DllImport(Dll, EntryPoint:="FLAC__stream_decoder_get_state")> _
    Private Shared Function FLAC__stream_decoder_get_state(ByVal context As IntPtr) As DecoderState
    End Function
    ' FLAC context states

    Enum DecoderState
        ''' <summary>The decoder is ready to search for metadata.
        ''' </summary>
        SEARCH_FOR_METADATA
        ''' <summary>The decoder is ready to or is in the process of reading metadata.
        ''' </summary>
        READ_METADATA
        ''' <summary>The decoder is ready to or is in the process of searching for the
        ''' frame sync code.
        ''' </summary>
        SEARCH_FOR_FRAME_SYNC
        ''' <summary>The decoder is ready to or is in the process of reading a frame.
        ''' </summary>
        READ_FRAME
        ''' <summary>The decoder has reached the end of the stream.
        ''' </summary>
        END_OF_STREAM
        ''' <summary>An error occurred in the underlying Ogg layer.
        ''' </summary>
        OGG_ERROR
        ''' <summary>An error occurred while seeking. The decoder must be flushed or
        ''' reset before decoding can continue.
        ''' </summary>
        SEEK_ERROR
        ''' <summary>The decoder was aborted by the read callback.
        ''' </summary>
        ABORTED
        ''' <summary>An error occurred allocating memory. The decoder is in an invalid
        ''' state and can no longer be used.
        ''' </summary>
        MEMORY_ALLOCATION_ERROR
        ''' <summary>The decoder is in the uninitialized state; one of the
        ''' FLAC__stream_decoder_init_*() functions must be called before samples
        ''' can be processed.
        ''' </summary>
        UNINITIALIZED
    End Enum
    ' FLAC callbacks
    Private Enum DecodeError
        ''' <summary>An error in the stream caused the decoder to lose synchronization.
        ''' </summary>
        LostSync
        ''' <summary>The decoder encountered a corrupted frame header.
        ''' </summary>
        BadHeader
        ''' <summary>The frame's data did not match the CRC in the footer.
        ''' </summary>
        FrameCrcMismatch
        ''' <summary>The decoder encountered reserved fields in use in the stream.
        ''' </summary>
        UnparsableStream
    End Enum

    ' Write callback, gets called when data is decoded
    Private Function FWrite(ByVal context As IntPtr, ByVal frame As IntPtr, _
     ByVal buffer As IntPtr, ByVal userData As IntPtr) As Boolean

        ' Retrieve block size, samples per channel and total samples

        Dim frameData As Object = Marshal.PtrToStructure(frame, GetType(FlacFrame))

        Dim currentFrame As FlacFrame = If(frameData IsNot Nothing, _
        DirectCast(frameData, FlacFrame), Nothing)

        ' Block size can differ between frames, so the buffers below are sized from each frame's
        ' header.
        Dim blockSize As Integer = currentFrame.Header.BlockSize

        inputBitDepth = currentFrame.Header.BitsPerSample

        inputChannels = currentFrame.Header.Channels

        inputSampleRate = currentFrame.Header.SampleRate
        If totalSamples < 0 Then
            totalSamples = FLAC__stream_decoder_get_total_samples(context)
        End If

        ' Reallocate intermediate sample buffer if needed
        If samples Is Nothing OrElse samples.Length < blockSize * inputChannels Then
            samples = New Integer(blockSize * inputChannels - 1) {}
        End If

        If samplesChannel Is Nothing OrElse samplesChannel.Length < inputChannels Then
            samplesChannel = New Single(inputChannels - 1) {}
        End If

        ' Obtain PCM samples (variable sample size)
        Dim i As Integer

        For i = 0 To inputChannels - 1
            ' buffer points to a native array of per-channel pointers, read IntPtr.Size apart.
            Dim ptrChannel As IntPtr = Marshal.ReadIntPtr(buffer, i * IntPtr.Size)
            Marshal.Copy(ptrChannel, samples, i * blockSize, blockSize)
        Next

        ' Two bytes per sample: blockSize 4096 in stereo gives 16,384 bytes. Only the low 16 bits
        ' of each sample are kept, whatever inputBitDepth is.
        Dim chBuffer As Byte() = New Byte(2 * blockSize * inputChannels - 1) {}
        ' Fill library output buffer with pcm samples (variable sample size)
        Dim p_chBuffer As Integer = 0
        Dim sample As Integer
        ' Output is interleaved by sample index with the channels in order, as in a WAV data
        ' chunk.
        For j As Integer = 0 To blockSize - 1

            For ch As Integer = 0 To inputChannels - 1
                sample = Me.samples(j + (ch * blockSize))

                chBuffer(p_chBuffer) = CByte(sample And 255)
                chBuffer(p_chBuffer + 1) = CByte(sample >> 8 And 255)
                p_chBuffer = p_chBuffer + 2
            Next

        Next

        ' Counts 4-byte units: 16,384 bytes give 4096. In stereo this equals blockSize, and 4 *
        ' samplecount is the byte length passed on.
        Dim samplecount As UInteger = CUInt((2 * blockSize * inputChannels / 4))

        Call mdlCalcCRC.sampleCRC(chBuffer, 4 * samplecount)

        ' In stereo, processedSamples and totalSamples are both per-channel counts, so their ratio
        ' is the fraction done.
        processedSamples += samplecount

        ' A stream that leaves its length unset (0) reports no progress.
        Dim CalcProcent As Integer = If(totalSamples > 0, (processedSamples / totalSamples) * 100, 0)
        If CalcProcent > LastValue Then
            vars.pFrmCRCCalculator.Invoke(vars.pFrmCRCCalculator.myDelegatePB, CalcProcent)

            LastValue = CalcProcent
        End If

        Return False
    End Function

    Private Sub FMetadata(ByVal context As IntPtr, ByVal metadata__1 As IntPtr, _
     ByVal userData As IntPtr)
    End Sub

    ''' <summary>
    ''' status arrives as the native integer code, so the DecodeError members must keep their order.
    ''' Any reported decode error throws on the decoding thread.
    ''' </summary>
    Private Sub FError(ByVal context As IntPtr, ByVal status As DecodeError, _
     ByVal userData As IntPtr)
        ' Failed to decode
        Throw New ApplicationException(String.Format("FLAC: Could not decode frame: {0}!", _
         status))
    End Sub

    Private Sub Check(ByVal result As Boolean, ByVal operation As String)
        If Not result Then
            Dim state As DecoderState = FLAC__stream_decoder_get_state(context)
            ' The run is marked failed, so a CRC of partial data is not shown as the file's.
            mdlCalcCRC.CRChaveError = True
            mdlCalcCRC.CRCmsg &= String.Format("*** FLAC: {0} failed: {1}!", operation, state) & vbLf
        End If
    End Sub
    ''' <summary>
    ''' Decodes the file.
    ''' </summary>
    Public Sub Process()
        ' Decoding runs synchronously: every FWrite call happens on this thread before
        ' process_until_end_of_stream returns.
        Dim done As Boolean = FLAC__stream_decoder_process_until_end_of_stream(context)
        Check(done, "process until eof")
    End Sub

    ''' <summary>
    ''' Releases all resources used by the <see cref="T:CUE_Corrector.Flac.FlacReader" />.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' finish is called before delete, and context is then zeroed, so a second Dispose or Close
        ' does nothing.
        If context <> IntPtr.Zero Then
            ' Finalize the output file
            Check(FLAC__stream_decoder_finish(context), "finalize stream decoder")
            ' Dispose of the instance
            ' libFLAC's delete returns nothing, so there is no result to check.
            FLAC__stream_decoder_delete(context)
            context = IntPtr.Zero
            ' The managed reader and stream are closed only when a decoder context exists.
            reader.Close()
            stream.Close()
        End If
    End Sub
    ''' <summary>
    ''' Closes and disposes of this instance.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub
#End Region

#Region "structs"
    ' Delegates
    ' libFLAC reads the write callback's status: FWrite's False is 0, "continue".
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function WriteCallback(ByVal context As IntPtr, ByVal frame As IntPtr, _
     ByVal buffer As IntPtr, ByVal userData As IntPtr) As Boolean
    ''' <summary>
    ''' The callbacks use Cdecl to match libFLAC's C calling convention, and their parameter lists
    ''' must match the native callbacks.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Sub MetadataCallback(ByVal context As IntPtr, ByVal metadata As IntPtr, _
     ByVal userData As IntPtr)
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Sub ErrorCallback(ByVal context As IntPtr, ByVal status As _
     DecodeError, ByVal userData As IntPtr)
    Private Enum SubframeType
        Constant
        Verbatim
        [Fixed]
        LPC
    End Enum
    Private Enum FrameNumberType
        Frame
        Sample
    End Enum
    ''' <summary>
    ''' These structures are filled by PtrToStructure from native memory, so field order and sizes
    ''' must mirror libFLAC's frame layout.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FrameHeader
        Public BlockSize As Integer
        Public SampleRate As Integer
        Public Channels As Integer
        Public ChannelAssignment As Integer
        Public BitsPerSample As Integer
        Public NumberType As FrameNumberType
        Public FrameOrSampleNumber As Long
        Public Crc As Byte
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FrameFooter
        Public Crc As UShort
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FlacSubFrame
        Public Type As SubframeType
        Public Data As IntPtr
        Public WastedBits As Integer
    End Structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FlacFrame
        Public Header As FrameHeader

        ''' <summary>
        ''' SizeConst fixes eight subframes inline. FlacMaxChannels must equal the native channel
        ''' limit for Footer to land at the right offset.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=FlacMaxChannels)> _
        Public Subframes As FlacSubFrame()
        Public Footer As FrameFooter
    End Structure
#End Region
End Class
End Namespace
