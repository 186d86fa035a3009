''' <summary>
''' Fills two labels with the StartupProgram and EditedCUE statistics from the user settings when
''' the form is built, and copies the main form's TopMost setting; the reset button sets both labels
''' to zero.
''' </summary>
Public Class frmStatistics
    Public Sub New()
        InitializeComponent()
        Me.TopMost = frmMain.TopMost
        ShowStatistics()
    End Sub
    Public Sub ShowStatistics()
        lStartupProgram.Text = mCUE.Props.UserSet.Statistics.StartupProgram
        lEditedCUE.Text = mCUE.Props.UserSet.Statistics.EditedCUE
    End Sub
    Private Sub bReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bReset.Click
        lStartupProgram.Text = 0
        lEditedCUE.Text = 0
    End Sub
End Class
