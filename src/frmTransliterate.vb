Public Class frmTransliterate

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        Me.InitializeComponent()
        ' Takes frmMain's TopMost so this dialog is not hidden behind a topmost main window.
        Me.TopMost = frmMain.TopMost
        ' Добавьте инициализирующий код после вызова InitializeComponent()
    End Sub

    Private Sub frmTransliterate_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' Copies TopMost back to frmMain on disposal.
        frmMain.TopMost = Me.TopMost
    End Sub
End Class
