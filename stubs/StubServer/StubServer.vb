' Stand-in for the servers CUE Corrector asks over the network: a CDDB server (query, read), a
' Discogs-style XML service (search, release, images) and the file with the newest version.
' It listens on 127.0.0.1 and answers from the files of a data folder:
'   freedb/<category>/<discid>   xmcd entries
'   discogs/<id>.xml             releases: title, artist, year, tracklist, images
'   discogs/images/<file>        the release images
'   version.txt                  the newest version of the program
' Usage: StubServer.exe [port] [data folder]
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module StubServer
    Private DataFolder As String
    Private Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "8765")
        DataFolder = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Stub server on http://127.0.0.1:" & port & "/ with " & DataFolder)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Sub Send(ByVal ctx As HttpListenerContext, ByVal body As Byte(), ByVal contentType As String)
        ctx.Response.ContentType = contentType
        ' As the real services do, a client that accepts gzip gets the body compressed.
        If If(ctx.Request.Headers("Accept-Encoding"), "").Contains("gzip") Then
            Using ms As New MemoryStream()
                Using gz As New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress)
                    gz.Write(body, 0, body.Length)
                End Using
                body = ms.ToArray()
            End Using
            ctx.Response.AddHeader("Content-Encoding", "gzip")
        End If
        ctx.Response.ContentLength64 = body.Length
        ctx.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim url As Uri = ctx.Request.Url
        Dim base As String = url.GetLeftPart(UriPartial.Authority)
        Dim route As String = url.AbsolutePath
        If route = "/~cddb/cddb.cgi" Then
            Send(ctx, Cddb(ctx.Request.QueryString("cmd")), "text/plain; charset=ISO-8859-1")
        ElseIf route = "/version.txt" AndAlso File.Exists(Path.Combine(DataFolder, "version.txt")) Then
            Send(ctx, File.ReadAllBytes(Path.Combine(DataFolder, "version.txt")), "text/plain")
        ElseIf route = "/discogs/search" Then
            Send(ctx, Encoding.UTF8.GetBytes(Search(ctx.Request.QueryString("q"), base).ToString()), "text/xml; charset=utf-8")
        ElseIf route.StartsWith("/discogs/release/") AndAlso File.Exists(ReleaseFile(route.Substring(17))) Then
            Send(ctx, Encoding.UTF8.GetBytes(Release(route.Substring(17), base).ToString()), "text/xml; charset=utf-8")
        ElseIf route.StartsWith("/discogs/image/") AndAlso File.Exists(Path.Combine(DataFolder, "discogs", "images", Path.GetFileName(route))) Then
            Send(ctx, Image(Path.Combine(DataFolder, "discogs", "images", Path.GetFileName(route)), ctx.Request.QueryString("size")), "image/jpeg")
        Else
            ctx.Response.StatusCode = 404
        End If
    End Sub

