' Stand-in for the Freedb client library the program was written against: a small CDDB client
' over HTTP (cddb.cgi), with only the members the program calls. Server text is kept as
' ISO-8859-1 characters, so mFreeDB.ConvertISO can read it again in the chosen encoding.
Namespace Global.Freedb
    Public Class QueryResult
        Public Category As String = ""
        Public Discid As String = ""
        Public Artist As String = ""
        Public Title As String = ""
        ''' <summary>
        ''' Parses "category discid Artist / Title", as a query answer lists a match.
        ''' </summary>
        Public Sub New(ByVal line As String)
            Dim parts As String() = line.Split(New Char() {" "c}, 3)
            Category = parts(0)
            If parts.Length > 1 Then Discid = parts(1)
            If parts.Length > 2 Then
                Dim slash As Integer = parts(2).IndexOf(" / ")
                If slash > -1 Then
                    Artist = parts(2).Substring(0, slash).Trim()
                    Title = parts(2).Substring(slash + 3).Trim()
                Else
                    Artist = parts(2).Trim()
                    Title = parts(2).Trim()
                End If
            End If
        End Sub
    End Class

    Public Class QueryResultCollection
        Inherits List(Of QueryResult)
    End Class

    Public Class Track
        Public Title As String = ""
    End Class

    Public Class CDEntry
        Public Artist As String = ""
        Public Title As String = ""
        Public Year As String = ""
        Public Genre As String = ""
        Public Tracks As New List(Of Track)
    End Class

    Public Class FreedbHelper
        Public UserName As String
        Public Hostname As String
        Public ClientName As String
        Public Version As String
        Public ProtocolLevel As String
        ''' <summary>
        ''' The cddb.cgi address, e.g. http://127.0.0.1:8765/~cddb/cddb.cgi.
        ''' </summary>
        Public MainSite As String = ""

        Private Function SendCommand(ByVal command As String) As String()
            Dim address As String = MainSite & "?cmd=" & Uri.EscapeDataString(command).Replace("%20", "+") & _
                "&hello=" & String.Join("+", UserName, Hostname, ClientName, Version) & "&proto=" & ProtocolLevel
            Using client As New System.Net.WebClient()
                Dim text As String = System.Text.Encoding.GetEncoding(28591).GetString(client.DownloadData(address))
                Return text.Replace(vbCr, "").Split(New Char() {vbLf(0)})
            End Using
        End Function

        ''' <summary>
        ''' Sends "cddb query" with the disc id, track count, track offsets and length in seconds,
        ''' e.g. "7a0a9a0b 11 150 21052 ... 2714". Returns the answer code: 200 fills result, 210
        ''' and 211 fill results, 202 is no match.
        ''' </summary>
        Public Function Query(ByVal querystring As String, ByRef result As QueryResult, ByRef results As QueryResultCollection) As String
            Dim lines As String() = SendCommand("cddb query " & querystring)
            Dim code As String = lines(0).Split(" "c)(0)
            Select Case code
                Case "200"
                    result = New QueryResult(lines(0).Substring(4))
                Case "210", "211"
                    results = New QueryResultCollection()
                    For i As Integer = 1 To lines.Length - 1
                        If lines(i) = "." Then Exit For
                        If lines(i) <> "" Then results.Add(New QueryResult(lines(i)))
                    Next
            End Select
            Return code
        End Function

        ''' <summary>
        ''' Sends "cddb read" for the match and fills cd from the xmcd entry. Returns the answer
        ''' code, 210 on success.
        ''' </summary>
        Public Function Read(ByVal result As QueryResult, ByRef cd As CDEntry) As String
            Dim lines As String() = SendCommand("cddb read " & result.Category & " " & result.Discid)
            Dim code As String = lines(0).Split(" "c)(0)
            If code <> "210" Then Return code
            cd = New CDEntry()
            cd.Genre = result.Category
            Dim titles As New SortedDictionary(Of Integer, String)
            For i As Integer = 1 To lines.Length - 1
                Dim line As String = lines(i)
                If line = "." Then Exit For
                If line.StartsWith("#") OrElse line.IndexOf("="c) < 0 Then Continue For
                Dim key As String = line.Substring(0, line.IndexOf("="c))
                Dim value As String = line.Substring(key.Length + 1)
                If key = "DTITLE" Then
                    Dim slash As Integer = value.IndexOf(" / ")
                    If slash > -1 Then
                        cd.Artist &= value.Substring(0, slash)
                        cd.Title &= value.Substring(slash + 3)
                    Else
                        cd.Title &= value
                    End If
                ElseIf key = "DYEAR" Then
                    cd.Year = value
                ElseIf key = "DGENRE" Then
                    cd.Genre = value
                ElseIf key.StartsWith("TTITLE") Then
                    ' A long title may run over several TTITLEn lines, which are joined.
                    Dim n As Integer = CInt(key.Substring(6))
                    If titles.ContainsKey(n) Then titles(n) &= value Else titles(n) = value
                End If
            Next
            For Each title As String In titles.Values
                Dim t As New Track()
                t.Title = title
                cd.Tracks.Add(t)
            Next
            Return code
        End Function
    End Class
End Namespace
