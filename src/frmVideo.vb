Public Class frmVideo

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        Me.InitializeComponent()
        ' Copies frmMain's TopMost so a topmost main window cannot cover this dialog.
        Me.TopMost = frmMain.TopMost
        ' Добавьте инициализирующий код после вызова InitializeComponent()
    End Sub

End Class
