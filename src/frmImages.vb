Public Class frmImages

    Sub New()

        ' Этот вызов является обязательным.
        InitializeComponent()
        ' Match the main form's TopMost so this dialog is not hidden behind it.
        Me.TopMost = frmMain.TopMost
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().

    End Sub

End Class
