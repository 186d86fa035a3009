Imports System.IO, System.Text

''' <summary>
''' Takes the main window's TopMost setting on creation and hands it back when disposed.
''' </summary>
Public Class frmAR
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TopMost = frmMain.TopMost
    End Sub

    Private Sub frmAR_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.TopMost = TopMost
    End Sub

    Private Sub tsbSaveAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveAR.Click
        Dim sw As StreamWriter

        If sfdAR.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The dialog adds ".txt" to a name without an extension, and an existing file is
            ' overwritten.
            sw = New StreamWriter(sfdAR.FileName, False, Encoding.UTF8)
            sw.Write(tbARResume.Text)
            sw.Close()
        End If
    End Sub
End Class
