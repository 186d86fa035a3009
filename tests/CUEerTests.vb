''' <summary>
''' The rules of CUEer.ReadCUEFromFile that opening a sheet rests on.
''' </summary>
Public Class CUEerTests
    ''' <summary>
    ''' Writes text as a.cue in a new folder, using the encoding the input setting names, and reads
    ''' it back under that same setting. NEWCUE is replaced first and EncodingIn reset to 0
    ''' afterwards, because both are module state seen by other tests.
    ''' </summary>
    Private Function Read(ByVal text As String, Optional ByVal encoding As Integer = 0) As CUEer
        If mCUE.Props Is Nothing Then mCUE.Props = New MyProps
        mCUE.Props.UserSet.EncodingIn = encoding
        mCUE.NEWCUE = New CUEer
        Dim fileName As String = Path.Combine(NewFolder(), "a.cue")
        File.WriteAllText(fileName, text, mCUE.getEncoding(encoding))
        Dim cue As New CUEer
        cue.ReadCUEFromFile(fileName, Nothing)
        mCUE.Props.UserSet.EncodingIn = 0
        Return cue
    End Function

    Private Function Types(ByVal t As mCUE.CUETrack) As String
        ' Lists a track's item types in stored order, e.g.
        ' "Track,Title,Performer,SONGWRITER,INDEX01".
        Return String.Join(",", t.items.Select(Function(i) i.Type.ToString()))
    End Function

    <Fact>
    Sub HeaderFields_AreReadInTheInputEncoding()
        Dim cue As CUEer = Read("REM GENRE ""Hard Rock""" & vbCrLf & "REM DATE ""1979""" & vbCrLf & "REM DISCID 8A0B2C03" & vbCrLf & _
            "REM COMMENT ""EAC""" & vbCrLf & "CATALOG 0077774600125" & vbCrLf & "PERFORMER ""Кино""" & vbCrLf & _
            "TITLE ""Группа крови""" & vbCrLf & "CDTEXTFILE ""a.cdt""" & vbCrLf & "REM REPLAYGAIN 1" & vbCrLf, 3)
        ' GENRE loses its quotes, unlike DATE below.
        Assert.Equal("Hard Rock", cue.Title.Genre)
        ' DATE trims only spaces, so its quotes stay.
        Assert.Equal("""1979""", cue.Title.Year)
        Assert.Equal("8A0B2C03", cue.Title.DiscID)
        Assert.Equal("EAC", cue.Title.Comment)
        Assert.Equal("0077774600125", cue.Title.Catalog)
        Assert.Equal("Кино", cue.Title.Performer)
        Assert.Equal("Группа крови", cue.Title.Title)
        Assert.True(cue.Title.CDTEXTFILE.enable)
        Assert.Equal("a.cdt", cue.Title.CDTEXTFILE.srcFile)
        ' The REPLAYGAIN line is kept whole, and Single shows it is the only header item: the
        ' fields read above are not stored as items.
        Assert.Equal("REM REPLAYGAIN 1", cue.Title.items.Single().Value)
        ' A genre line with no value leaves the genre empty.
        Assert.Equal("", Read("REM GENRE" & vbCrLf & "TITLE ""x""" & vbCrLf).Title.Genre)
    End Sub

    <Fact>
    Sub MissingTrackFields_AreFilledInOrder()
        Dim cue As CUEer = Read("PERFORMER ""Album Artist""" & vbCrLf & "FILE ""a.wav"" WAVE" & vbCrLf & _
            "  TRACK 01 AUDIO" & vbCrLf & "    INDEX 01 00:00:00" & vbCrLf & _
            "  TRACK 02 AUDIO" & vbCrLf & "    TITLE ""Two""" & vbCrLf & "    SONGWRITER ""Writer""" & vbCrLf & "    INDEX 01 03:00:00" & vbCrLf)
        Assert.Equal(2, cue.Tracks.Count)
        ' Track 1 has no TITLE, PERFORMER or SONGWRITER, so each is inserted before INDEX 01 in
        ' this fixed order: "Unknown Title", the album performer, then an empty songwriter.
        Assert.Equal("Track,Title,Performer,SONGWRITER,INDEX01", Types(cue.Tracks(0)))
        Assert.Equal("Unknown Title", cue.Tracks(0).items(1).Value)
        Assert.Equal("Album Artist", cue.Tracks(0).items(2).Value)
        Assert.Equal("", cue.Tracks(0).items(3).Value)
        ' The last track is finished after the loop by the same rules.
        Assert.Equal("Track,Title,Performer,SONGWRITER,INDEX01", Types(cue.Tracks(1)))
        ' The missing performer goes between TITLE and SONGWRITER, which keep their values.
        Assert.Equal("Album Artist", cue.Tracks(1).items(2).Value)
        Assert.Equal("Writer", cue.Tracks(1).items(3).Value)

        Dim noArtist As CUEer = Read("FILE ""a.wav"" WAVE" & vbCrLf & "  TRACK 01 AUDIO" & vbCrLf & "    TITLE ""One""" & vbCrLf)
        ' With no album PERFORMER, the placeholder performer is used instead.
        Assert.Equal("Unknown Performer", noArtist.Tracks(0).items(2).Value)
    End Sub

    <Fact>
    Sub FileLines_GiveTheRipType()
        Dim image As CUEer = Read("FILE ""CD Image.flac"" WAVE" & vbCrLf & "  TRACK 01 AUDIO" & vbCrLf & "    INDEX 01 00:00:00" & vbCrLf & _
            "  TRACK 02 AUDIO" & vbCrLf & "    INDEX 01 04:00:00" & vbCrLf)
        Assert.Equal(mCUE.TypeOfRip.image, image.Summary.TypeOfRip)
        ' The FILE fields are split only by this call into the name without extension, the
        ' extension and the type word.
        image.ParsingCUEFILESstr()
        Assert.Equal("CD Image", image.Files(0).srcName)
        Assert.Equal("flac", image.Files(0).ExtFromCUE)
        Assert.Equal("WAVE", image.Files(0).Ending)

        Dim tracks As CUEer = Read("FILE ""01.wav"" WAVE" & vbCrLf & "  TRACK 01 AUDIO" & vbCrLf & "    INDEX 01 00:00:00" & vbCrLf & _
            "  FILE ""02.wav"" WAVE" & vbCrLf & "  TRACK 02 AUDIO" & vbCrLf & "    INDEX 01 00:00:00" & vbCrLf)
        ' Two FILE lines make a per-track rip.
        Assert.Equal(mCUE.TypeOfRip.tracks, tracks.Summary.TypeOfRip)
        ' Files gets the trimmed line, the track keeps the line as read.
        Assert.Equal("FILE ""02.wav"" WAVE", tracks.Files(1).srcFullLine)
        ' The second FILE line comes before TRACK 02, so it is stored as the last item of track 1.
        Assert.Equal("  FILE ""02.wav"" WAVE", tracks.Tracks(0).items.Last().Value)

        ' A sheet with no FILE line leaves the rip type unknow.
        Assert.Equal(mCUE.TypeOfRip.unknow, Read("TITLE ""x""" & vbCrLf).Summary.TypeOfRip)
    End Sub
End Class
