Imports System.Drawing.Imaging

Public Class CoverAndTagsTests
    ''' <summary>
    ''' Runs a program from Debian's packages and waits for it.
    ''' </summary>
    Friend Shared Sub Run(ByVal program As String, ByVal arguments As String)
        ' UseShellExecute must be off to redirect the streams. Both streams are read to the end
        ' before WaitForExit, and stderr is kept for the exception on a non-zero exit code.
        Dim psi As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            p.StandardOutput.ReadToEnd()
            Dim err As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(program & ": " & err)
        End Using
    End Sub

    Private Function SaveImage(ByVal folder As String, ByVal name As String, ByVal width As Integer, ByVal height As Integer, ByVal format As ImageFormat) As String
        Dim fileName As String = Path.Combine(folder, name)
        Using b As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Blue)
                ' Blue with the right half red: for a width of 1000, red covers x 500 to 999, the
                ' edge the auto crop is checked against.
                g.FillRectangle(Brushes.Red, width \ 2, 0, width - width \ 2, height)
            End Using
            b.Save(fileName, format)
        End Using
        Return fileName
    End Function

    ''' <summary>
    ''' A rip folder: an image CUE over a.flac, which holds a 200x100 embedded picture, plus a
    ''' 1000x500 GIF (a palette image) and a 300x300 JPEG.
    ''' </summary>
    Private Function MakeRip() As String
        Dim folder As String = NewFolder()
        ' 44100 zero bytes that exist only to be encoded; the WAV is deleted so a.flac is the only
        ' audio file.
        Dim wav As String = WriteWav(folder, "a.wav", New Byte(44099) {})
        Run("flac", "-s -f -o """ & Path.Combine(folder, "a.flac") & """ """ & wav & """")
        File.Delete(wav)
        ' The PNG is saved in a separate folder so it is not listed among the rip's images.
        Dim pic As String = SaveImage(NewFolder(), "embedded.png", 200, 100, ImageFormat.Png)
        ' Picture type 3 is a front cover in a FLAC picture block; the empty fields leave the MIME
        ' type, description and size to metaflac.
        Run("metaflac", "--import-picture-from=""3||||" & pic & """ """ & Path.Combine(folder, "a.flac") & """")
        SaveImage(folder, "scan.gif", 1000, 500, ImageFormat.Gif)
        SaveImage(folder, "small.jpg", 300, 300, ImageFormat.Jpeg)
        WriteText(folder, "a.cue", "PERFORMER ""Band""" & vbLf & "TITLE ""Album""" & vbLf & "REM DATE 1999" & vbLf & "FILE ""a.flac"" WAVE" & vbLf & _
            "  TRACK 01 AUDIO" & vbLf & "    TITLE ""One""" & vbLf & "    INDEX 01 00:00:00" & vbLf)
        Return folder
    End Function

    Private Function SizeOf(ByVal fileName As String) As Size
        ' Image.FromFile keeps the file open until the image is disposed, so Using frees it for
        ' later copies and renames.
        Using img As Image = Image.FromFile(fileName)
            Return img.Size
        End Using
    End Function

    <Fact>
    Sub SelectCover_CreatesTheCoverFromAnImageOrAnEmbeddedPicture()
        Dim f As frmMain = MainForm()
        Dim folder As String = MakeRip()
        f.OpenCUE(Path.Combine(folder, "a.cue"))
        Dim us As UserSet = mCUE.Props.UserSet
        ' JPEG output with no preview window, and renaming of any cover already present.
        us.CoverFormat = mImage.ePictureFormat.jpg : us.CoverPreview = False : us.RenamingCover = True
        OnDialog(Of frmSelectCover)(Sub(d)
                                        ' Image files are listed first, then each embedded picture
                                        ' by file name and picture type.
                                        Assert.Equal({"scan.gif", "small.jpg", "a.flac (FrontCover)"}, d.dgwSelectCover.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)).ToArray())
                                        d.dgwSelectCover.CurrentCell = d.dgwSelectCover.Rows(0).Cells(0)
                                        ' The auto crop keeps the right half of a 2:1 scan.
                                        Assert.Equal(500, vars.opCover.x1)
                                        d.bOK.PerformClick()
                                    End Sub)
        f.tsmiSelectCover.PerformClick()
        ' The 1000x500 scan, cropped to its right half, gives a 500x500 square.
        Assert.Equal(New Size(500, 500), SizeOf(Path.Combine(folder, "folder.jpg")))

        us.CoverPreview = True : us.CoverWidth = 100 : us.CoverHeight = 100 : us.CoverFormat = mImage.ePictureFormat.AsIs
        OnDialog(Of frmSelectCover)(Sub(d)
                                        ' An embedded picture's FullName is "?" plus an index
                                        ' instead of a path.
                                        Dim embedded = d.dgwSelectCover.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FullName").Value) = "?0")
                                        d.dgwSelectCover.CurrentCell = embedded.Cells(0)
                                        d.bNoCrop.PerformClick()
                                        d.bOK.PerformClick()
                                    End Sub)
        f.tsmiSelectCover.PerformClick()
        us.CoverPreview = False : us.CoverFormat = mImage.ePictureFormat.jpg
        ' The embedded PNG keeps its format, scaled into 100x100.
        Assert.Equal(New Size(100, 50), SizeOf(Path.Combine(folder, "folder.png")))
        ' The first cover was not a PNG, so nothing was renamed.
        Assert.False(File.Exists(Path.Combine(folder, "folder (1).png")))
    End Sub

    <Fact>
    Sub CoverRules_SizeFormatAndRenaming()
        ' Scales into the window while keeping the aspect ratio: 1000x500 into 300x300 takes the
        ' factor 0.3, giving 300x150.
        Assert.Equal(New Size(300, 150), mImage.GetWindowSize(New Size(1000, 500), New Size(300, 300)))
        ' A picture that already fits keeps its size and is not enlarged.
        Assert.Equal(New Size(200, 100), mImage.GetWindowSize(New Size(200, 100), New Size(300, 300)))
        ' Extensions match regardless of case, and TIFF maps to tif; an empty extension falls back
        ' to jpg.
        Assert.Equal(mImage.ePictureFormat.tif, mImage.ExtToPictFormat(".TIFF"))
        Assert.Equal(mImage.ePictureFormat.jpg, mImage.ExtToPictFormat(""))
        Dim folder As String = NewFolder()
        Using b As New Bitmap(4, 4)
            ' AsIs takes the format from the .png name, while bmp forces BMP whatever the name.
            ' The first bytes show this: 0x89 starts the PNG signature and "B" starts BMP's "BM".
            mImage.SaveFile(b, Path.Combine(folder, "x.png"), mImage.ePictureFormat.AsIs)
            mImage.SaveFile(b, Path.Combine(folder, "y.png"), mImage.ePictureFormat.bmp)
        End Using
        Assert.Equal(&H89, File.ReadAllBytes(Path.Combine(folder, "x.png"))(0))
        Assert.Equal(Asc("B"), File.ReadAllBytes(Path.Combine(folder, "y.png"))(0))

        ' A cover already there is renamed, not replaced.
        Dim f As frmMain = MainForm()
        Dim rip As String = MakeRip()
        f.OpenCUE(Path.Combine(rip, "a.cue"))
        ' A 300x300 folder.jpg is already there, so the new cover must push it aside.
        File.Copy(Path.Combine(rip, "small.jpg"), Path.Combine(rip, "folder.jpg"))
        mCUE.Props.UserSet.RenamingCover = True
        OnDialog(Of frmSelectCover)(Sub(d)
                                        d.dgwSelectCover.CurrentCell = d.dgwSelectCover.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Title").Value) = "scan.gif").Cells(0)
                                        d.bOK.PerformClick()
                                    End Sub)
        f.tsmiSelectCover.PerformClick()
        ' The old cover is now folder (1).jpg, and the new 500x500 crop takes folder.jpg.
        Assert.Equal(New Size(300, 300), SizeOf(Path.Combine(rip, "folder (1).jpg")))
        Assert.Equal(New Size(500, 500), SizeOf(Path.Combine(rip, "folder.jpg")))

        ' Cover Options: a name erased and typed anew, a character the name rules replace included.
        OnDialog(Of frmCover)(Sub(d)
                                  d.tbCoverName.Text = ""
                                  For Each typed As String In {"c", "over", "?", "s"}
                                      ' SelectedText inserts at the caret as typing would, so the
                                      ' box sees "c", "over", "?" and "s" one piece at a time.
                                      d.tbCoverName.SelectedText = typed
                                  Next
                                  d.bOK.PerformClick()
                              End Sub)
        f.tsmiCoverOptions.PerformClick()
        ' The expected name applies the name rules to "cover?" as typed before the final "s", so
        ' it holds whatever ReplaceSymbol is set to.
        Assert.Equal(mCUE.CorrectName("cover?", mCUE.Props.UserSet.ReplaceSymbol, False) & "s", mCUE.Props.UserSet.CoverFileName)
        ' Restores the cover name the other tests look for.
        mCUE.Props.UserSet.CoverFileName = "folder"
    End Sub

    <Fact>
    Sub WriteTags_WritesEachTrackIntoItsOwnFile()
        Dim f As frmMain = MainForm()
        Dim folder As String = NewFolder()
        For Each name As String In {"01", "03"}
            ' Only 01.flac and 03.flac are made; track 2's file never exists.
            Run("flac", "-s -f -o """ & Path.Combine(folder, name & ".flac") & """ """ & WriteWav(folder, name & ".wav", New Byte(44099) {}) & """")
            File.Delete(Path.Combine(folder, name & ".wav"))
        Next
        Using tf As TagLib.File = TagLib.File.Create(Path.Combine(folder, "03.flac"))
            ' An old comment and an ENCODER field, which deleting old tags must remove.
            tf.Tag.Comment = "old comment"
            CType(tf.GetTag(TagLib.TagTypes.Xiph), TagLib.Ogg.XiphComment).SetField("ENCODER", "oldenc")
            tf.Save()
        End Using
        SaveImage(folder, "folder.jpg", 300, 300, ImageFormat.Jpeg)
        ' Track 2's file is missing.
        WriteText(folder, "a.cue", "PERFORMER ""Band""" & vbLf & "TITLE ""Album""" & vbLf & "REM DATE 1999" & vbLf & _
            String.Concat({"One", "Two", "Three"}.Select(Function(t, i) "FILE ""0" & (i + 1) & ".flac"" WAVE" & vbLf & "  TRACK 0" & (i + 1) & " AUDIO" & vbLf & "    TITLE """ & t & """" & vbLf & "    INDEX 01 00:00:00" & vbLf)))
        f.OpenCUE(Path.Combine(folder, "a.cue"))
        OnDialog(Of frmTags)(Sub(d)
                                 d.cbDeleteOldTags.Checked = True
                                 d.cbEmbeddedCUE.Checked = True
                                 d.cbAddCover.Checked = True
                                 d.cbAddNewTags.Checked = False
                                 d.cbAddEmbeddedLOG.Checked = False
                                 d.bOK.PerformClick()
                             End Sub)
        ' A single box reports the count: two files, since track 2's file is missing.
        Dim shown = AnswerMessageBoxes(Sub() f.tsmiWriteTags.PerformClick())
        Assert.Contains("Tags written to 2 file(s)", shown.Single())
        ' The embedded-CUE choice stays in the settings after OK.
        Assert.True(mCUE.Props.UserSet.TagsEmbeddedCUE)
        Using tf As TagLib.File = TagLib.File.Create(Path.Combine(folder, "01.flac"))
            Assert.Equal("One", tf.Tag.Title)
        End Using
        Using tf As TagLib.File = TagLib.File.Create(Path.Combine(folder, "03.flac"))
            Assert.Equal("Three", tf.Tag.Title)
            Assert.Equal(3UI, tf.Tag.Track)
            Assert.Equal("Album", tf.Tag.Album)
            ' The sheet's PERFORMER becomes the album artist, and REM DATE becomes the year.
            Assert.Equal({"Band"}, tf.Tag.AlbumArtists)
            Assert.Equal(1999UI, tf.Tag.Year)
            ' The old tags are gone: the comment and ENCODER are null, and the only picture is the
            ' front cover taken from folder.jpg.
            Assert.Null(tf.Tag.Comment)
            Assert.Equal({TagLib.PictureType.FrontCover}, tf.Tag.Pictures.Select(Function(p) p.Type).ToArray())
            Dim xiph = CType(tf.GetTag(TagLib.TagTypes.Xiph), TagLib.Ogg.XiphComment)
            Assert.Null(xiph.GetFirstField("ENCODER"))
            ' The embedded sheet holds this track's TITLE line.
            Assert.Contains("TITLE ""Three""", xiph.GetFirstField("CUESHEET"))
        End Using
    End Sub
End Class
