Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The stub server, started on a free port of 127.0.0.1 with data the tests write.
''' </summary>
Public Class StubServerFixture
    Implements IDisposable
    ''' <summary>
    ''' Data is the folder the server reads from. Tests add files to it while the server runs, so
    ''' anything they add stays visible to later tests unless deleted.
    ''' </summary>
    Public ReadOnly Data As String = NewFolder()
    Public ReadOnly Base As String
    Private ReadOnly server As Process

    Public Sub New()
        ' The same disc ID is filed under two categories, which gives two matches; the second has
        ' a live album and a changed first title.
        Dim freedb As String = Path.Combine(Data, "freedb")
        Dim entry As String = "DISCID=0d017c03" & vbLf & "DTITLE=Ramones / Ramones" & vbLf & "DYEAR=1976" & vbLf & _
            "TTITLE0=Blitzkrieg Bop" & vbLf & "TTITLE1=Beat on the Brat" & vbLf & "TTITLE2=Judy Is a Punk" & vbLf
        Directory.CreateDirectory(Path.Combine(freedb, "rock"))
        Directory.CreateDirectory(Path.Combine(freedb, "misc"))
        File.WriteAllText(Path.Combine(freedb, "rock", "0d017c03"), entry)
        File.WriteAllText(Path.Combine(freedb, "misc", "0d017c03"), entry.Replace("Bop", "Bop (Live)").Replace("/ Ramones", "/ Live"))
        ' One disc of 60 seconds with tracks at 0 and 30 seconds, its text in UTF-8.
        File.WriteAllText(Path.Combine(freedb, "misc", "07003c02"), "DTITLE=Björk / Début" & vbLf & "TTITLE0=Human Behaviour" & vbLf & "TTITLE1=Crying" & vbLf, New Text.UTF8Encoding(False))
        Dim discogs As String = Path.Combine(Data, "discogs", "images")
        Directory.CreateDirectory(discogs)
        ' Release 7 has two tracks and one primary image named front.jpg, which is written into
        ' the images folder below as a blank 300 by 300 JPEG.
        File.WriteAllText(Path.Combine(Data, "discogs", "7.xml"), "<release><title>Ramones</title><artist>Ramones</artist><year>1976</year><tracklist>" & _
            "<track><position>A1</position><title>Blitzkrieg Bop</title></track><track><position>A2</position><title>Beat on the Brat</title></track>" & _
            "</tracklist><images><image type=""primary"" file=""front.jpg"" /></images></release>")
        Using b As New Bitmap(300, 300)
            b.Save(Path.Combine(discogs, "front.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        ' Port 0 makes the system pick a free port; the listener is stopped at once so the server
        ' process can bind the same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Base = "http://127.0.0.1:" & port
        ' The server runs as a separate process under mono, with the port and the data folder as
        ' arguments.
        server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StubServer.exe") & """ " & port & " """ & Data & """") With {.UseShellExecute = False})
        ' Polls up to 100 times at 100 ms until a connection succeeds, so tests do not start
        ' before the server listens. A SocketException means it is not listening yet.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill ends the server process when xUnit disposes the fixture.
        server.Kill()
        server.Dispose()
    End Sub
End Class

''' <summary>
''' xUnit builds one StubServerFixture for all tests in the class and passes it to each test
''' instance, so the server starts once.
''' </summary>
Public Class OnlineTests
    Implements IClassFixture(Of StubServerFixture)
    Private ReadOnly stub As StubServerFixture

    Public Sub New(ByVal fixture As StubServerFixture)
        stub = fixture
        ' Each test instance points the FreeDB, Discogs and update addresses at the stub before
        ' its test runs.
        mCUE.myAppPref.FreeDBURI = stub.Base & "/~cddb/cddb.cgi"
        mCUE.myAppPref.DiscogsURI = stub.Base & "/discogs"
        mCUE.myAppPref.CheckUpdateURI = stub.Base & "/version.txt"
    End Sub

    <Fact>
    Sub FreeDB_FillsTheSheetFromTheChosenMatch()
        Dim f As frmMain = MainForm()
        ' The album name in the log is replaced, so the performer and titles that reach the sheet
        ' can only come from the chosen match.
        f.OpenLOG(WriteText(NewFolder(), "Ramones.log", OpenFolderAndLOGTests.EnglishLog.Replace("Ramones / Ramones", "Unknown / Unknown")))
        OnDialog(Of frmFreeDB)(Sub(d)
                                   Assert.Equal({"Ramones", "Ramones"}, d.dgwSelectAlbum.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Artist").Value)).ToArray())
                                   ' Both matches share the artist, so the row is picked by its
                                   ' album; Single fails the test unless exactly one row has that
                                   ' album.
                                   d.dgwSelectAlbum.CurrentCell = d.dgwSelectAlbum.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Album").Value) = "Live").Cells(1)
                                   d.bShowTrackList.PerformClick()
                                   Assert.Contains("01 - Blitzkrieg Bop (Live)", d.rtbTrackList.Text)
                                   d.bOK.PerformClick()
                               End Sub)
        ' The values asserted below come from the misc entry, whose first title carries (Live).
        f.tsmiFreeDB.PerformClick()
        Assert.Equal("Ramones", f.tbPerformer.Text)
        Assert.Equal("Live", f.tbTitle.Text)
        Assert.Equal("Blitzkrieg Bop (Live)", f.dgvMain.Rows(0).Cells("Title").Value)
        Assert.Equal("Judy Is a Punk", f.dgvMain.Rows(2).Cells("Title").Value)
    End Sub

    <Fact>
    Sub DiscID_FromALogsTOCAndFromTheSheetsAudio()
        ' Offsets are frames at 75 per second, and the last one is the lead-out. The tracks start
        ' at 2, 202 and 322 seconds, whose digit sums 2, 4 and 7 total 13, which is 0d. The length
        ' is 382 - 2 = 380 seconds, which is 017c, and there are 3 tracks, which is 03.
        Assert.Equal("0d017c03", mFreeDB.DiscID(New List(Of Integer) From {150, 15150, 24150, 28650}))
        Dim f As frmMain = MainForm()
        Dim folder As String = NewFolder()
        ' 60 seconds of silence at 44100 frames of 4 bytes each.
        WriteWav(folder, "disc.wav", New Byte(44100 * 4 * 60 - 1) {})
        f.OpenCUE(WriteText(folder, "disc.cue", "FILE ""disc.wav"" WAVE" & vbLf & "  TRACK 01 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
                            "  TRACK 02 AUDIO" & vbLf & "    INDEX 01 00:30:00" & vbLf))
        ' The query lists 2 tracks at 150 and 150 + 30 × 75 = 2400 frames, and a length of 60 + 2
        ' = 62 seconds, which matches the UTF-8 entry on the stub.
        Assert.Equal("07003c02 2 150 2400 62", mFreeDB.QueryString(False))
        ' One match opens the dialog with it; the UTF-8 text is read again in the chosen encoding.
        mCUE.Props.UserSet.FreeDBEncoding = UserSet.eFreeDBEncoding.UTF8
        OnDialog(Of frmFreeDB)(Sub(d)
                                   ' Artist holds the entry read as UTF-8, and defArtist holds the
                                   ' same bytes read in the other encoding.
                                   Assert.Equal("Björk", d.dgwSelectAlbum.Rows(0).Cells("Artist").Value)
                                   Assert.Equal("BjÃ¶rk", d.dgwSelectAlbum.Rows(0).Cells("defArtist").Value)
                                   d.bShowTrackList.PerformClick()
                                   d.cbEncoding.Focus()
                                   ' Switching to index 1 reads the entry again, so Artist now
                                   ' matches defArtist.
                                   d.cbEncoding.SelectedIndex = 1
                                   Assert.Equal("BjÃ¶rk", d.dgwSelectAlbum.Rows(0).Cells("Artist").Value)
                                   d.bCancel.PerformClick()
                               End Sub)
        f.tsmiFreeDB.PerformClick()
        ' The encoding picked in the dialog is kept even though the dialog was cancelled; it is
        ' set back to UTF8 for the other tests.
        Assert.Equal(UserSet.eFreeDBEncoding.ISO88591, mCUE.Props.UserSet.FreeDBEncoding)
        mCUE.Props.UserSet.FreeDBEncoding = UserSet.eFreeDBEncoding.UTF8
    End Sub

    <Fact>
    Sub FreeDB_SaysWhenNothingMatchesOrAnEntryCannotBeRead()
        Dim f As frmMain = MainForm()
        ' Changing one TOC value in the log gives a disc with no entry on the stub.
        f.OpenLOG(WriteText(NewFolder(), "a.log", OpenFolderAndLOGTests.EnglishLog.Replace("28499", "28999")))
        Assert.Contains(AnswerMessageBoxes(Sub() f.tsmiFreeDB.PerformClick()), Function(t) t.Contains("No match found"))
        ' MainSite is pointed at the stub so Read can be called without a query; an entry that
        ' does not exist comes back as its reply code.
        mCUE.MyFreeDB.m_freedb.MainSite = mCUE.myAppPref.FreeDBURI
        Assert.Equal("401", mCUE.MyFreeDB.m_freedb.Read(New Freedb.QueryResult("rock ffffffff Nobody / Nothing"), mCUE.MyFreeDB.cd))
    End Sub

    <Fact>
    Sub Discogs_FillsTheTracksFromTheChosenRelease()
        Dim f As frmMain = MainForm()
        f.OpenCUE(WriteText(NewFolder(), "r.cue", "PERFORMER ""Ramones""" & vbLf & "TITLE ""Ramones""" & vbLf & "FILE ""a.wav"" WAVE" & vbLf & _
            "  TRACK 01 AUDIO" & vbLf & "    INDEX 01 00:00:00" & vbLf & "  TRACK 02 AUDIO" & vbLf & "    INDEX 01 02:00:00" & vbLf))
        ' A release whose fetch fails after one that worked is not taken.
        Dim broken As String = Path.Combine(stub.Data, "discogs", "8.xml")
        ' This second release has an empty track list. It is deleted after the dialog, because the
        ' data folder is shared with later tests.
        File.WriteAllText(broken, "<release><title>Ramones Live</title><artist>Ramones</artist><year>1977</year><tracklist /></release>")
        Dim shown = AnswerMessageBoxes(Sub()
                                           OnDialog(Of frmDiscogs)(Sub(d)
                                                                       d.bShowTrackList.PerformClick()
                                                                       ' The first release's track list is shown first and
                                                                       ' the broken one is chosen after it, so a good
                                                                       ' release was fetched before the failing one and
                                                                       ' still nothing is taken.
                                                                       d.dgwSelectAlbum.CurrentCell = d.dgwSelectAlbum.Rows(1).Cells("Title")
                                                                       d.bShowTrackList.PerformClick()
                                                                       d.bOK.PerformClick()
                                                                   End Sub)
                                           f.tsmiDiscogs.PerformClick()
                                       End Sub)
        File.Delete(broken)
        Assert.Contains(shown, Function(t) t.Contains("Unable to retrieve cd entry"))
        ' No title from the good release reached the sheet.
        Assert.DoesNotContain("Blitzkrieg Bop", f.tbCUE.Text)
        OnDialog(Of frmDiscogs)(Sub(d)
                                    Assert.Equal("Ramones - Ramones", d.dgwSelectAlbum.Rows(0).Cells("Title").Value)
                                    d.bShowTrackList.PerformClick()
                                    Assert.Equal("01 - Blitzkrieg Bop" & vbLf & "02 - Beat on the Brat" & vbLf, d.rtbTrackList.Text.Replace(vbCr, ""))
                                    ' The primary image is loaded from the stub at size 150.
                                    Assert.Equal(stub.Base & "/discogs/image/front.jpg?size=150", d.pbPrimary.ImageLocation)
                                    d.bOK.PerformClick()
                                End Sub)
        f.tsmiDiscogs.PerformClick()
        Assert.Equal({"Blitzkrieg Bop", "Beat on the Brat"}, f.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)).ToArray())
    End Sub

    <Fact>
    Sub UpdateCheck_TellsOfANewerVersion_AndOfTheSameOneWhenAsked()
        File.WriteAllText(Path.Combine(stub.Data, "version.txt"), "1.0.0.0")
        Dim messages = AnswerMessageBoxes(Sub()
                                           OnDialog(Of frmUpdate)(Sub(d)
                                                                      d.bCheckUpdate.PerformClick()
                                                                      ' WhenDone waits until a message box has been shown,
                                                                      ' then cancels the dialog.
                                                                      WhenDone(Function() Shown.Count > 0, Sub() d.bCancel.PerformClick())
                                                                  End Sub)
                                           MainForm().tsmiUpdate.PerformClick()
                                       End Sub)
        ' When the check is asked for, the same version is still reported, as exactly one message.
        Assert.Contains("You have the newest version: 1.0.0.0", messages.Single())
        ' With ShowDialog off, UpdateMessage is empty for the same version and names both versions
        ' for a newer one.
        mCUE.myAppPref.ShowDialog = False
        Assert.Equal("", WEB.UpdateMessage("1.0.0.0"))
        Assert.Equal("A newer version is available: 1.2.0.0 (this is 1.0.0.0)", WEB.UpdateMessage("1.2.0.0"))
    End Sub
End Class
