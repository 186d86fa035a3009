' Computes CRC-32 over a whole stream with a 256-entry table built in the constructor, reading
' 8192 bytes at a time and reporting a percentage through frmH.Invoke, so frmH must be set first.
Imports System.IO

Public Class mCRC32
   Private crc32Table As Integer()
   Private Const BUFFER_SIZE As Integer = 8192

   Public Function GetCrc32(ByRef stream As Stream) As Integer
      Dim CurrentCount As Integer = -1
      ' Starts from all ones and is inverted at the end; an empty stream skips the loop and yields
      ' 0.
      Dim crc32Result As Integer = &HFFFFFFFF
      Dim count As Integer
      Dim i As Integer
      Dim TotalCount As Long = 0
      Dim TmpCount As Integer
      Dim lookupIndex As Integer
      Dim buffer As Byte() = New Byte(BUFFER_SIZE) {}
      count = stream.Read(buffer, 0, BUFFER_SIZE)
      Dim DataLenght As Long = stream.Length
      While count > 0
         For i = 0 To count - 1
            lookupIndex = (crc32Result And &HFF) Xor buffer(i)
            ' Clearing the low byte makes the division exact, and the mask drops the sign bits, so
            ' negative values shift as unsigned.
            crc32Result = ((crc32Result And &HFFFFFF00) \ &H100) And &HFFFFFF ' nasty shr 8 with vb :/
            crc32Result = crc32Result Xor crc32Table(lookupIndex)
         Next i
         count = stream.Read(buffer, 0, BUFFER_SIZE)
         TotalCount += count
         TmpCount = CInt((TotalCount / DataLenght) * 100)
         ' The form is called only when the rounded percentage rises, not for every buffer.
         If TmpCount > CurrentCount Then
            frmH.Invoke(frmH.myDelegate1, New Object() {TmpCount})
            CurrentCount = TmpCount
         End If
      End While
      frmH.Invoke(frmH.myDelegate1, New Object() {100})
      GetCrc32 = Not (crc32Result)
   End Function

   Public Sub New()
      Dim dwPolynomial As Integer = &HEDB88320
      Dim i, j As Integer

      crc32Table = New Integer(256) {}

      Dim dwCrc As Integer

      For i = 0 To 255
         dwCrc = i
         For j = 8 To 1 Step -1
            If (dwCrc And 1) <> 0 Then
               ' The same unsigned shift by one bit: clearing bit 0 makes halving exact, and the
               ' mask clears the sign bit.
               dwCrc = ((dwCrc And &HFFFFFFFE) \ 2L) And &H7FFFFFFF
               dwCrc = dwCrc Xor dwPolynomial
            Else
               dwCrc = ((dwCrc And &HFFFFFFFE) \ 2L) And &H7FFFFFFF
            End If
         Next j
         crc32Table(i) = dwCrc
      Next i
   End Sub
End Class