#Region "CDDB"
    ''' <summary>
    ''' "cddb query discid ntrks offsets... nsecs" and "cddb read category discid", answered with
    ''' the CDDB codes: 200 one match, 210 several, 202 none; 210 entry follows, 401 no entry.
    ''' </summary>
    Private Function Cddb(ByVal cmd As String) As Byte()
        Dim words As String() = If(cmd, "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim freedb As String = Path.Combine(DataFolder, "freedb")
        If words.Length >= 3 AndAlso words(0) = "cddb" AndAlso words(1) = "query" Then
            Dim discid As String = words(2).ToLower
            Dim found As String() = If(Directory.Exists(freedb), Directory.GetFiles(freedb, discid, SearchOption.AllDirectories), New String() {})
            Array.Sort(found, StringComparer.Ordinal)
            Dim lines As New List(Of String)
            For Each entry As String In found
                lines.Add(Path.GetFileName(Path.GetDirectoryName(entry)) & " " & discid & " " & Field(entry, "DTITLE"))
            Next
            If lines.Count = 0 Then Return Latin1.GetBytes("202 No match for disc ID " & discid & "." & vbCrLf)
            If lines.Count = 1 Then Return Latin1.GetBytes("200 " & lines(0) & vbCrLf)
            Return Latin1.GetBytes("210 Found exact matches, list follows (until terminating `.')" & vbCrLf & String.Join(vbCrLf, lines) & vbCrLf & "." & vbCrLf)
        ElseIf words.Length >= 4 AndAlso words(0) = "cddb" AndAlso words(1) = "read" Then
            Dim entry As String = Path.Combine(freedb, Path.GetFileName(words(2)), Path.GetFileName(words(3)))
            If Not File.Exists(entry) Then Return Latin1.GetBytes("401 " & words(2) & " " & words(3) & " No such CD entry in database." & vbCrLf)
            ' The entry goes out as its bytes; the client decides their encoding.
            Dim head As Byte() = Latin1.GetBytes("210 " & words(2) & " " & words(3) & " CD database entry follows (until terminating `.')" & vbCrLf)
            Return head.Concat(File.ReadAllBytes(entry)).Concat(Latin1.GetBytes("." & vbCrLf)).ToArray()
        End If
        Return Latin1.GetBytes("500 Unrecognized command." & vbCrLf)
    End Function

    ''' <summary>
    ''' A field of an xmcd entry, its lines joined, as Latin-1 characters of the file's bytes.
    ''' </summary>
    Private Function Field(ByVal entry As String, ByVal name As String) As String
        Dim value As String = ""
        For Each line As String In File.ReadAllLines(entry, Latin1)
            If line.StartsWith(name & "=") Then value &= line.Substring(name.Length + 1)
        Next
        Return value
    End Function
#End Region

#Region "Discogs"
    Private Function ReleaseFile(ByVal id As String) As String
        Return Path.Combine(DataFolder, "discogs", Path.GetFileName(id) & ".xml")
    End Function

    ''' <summary>
    ''' The releases whose artist and title hold every word of q, ignoring case.
    ''' </summary>
    Private Function Search(ByVal q As String, ByVal base As String) As XElement
        Dim words As String() = If(q, "").ToLower.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim results As New XElement("searchresults")
        Dim folder As String = Path.Combine(DataFolder, "discogs")
        For Each fileName As String In Directory.GetFiles(folder, "*.xml").OrderBy(Function(x) x, StringComparer.Ordinal)
            Dim r As XElement = XElement.Load(fileName)
            Dim name As String = r.Element("artist").Value & " - " & r.Element("title").Value
            If Not words.All(Function(w) name.ToLower.Contains(w)) Then Continue For
            Dim tracks As String = String.Join(", ", r.Element("tracklist").Elements("track").Select(Function(t) t.Element("title").Value))
            results.Add(New XElement("result", New XAttribute("type", "release"), New XAttribute("num", results.Elements.Count + 1),
                New XElement("title", name), New XElement("uri", base & "/discogs/release/" & Path.GetFileNameWithoutExtension(fileName)),
                New XElement("summary", name & " (" & r.Element("year").Value & "): " & tracks)))
        Next
        results.Add(New XAttribute("numResults", results.Elements.Count))
        Return New XElement("resp", New XAttribute("stat", "ok"), results)
    End Function

    ''' <summary>
    ''' A release with its tracklist; each image in an images element of its own, with the full
    ''' file's uri and a 150 pixel one's.
    ''' </summary>
    Private Function Release(ByVal id As String, ByVal base As String) As XElement
        Dim r As XElement = XElement.Load(ReleaseFile(id))
        Dim answer As New XElement("release", New XAttribute("id", id), r.Element("title"), r.Element("artist"), r.Element("year"), r.Element("tracklist"))
        For Each img As XElement In r.Element("images").Elements("image")
            Dim uri As String = base & "/discogs/image/" & img.Attribute("file").Value
            answer.Add(New XElement("images", New XElement("image", New XAttribute("type", img.Attribute("type").Value),
                New XAttribute("uri", uri), New XAttribute("uri150", uri & "?size=150"))))
        Next
        Return New XElement("resp", New XAttribute("stat", "ok"), answer)
    End Function

    ''' <summary>
    ''' The image file, or with size given a copy whose longer side is that many pixels.
    ''' </summary>
    Private Function Image(ByVal fileName As String, ByVal size As String) As Byte()
        If size Is Nothing Then Return File.ReadAllBytes(fileName)
        Using src As Drawing.Image = Drawing.Image.FromFile(fileName)
            Dim scale As Double = CInt(size) / Math.Max(src.Width, src.Height)
            Using thumb As New Drawing.Bitmap(src, Math.Max(1, CInt(src.Width * scale)), Math.Max(1, CInt(src.Height * scale)))
                Using ms As New MemoryStream()
                    thumb.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                    Return ms.ToArray()
                End Using
            End Using
        End Using
    End Function
#End Region
End Module
