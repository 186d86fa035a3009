' Lets the user pick a release in a grid, fetches its XML from the web service at
' myAppPref.DiscogsURI, lists its track titles and shows up to two cover thumbnails. It can also
' download the full-size primary image in the background. getTracklist fills trackList, m_xmld and
' fromLink and sets the isOK and getQuery flags; a selection change clears getQuery, and OnClosing
' checks both flags when the form closes with OK. Double-clicking the primary thumbnail stores a
' save path in whereToSave and starts BackgroundWorker1. Its DoWork reads fromLink and reports
' back through Invoke to ChangeTexts and DownloadComplete on the UI thread.
Imports CUE_Corrector.mCUE
Imports System.Xml
Imports System.IO
Imports System.Text
Imports System.Net

Partial Public Class frmDiscogs
    ''' <summary>
    ''' True once a tracklist fetch has been attempted for the current selection, whether or not it
    ''' succeeded.
    ''' </summary>
    Private getQuery As Boolean = False
    ''' <summary>
    ''' True only when the release XML was loaded and parsed without an exception.
    ''' </summary>
    Private isOK As Boolean = False
    'Istanzio un nuovo XmlDocument
    Public m_xmld As XmlDocument
    ''' <summary>
    ''' Holds the titles in document order and is rebuilt by each fetch.
    ''' </summary>
    Public trackList As List(Of String)
    ''' <summary>
    ''' Full-size "uri" of the first image; the download reads it, and the save dialog takes its
    ''' name and extension from it.
    ''' </summary>
    Private fromLink As String
    Private whereToSave As String

    Private Sub bShowTrackList_Click(sender As Object, e As System.EventArgs) Handles bShowTrackList.Click
        getTracklist()
    End Sub

    Private Sub getTracklist()
        Dim release As String = dgwSelectAlbum.SelectedRows(0).Cells("uri").Value
        ' Keeps the text from the last slash onward, e.g. "x/release/12345" gives "/12345", so the
        ' concatenation below adds no slash of its own.
        release = release.Substring(release.LastIndexOf("/"))
        Dim uri As String = myAppPref.DiscogsURI & "/release" & release & "?f=xml&api_key=YOUR_API_KEY"
        Try
            ' Cleared first so covers of the previous release do not stay when the new one has
            ' none or the fetch fails.
            pbPrimary.Image = Nothing
            pbSecondary.Image = Nothing

            '/* * * * * METHOD WITH IMAGES * * *
            Dim httpReq As HttpWebRequest = DirectCast(WebRequest.Create(uri), HttpWebRequest)

            ' Lets a gzip-compressed response be read as plain text below.
            httpReq.AutomaticDecompression = DecompressionMethods.GZip

            Dim httpResp As HttpWebResponse = DirectCast(httpReq.GetResponse(), HttpWebResponse)
            Dim str As Stream = httpResp.GetResponseStream()
            Dim sr As New StreamReader(str, Encoding.UTF8)
            Dim xmlResult As String = sr.ReadToEnd()
            sr.Close()
            m_xmld = New XmlDocument()
            m_xmld.LoadXml(xmlResult)
            'Operazione possibile solo dopo aver letto il documento con "Load"
            Dim nodelist As XmlNodeList = m_xmld.SelectNodes("resp/release/tracklist")
            Dim trackText As String = ""
            Dim i As Integer = 1
            trackList = New List(Of String)
            'Scorro tutti i nodes che ho trovato
            Dim tracklistNode As XmlNode

            For Each tracklistNode In nodelist
                ' Every child of a tracklist element is treated as a track. A child without a
                ' "title" element throws here and ends in the Catch block.
                For Each trackNode As XmlNode In tracklistNode
                    Dim trackTitle As String = trackNode("title").InnerText
                    trackList.Add(trackTitle)
                    ' Example: i = 3 and title "Intro" give "03 - Intro"; PadLeft only pads, so
                    ' 100 stays "100".
                    trackText &= i.ToString.PadLeft(2, "0"c) & " - " & trackTitle & vbNewLine
                    i += 1
                Next
            Next
            ' Set before the image part, so an exception while reading images still lands in
            ' Catch, which clears the text and resets this flag.
            isOK = True
            rtbTrackList.Text = trackText
            nodelist = m_xmld.SelectNodes("resp/release/images")

            If nodelist.Count > 0 Then
                ' The first child of the first images element supplies both the thumbnail (uri150)
                ' and the full-size link (uri); the second images element, if any, fills the
                ' secondary picture.
                Dim image_url As String = nodelist.Item(0).FirstChild.Attributes.GetNamedItem("uri150").Value
                pbPrimary.ImageLocation = image_url
                fromLink = nodelist.Item(0).FirstChild.Attributes.GetNamedItem("uri").Value

                If nodelist.Count > 1 Then
                    image_url = nodelist.Item(1).FirstChild.Attributes.GetNamedItem("uri150").Value
                    pbSecondary.ImageLocation = image_url
                End If

            End If

        Catch ex As Exception
            rtbTrackList.Text = ""
            isOK = False
        End Try
        ' Set after both success and failure, so OnClosing can tell "never tried" from "tried and
        ' failed".
        getQuery = True
    End Sub

    Public Sub DownloadComplete(ByVal cancelled As Boolean)
        ProgressBar1.Visible = False
        If cancelled = True Then
            MessageBox.Show("Download aborted", myAppPref.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Successfully downloaded!", myAppPref.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only percent is used; length and position are ignored.
    ''' </summary>
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer)
        If Not ProgressBar1.Visible Then ProgressBar1.Visible = True
        ProgressBar1.Value = percent
    End Sub
    ''' <summary>
    ''' Runs on the worker thread, so every UI update goes through Invoke with the delegates.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim mDone As DownloadCompleteSafe
        Dim fileSize As Long
        Dim DownloadedBytes As Integer
        Dim percentDone As Short
        Dim mChange As ChangeTextsSafe
        Dim HttpReq As HttpWebRequest
        Dim HttpRes As HttpWebResponse
        Try
            HttpReq = WebRequest.Create(fromLink)
            HttpRes = HttpReq.GetResponse
        Catch ex As Exception
            MessageBox.Show("An error occurred while downloading file. Possibe causes:" & vbNewLine & "1) File doesn't exist" & vbNewLine & "2) Remote server error", myAppPref.AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed request ends with cancelled = True, which hides the bar and reports the
            ' download as aborted.
            Dim mDisabled As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Invoke(mDisabled, True)
            Exit Sub

        End Try
        fileSize = HttpRes.ContentLength
        mChange = New ChangeTextsSafe(AddressOf ChangeTexts)
        Invoke(mChange, fileSize, 0, 0)
        ' FileMode.Create overwrites an existing file at the chosen path.
        Dim FStream As New FileStream(whereToSave, FileMode.Create)
        Do
            ' Cancellation is checked before each 4096-byte read; the partial file is deleted
            ' after the loop.
            If BackgroundWorker1.CancellationPending Then Exit Do
            Dim ReadBytes(4095) As Byte
            Dim intBytesRead As Integer = HttpRes.GetResponseStream.Read(ReadBytes, 0, 4096)
            DownloadedBytes += intBytesRead
            ' Example: 8192 of 40960 bytes gives 8192 * 100 / 40960 = 20.
            ' A response without a length (-1) shows no progress.
            If fileSize > 0 Then percentDone = CShort((DownloadedBytes * 100) / fileSize)
            Invoke(mChange, fileSize, DownloadedBytes, percentDone)
            ' A read of zero bytes marks the end of the stream; progress is reported once more
            ' before leaving.
            If intBytesRead = 0 Then Exit Do
            FStream.Write(ReadBytes, 0, intBytesRead)


        Loop
        HttpRes.GetResponseStream.Close()
        FStream.Close()
        If BackgroundWorker1.CancellationPending Then
            File.Delete(whereToSave)
            Dim mDisabled As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Invoke(mDisabled, True)
            Exit Sub
        End If
        mDone = New DownloadCompleteSafe(AddressOf DownloadComplete)
        Invoke(mDone, False)
    End Sub

    ''' <summary>
    ''' With OK but no attempt, the user chooses between closing as Cancel and staying open; with a
    ''' failed attempt, the form closes as Cancel.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        Dim result As DialogResult
        If Me.DialogResult = DialogResult.OK Then
            If Not getQuery Then
                result = MsgBox("Tracklist not retrieved." & vbNewLine & "Continue?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical)

                If result = MsgBoxResult.Ok Then
                    Me.DialogResult = DialogResult.Cancel
                Else
                    e.Cancel = True
                End If
            ElseIf Not isOK Then
                result = MsgBox("Unable to retrieve cd entry", MsgBoxStyle.Critical)
                Me.DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub dgwSelectAlbum_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgwSelectAlbum.SelectionChanged
        ' Any new selection invalidates the previous fetch until getTracklist runs again.
        getQuery = False
        ' Mono raises this also while the old row is deselected and none is selected yet.
        If dgwSelectAlbum.SelectedRows.Count = 0 Then Exit Sub
        rtbSummary.Text = dgwSelectAlbum.SelectedRows(0).Cells("summary").Value
    End Sub


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.TopMost = My.Forms.frmMain.TopMost
    End Sub
    Private Sub frmDiscogs_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        My.Forms.frmMain.TopMost = Me.TopMost
    End Sub

    Private Sub dgwSelectAlbum_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgwSelectAlbum.CellMouseDoubleClick
        getTracklist()
    End Sub

    Private Sub pbPrimary_DoubleClick(sender As Object, e As System.EventArgs) Handles pbPrimary.DoubleClick
        ' Acts only once the thumbnail has actually loaded.
        If pbPrimary.Image IsNot Nothing Then
            If NEWCUE.Summary.srcFullPath IsNot Nothing AndAlso Directory.Exists(NEWCUE.Summary.srcFullPath) Then
                SaveFileDialog1.InitialDirectory = NEWCUE.Summary.srcFullPath
            Else
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            End If
            SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(fromLink)
            ' Builds the filter from fromLink's extension without its dot, e.g. ".jpg" gives "jpg
            ' files (*.jpg)|*.jpg".
            SaveFileDialog1.Filter = String.Format("{0} files (*.{0})|*.{0}", Path.GetExtension(fromLink).Substring(1))
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Must be set before RunWorkerAsync, because DoWork writes to this path.
                whereToSave = SaveFileDialog1.FileName
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If


    End Sub

    Private Sub EncodingMenuClick(sender As Object, e As System.EventArgs)
    End Sub
End Class
