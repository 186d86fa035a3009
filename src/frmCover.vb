Public Class frmCover

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent()
        TopMost = My.Forms.frmMain.TopMost

    End Sub

    Private Sub tbCoverName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbCoverName.TextChanged
        ' Only spaces count as blank, which falls back to "folder", selected so that typing
        ' replaces it; each Text assignment re-raises this handler, and the caret stays put.
        If tbCoverName.Text.Trim(" "c) = "" Then
            tbCoverName.Text = "folder"
            tbCoverName.SelectAll()
        Else
            Dim caret As Integer = tbCoverName.SelectionStart
            tbCoverName.Text = CorrectName(tbCoverName.Text, Props.UserSet.ReplaceSymbol, False)
            tbCoverName.SelectionStart = caret
        End If
    End Sub
End Class
