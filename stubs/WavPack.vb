' Stand-in for the managed WavPack decoder the program was written against: the members
' mdlWavPack calls, handing the decoding on to Debian's libwavpack1 ("wavpack", mapped to
' libwavpack.so.1 by the program's .config). The stream is read through libwavpack's reader
' callbacks.
Imports System.Runtime.InteropServices

Public Class WavpackContext
    Friend Handle As IntPtr = IntPtr.Zero
    Friend Stream As IO.Stream
    Friend Reader As IntPtr = IntPtr.Zero
    ' The callbacks are kept here so they live as long as libwavpack holds them.
    Friend Callbacks As WavPackUtils.StreamReader
End Class

Public Class SupportClass
    ''' <summary>
    ''' Unsigned right shift of a signed number: the sign bit moves down like any other bit.
    ''' </summary>
    Public Shared Function URShift(ByVal number As Integer, ByVal bits As Integer) As Integer
        Return CInt(CUInt(number And &H7FFFFFFF) >> bits Or If(number < 0, CUInt(1) << (31 - bits), 0UI))
    End Function
End Class

Public Class WavPackUtils
    Private Const Dll As String = "wavpack"

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function ReadBytes(ByVal id As IntPtr, ByVal data As IntPtr, ByVal bcount As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function GetPos(ByVal id As IntPtr) As UInteger
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function SetPosAbs(ByVal id As IntPtr, ByVal pos As UInteger) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function SetPosRel(ByVal id As IntPtr, ByVal delta As Integer, ByVal mode As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function PushBackByte(ByVal id As IntPtr, ByVal c As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function GetLength(ByVal id As IntPtr) As UInteger
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function CanSeek(ByVal id As IntPtr) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Friend Delegate Function WriteBytes(ByVal id As IntPtr, ByVal data As IntPtr, ByVal bcount As Integer) As Integer

    ''' <summary>
    ''' The functions of libwavpack's WavpackStreamReader, in its order.
    ''' </summary>
    Friend Structure StreamReader
        Public read_bytes As ReadBytes
        Public get_pos As GetPos
        Public set_pos_abs As SetPosAbs
        Public set_pos_rel As SetPosRel
        Public push_back_byte As PushBackByte
        Public get_length As GetLength
        Public can_seek As CanSeek
        Public write_bytes As WriteBytes
    End Structure

    <DllImport(Dll)> Private Shared Function WavpackOpenFileInputEx(ByVal reader As IntPtr, ByVal wv_id As IntPtr, ByVal wvc_id As IntPtr, ByVal [error] As Byte(), ByVal flags As Integer, ByVal norm_offset As Integer) As IntPtr
    End Function
    <DllImport(Dll, EntryPoint:="WavpackGetReducedChannels")> Private Shared Function NativeReducedChannels(ByVal wpc As IntPtr) As Integer
    End Function
    <DllImport(Dll, EntryPoint:="WavpackGetNumSamples")> Private Shared Function NativeNumSamples(ByVal wpc As IntPtr) As UInteger
    End Function
    <DllImport(Dll, EntryPoint:="WavpackGetBytesPerSample")> Private Shared Function NativeBytesPerSample(ByVal wpc As IntPtr) As Integer
    End Function
    <DllImport(Dll, EntryPoint:="WavpackUnpackSamples")> Private Shared Function NativeUnpackSamples(ByVal wpc As IntPtr, ByVal buffer As Integer(), ByVal samples As UInteger) As UInteger
    End Function
    <DllImport(Dll, EntryPoint:="WavpackGetNumErrors")> Private Shared Function NativeNumErrors(ByVal wpc As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Opens the WavPack stream the reader reads; a stream libwavpack does not accept gives an
    ''' empty context.
    ''' </summary>
    Public Shared Function WavpackOpenFileInput(ByVal reader As IO.BinaryReader) As WavpackContext
        Dim ctx As New WavpackContext()
        Dim s As IO.Stream = reader.BaseStream
        ctx.Stream = s
        Dim r As StreamReader
        r.read_bytes = Function(id, data, bcount)
                           Dim buf(Math.Max(bcount, 1) - 1) As Byte
                           Dim n As Integer = s.Read(buf, 0, bcount)
                           If n > 0 Then Marshal.Copy(buf, 0, data, n)
                           Return n
                       End Function
        r.get_pos = Function(id) CUInt(s.Position)
        r.set_pos_abs = Function(id, pos)
                            s.Position = pos
                            Return 0
                        End Function
        r.set_pos_rel = Function(id, delta, mode)
                            s.Seek(delta, CType(mode, IO.SeekOrigin))
                            Return 0
                        End Function
        r.push_back_byte = Function(id, c)
                               s.Position -= 1
                               Return c
                           End Function
        r.get_length = Function(id) CUInt(s.Length)
        r.can_seek = Function(id) 1
        r.write_bytes = Function(id, data, bcount) 0
        ctx.Callbacks = r
        ' The reader is a table of eight function pointers, written one by one.
        Dim pointers As [Delegate]() = {r.read_bytes, r.get_pos, r.set_pos_abs, r.set_pos_rel, r.push_back_byte, r.get_length, r.can_seek, r.write_bytes}
        ctx.Reader = Marshal.AllocHGlobal(IntPtr.Size * pointers.Length)
        For i As Integer = 0 To pointers.Length - 1
            Marshal.WriteIntPtr(ctx.Reader, i * IntPtr.Size, Marshal.GetFunctionPointerForDelegate(pointers(i)))
        Next
        Dim err(80) As Byte
        ' libwavpack needs a stream id that is not null; the callbacks do not use it.
        ctx.Handle = WavpackOpenFileInputEx(ctx.Reader, ctx.Reader, IntPtr.Zero, err, 0, 0)
        Return ctx
    End Function

    Public Shared Function WavpackGetReducedChannels(ByVal wpc As WavpackContext) As Integer
        If wpc.Handle = IntPtr.Zero Then Return 0
        Return NativeReducedChannels(wpc.Handle)
    End Function

    ''' <summary>
    ''' Samples per channel, or -1 when the file does not say.
    ''' </summary>
    Public Shared Function WavpackGetNumSamples(ByVal wpc As WavpackContext) As Long
        If wpc.Handle = IntPtr.Zero Then Return -1
        Dim n As UInteger = NativeNumSamples(wpc.Handle)
        If n = UInteger.MaxValue Then Return -1
        Return n
    End Function

    Public Shared Function WavpackGetBytesPerSample(ByVal wpc As WavpackContext) As Integer
        If wpc.Handle = IntPtr.Zero Then Return 0
        Return NativeBytesPerSample(wpc.Handle)
    End Function

    ''' <summary>
    ''' Unpacks up to samples samples per channel into buffer, channels interleaved; returns how
    ''' many per channel it unpacked, 0 at the end.
    ''' </summary>
    Public Shared Function WavpackUnpackSamples(ByVal wpc As WavpackContext, ByVal buffer As Integer(), ByVal samples As Long) As Long
        If wpc.Handle = IntPtr.Zero Then Return 0
        Return NativeUnpackSamples(wpc.Handle, buffer, CUInt(samples))
    End Function

    Public Shared Function WavpackGetNumErrors(ByVal wpc As WavpackContext) As Long
        If wpc.Handle = IntPtr.Zero Then Return 0
        Return NativeNumErrors(wpc.Handle)
    End Function
End Class
