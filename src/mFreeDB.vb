''' <summary>
''' The disc id and CDDB query of the open sheet, and the re-reading of CDDB text.
''' </summary>
Module mFreeDB
    ''' <summary>
    ''' CDDB text arrives as ISO-8859-1 characters of the server's bytes; this reads the same
    ''' bytes again in Props.UserSet.FreeDBEncoding.
    ''' </summary>
    Public Function ConvertISO(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Dim bytes As Byte() = System.Text.Encoding.GetEncoding(28591).GetBytes(text)
        Select Case Props.UserSet.FreeDBEncoding
            Case UserSet.eFreeDBEncoding.UTF8 : Return System.Text.Encoding.UTF8.GetString(bytes)
            Case UserSet.eFreeDBEncoding.ASCII : Return System.Text.Encoding.ASCII.GetString(bytes)
            Case Else : Return text
        End Select
    End Function

    ''' <summary>
    ''' The track start frames and, last, the lead-out frame, all counted with the 150 frames of
    ''' the first pregap: from the log's TOC when fromLOG, else from the sheet's INDEX 01 times
    ''' and the length of its audio files. Empty when the sheet gives no TOC.
    ''' </summary>
    Public Function TOCFrames(ByVal fromLOG As Boolean) As List(Of Integer)
        Dim frames As New List(Of Integer)
        If fromLOG AndAlso TOC.Count > 0 Then
            For Each row As mEACLog.sTOC In TOC
                frames.Add(row.StartSector + 150)
            Next
            frames.Add(TOC(TOC.Count - 1).EndSector + 1 + 150)
            Return frames
        End If
        ' The start frame of each file on the disc, from the lengths of the files before it.
        Dim fileStart As New List(Of Integer)
        Dim total As Integer = 0
        For Each f As mCUE.FILEstr In NEWCUE.Files
            fileStart.Add(total)
            Dim name As String = RealFile(f)
            If name = "" Then Return New List(Of Integer)
            Using tf As TagLib.File = TagLib.File.Create(name)
                total += CInt(Math.Round(tf.Properties.Duration.TotalSeconds * 75))
            End Using
        Next
        Dim fileIndex As Integer = HeaderFileCount() - 1
        For Each t As mCUE.CUETrack In NEWCUE.Tracks
            For Each item As mCUE.CUEString In t.items
                If item.Type = mCUE.ElType.File Then
                    fileIndex += 1
                ElseIf item.Type = mCUE.ElType.INDEX01 AndAlso fileIndex >= 0 AndAlso fileIndex < fileStart.Count Then
                    frames.Add(fileStart(fileIndex) + NEWCUE.TimeToFrame(item.Value) + 150)
                End If
            Next
        Next
        If frames.Count = 0 Then Return frames
        frames.Add(total + 150)
        Return frames
    End Function

    ''' <summary>
    ''' The CDDB disc id: the digit sums of the track starts in seconds (mod 255), the disc's
    ''' length in seconds and the track count, as eight hex digits.
    ''' </summary>
    Public Function DiscID(ByVal frames As List(Of Integer)) As String
        Dim n As Integer = 0
        For i As Integer = 0 To frames.Count - 2
            For Each digit As Char In CStr(frames(i) \ 75)
                n += AscW(digit) - AscW("0"c)
            Next
        Next
        Dim length As Integer = frames(frames.Count - 1) \ 75 - frames(0) \ 75
        Return ((CLng(n Mod 255) << 24) Or (CLng(length) << 8) Or (frames.Count - 1)).ToString("x8")
    End Function

    ''' <summary>
    ''' "discid ntrks offset... nsecs" for a CDDB query; "" when there is no TOC.
    ''' </summary>
    Public Function QueryString(ByVal fromLOG As Boolean) As String
        Dim frames As List(Of Integer) = TOCFrames(fromLOG)
        If frames.Count < 2 Then Return ""
        Return DiscID(frames) & " " & (frames.Count - 1) & " " & String.Join(" ", frames.Take(frames.Count - 1)) & " " & frames(frames.Count - 1) \ 75
    End Function
End Module
