''' <summary>
''' frmDiscogs' callbacks from its download thread, in the form of DownloadComplete and
''' ChangeTexts.
''' </summary>
Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer)

''' <summary>
''' The update check: the version file is downloaded in the background, then the user is told
''' whether a newer version exists.
''' </summary>
Public Module WEB
    Public Sub DownloadDataInBackground(ByVal uri As String)
        Dim client As New System.Net.WebClient()
        AddHandler client.DownloadDataCompleted, AddressOf DownloadDataCompleted
        client.DownloadDataAsync(New Uri(uri))
    End Sub

    Private Sub DownloadDataCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadDataCompletedEventArgs)
        Dim message As String
        If e.Error IsNot Nothing Then
            message = If(myAppPref.ShowDialog, "The update check failed: " & e.Error.Message, "")
        Else
            message = UpdateMessage(System.Text.Encoding.ASCII.GetString(e.Result))
        End If
        CType(sender, System.Net.WebClient).Dispose()
        If message <> "" Then MsgBox(message, MsgBoxStyle.Information, myAppPref.AppName)
    End Sub

    ''' <summary>
    ''' What to tell about the version in the file: a newer one always, the same or an older one
    ''' only when the user asked (myAppPref.ShowDialog).
    ''' </summary>
    Public Function UpdateMessage(ByVal versionText As String) As String
        Dim newest As Version = Nothing
        Dim current As Version = GetType(WEB).Assembly.GetName().Version
        If Not Version.TryParse(versionText.Trim(), newest) Then
            Return If(myAppPref.ShowDialog, "The update check failed: no version in the answer", "")
        End If
        If newest > current Then Return "A newer version is available: " & newest.ToString & " (this is " & current.ToString & ")"
        Return If(myAppPref.ShowDialog, "You have the newest version: " & current.ToString, "")
    End Function
End Module
