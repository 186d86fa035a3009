''' <summary>
''' Initializes its designer controls and takes the main form's TopMost setting.
''' </summary>
Public Class frmTags
    Public Sub New()
        InitializeComponent()
        Me.TopMost = frmMain.TopMost
    End Sub
End Class
