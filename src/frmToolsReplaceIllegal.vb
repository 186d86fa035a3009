''' <summary>
''' Empties the replacement box whenever its whole text occurs within the set of characters Windows
''' forbids in file names, such as a lone slash, and copies the main form's TopMost setting.
''' </summary>
Public Class frmToolsReplaceIllegal
    Private Sub tbReplaceIllegal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbReplaceIllegal.TextChanged
        Dim sIllegalSymbols As String = "/\<>:?*|"""
        If sIllegalSymbols.IndexOf(tbReplaceIllegal.Text) <> -1 Then tbReplaceIllegal.Text = ""
    End Sub
    Public Sub New()
        InitializeComponent()
        Me.TopMost = frmMain.TopMost
    End Sub
End Class
