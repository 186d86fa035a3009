Imports System.IO

''' <summary>
''' Cover images and tags of the open rip, read and written with TagLibSharp.
''' </summary>
Module mTags
    Private ImageExtensions As String() = {".jpg", ".jpeg", ".jpe", ".png", ".gif", ".bmp", ".tif", ".tiff"}

    ''' <summary>
    ''' The audio files of the open sheet, in FILE line order; files not found are left out.
    ''' </summary>
    Public Function AudioFiles() As List(Of String)
        Dim files As New List(Of String)
        For Each f As mCUE.FILEstr In NEWCUE.Files
            Dim name As String = RealFile(f)
            If name <> "" Then files.Add(name)
        Next
        Return files
    End Function

    ''' <summary>
    ''' Fills frmSelectCover's grid with the image files of the rip folder (searched as
    ''' CoverSearchOption says) and the pictures embedded in the rip's audio files, rows "?index".
    ''' </summary>
    Public Sub ListCovers(ByVal f As frmSelectCover)
        Dim pictures As New List(Of TagLib.IPicture)
        Dim rows As New List(Of String())
        Dim folder As String = NEWCUE.Summary.srcFullPath
        If folder <> "" AndAlso Directory.Exists(folder) Then
            For Each fileName As String In Directory.GetFiles(folder, "*", Props.UserSet.CoverSearchOption).OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                If Array.IndexOf(ImageExtensions, Path.GetExtension(fileName).ToLower) > -1 Then
                    rows.Add(New String() {CStr(rows.Count + 1), Path.GetFileName(fileName), fileName})
                End If
            Next
            For Each audio As String In AudioFiles()
                Try
                    Using tf As TagLib.File = TagLib.File.Create(audio)
                        For Each p As TagLib.IPicture In tf.Tag.Pictures
                            rows.Add(New String() {CStr(rows.Count + 1), Path.GetFileName(audio) & " (" & p.Type.ToString & ")", "?" & pictures.Count})
                            pictures.Add(p)
                        Next
                    End Using
                Catch ex As Exception
                    ' A file TagLib cannot read has no pictures to offer.
                End Try
            Next
        End If
        ' pictFrames is set first, since adding a row selects it and shows its picture.
        f.pictFrames = pictures.ToArray()
        For Each row As String() In rows
            f.dgwSelectCover.Rows.Add(row)
        Next
    End Sub

    ''' <summary>
    ''' Creates the cover from frmSelectCover's choice in the rip folder: CoverFileName plus the
    ''' extension of CoverFormat (As Is keeps the source's). With RenamingCover a file already
    ''' named so is renamed, not replaced; with CopySourceFile a source from elsewhere is copied
    ''' into the folder too. Returns the cover's path.
    ''' </summary>
    Public Function CreateCoverFile(ByVal f As frmSelectCover) As String
        Dim us As UserSet = Props.UserSet
        Dim folder As String = NEWCUE.Summary.srcFullPath
        Dim source As String = f.SrcName
        If source Is Nothing OrElse folder = "" Then Return ""
        If source.StartsWith("?") Then
            ' An embedded picture is written out first, since createCover reads a file.
            Dim p As TagLib.IPicture = f.pictFrames(CInt(source.Substring(1)))
            source = Path.Combine(Path.GetTempPath(), "embedded" & PictFormatToExt(ExtToPictFormat(p.MimeType.Split("/"c).Last)))
            File.WriteAllBytes(source, p.Data.Data)
        End If
        Dim ext As String = PictFormatToExt(us.CoverFormat)
        If us.CoverFormat = mImage.ePictureFormat.AsIs Then ext = Path.GetExtension(source)
        Dim cover As String = Path.Combine(folder, us.CoverFileName & ext)
        If us.CopySourceFile AndAlso String.Compare(Path.GetDirectoryName(source), folder, True) <> 0 Then
            File.Copy(source, Path.Combine(folder, Path.GetFileName(source)), True)
        End If
        If us.RenamingCover AndAlso File.Exists(cover) Then
            Dim n As Integer = 1
            While File.Exists(Path.Combine(folder, us.CoverFileName & " (" & n & ")" & ext))
                n += 1
            End While
            Dim kept As String = Path.Combine(folder, us.CoverFileName & " (" & n & ")" & ext)
            File.Move(cover, kept)
            If String.Compare(source, cover, True) = 0 Then source = kept
        End If
        createCover(source, cover, us.CoverFormat)
        Return cover
    End Function

    ''' <summary>
    ''' The cover image of the rip folder: CoverFileName with an image extension; "" if none.
    ''' </summary>
    Private Function CoverFile() As String
        For Each ext As String In ImageExtensions
            Dim name As String = Path.Combine(NEWCUE.Summary.srcFullPath, Props.UserSet.CoverFileName & ext)
            If File.Exists(name) Then Return name
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Writes the sheet's tags into its audio files: in a tracks rip each file gets its track's,
    ''' an image gets the album's. Returns how many files were written.
    ''' </summary>
    Public Function WriteTags() As Integer
        Dim us As UserSet = Props.UserSet
        Dim isImage As Boolean = NEWCUE.Files.Count = 1
        Dim logName As String = ""
        Dim logs As String() = If(Directory.Exists(NEWCUE.Summary.srcFullPath), Directory.GetFiles(NEWCUE.Summary.srcFullPath, "*.log"), New String() {})
        If logs.Length > 0 Then logName = logs(0)
        Dim cover As String = CoverFile()
        Dim written As Integer = 0
        ' File i holds track i, so a missing file is skipped without shifting the others.
        For i As Integer = 0 To NEWCUE.Files.Count - 1
            Dim fileName As String = RealFile(NEWCUE.Files(i))
            If fileName = "" Then Continue For
            If us.TagsDeleteOld Then
                ' The old tags go whole, fields TagLib does not know included; reopened, the
                ' file gets its format's empty tags.
                Using old As TagLib.File = TagLib.File.Create(fileName)
                    old.RemoveTags(TagLib.TagTypes.AllTags)
                    old.Save()
                End Using
            End If
            Using tf As TagLib.File = TagLib.File.Create(fileName)
                Dim tag As TagLib.Tag = tf.Tag
                With NEWCUE.Title
                    tag.Album = .Title
                    tag.AlbumArtists = New String() {.Performer}
                    tag.Genres = New String() {.Genre}
                    tag.Comment = .Comment
                    Dim year As UInteger
                    If UInteger.TryParse(.Year, year) Then tag.Year = year
                End With
                If isImage Then
                    tag.Performers = New String() {NEWCUE.Title.Performer}
                    tag.Title = NEWCUE.Title.Title
                Else
                    Dim t As Integer = Math.Min(i, NEWCUE.Tracks.Count - 1)
                    tag.Title = GetTag(t, mCUE.ElType.Title)
                    tag.Performers = New String() {GetTag(t, mCUE.ElType.Performer)}
                    tag.Track = CUInt(t + 1)
                    tag.TrackCount = CUInt(NEWCUE.Tracks.Count)
                    If us.TagsAddAll Then
                        If GetTag(t, mCUE.ElType.SONGWRITER) <> "" Then tag.Composers = New String() {GetTag(t, mCUE.ElType.SONGWRITER)}
                        If GetTag(t, mCUE.ElType.ISRC) <> "" Then tag.ISRC = GetTag(t, mCUE.ElType.ISRC)
                    End If
                End If
                If us.TagsAddAll Then
                    SetField(tf, "DISCID", NEWCUE.Title.DiscID)
                    SetField(tf, "CATALOG", NEWCUE.Title.Catalog)
                End If
                If us.TagsEmbeddedCUE Then SetField(tf, "CUESHEET", GetCUEText())
                If us.TagsEmbeddedLOG AndAlso logName <> "" Then SetField(tf, "LOG", File.ReadAllText(logName, getEncoding(us.EncodingLOG)))
                If us.TagsAddCover AndAlso cover <> "" Then
                    Dim p As New TagLib.Picture(cover)
                    p.Type = TagLib.PictureType.FrontCover
                    tag.Pictures = tag.Pictures.Concat({p}).ToArray()
                End If
                tf.Save()
                written += 1
            End Using
        Next
        Return written
    End Function

    ''' <summary>
    ''' Sets a named field in the file's Xiph (FLAC) or APE (Monkey's Audio, WavPack) tag; other
    ''' formats have no such field.
    ''' </summary>
    Private Sub SetField(ByVal tf As TagLib.File, ByVal name As String, ByVal value As String)
        If value Is Nothing OrElse value = "" Then Exit Sub
        Dim xiph As TagLib.Ogg.XiphComment = TryCast(tf.GetTag(TagLib.TagTypes.Xiph, True), TagLib.Ogg.XiphComment)
        If xiph IsNot Nothing Then
            xiph.SetField(name, value)
            Exit Sub
        End If
        Dim ape As TagLib.Ape.Tag = TryCast(tf.GetTag(TagLib.TagTypes.Ape, True), TagLib.Ape.Tag)
        If ape IsNot Nothing Then ape.SetValue(name, value)
    End Sub
End Module
