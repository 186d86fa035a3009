Public Class frmCover

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent()
        TopMost = My.Forms.frmMain.TopMost

    End Sub

    Private Sub tbCoverName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbCoverName.TextChanged
        ' Only spaces count as blank, which falls back to "folder"; each Text assignment re-raises
        ' this handler.
        If tbCoverName.Text.Trim(" "c) = "" Then
            tbCoverName.Text = "folder"
        Else
            tbCoverName.Text = CorrectName(tbCoverName.Text, Props.UserSet.ReplaceSymbol, False)
        End If
    End Sub
End Class
