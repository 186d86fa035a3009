Public Class frmUpdate

    Private Sub bCheckUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bCheckUpdate.Click
        ' Set before the download starts, so it is already in place when the background download
        ' completes.
        myAppPref.ShowDialog = True
        WEB.DownloadDataInBackground(myAppPref.CheckUpdateURI)
    End Sub

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        Me.InitializeComponent()
        Me.TopMost = frmMain.TopMost
        ' Добавьте инициализирующий код после вызова InitializeComponent()

    End Sub

End Class
