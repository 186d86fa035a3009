Public Class frmCheckLogResults
    ''' <summary>
    ''' Takes the main window's TopMost setting when created.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TopMost = frmMain.TopMost
    End Sub
End Class
