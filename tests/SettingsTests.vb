''' <summary>
''' Checks that a setting changed before the main window closes comes back in a new window, and that
''' each show raises the startup count by one, then restores the separator.
''' </summary>
Public Class SettingsTests
    <Fact>
    Sub Settings_SurviveARestart_AndStartsAreCounted()
        Dim first As New frmMain
        first.Show()
        Dim starts As Integer = mCUE.Props.UserSet.Statistics.StartupProgram
        mCUE.Props.UserSet.ReplaceSymbol = "-"
        first.Close()
        Assert.True(File.Exists(MyProps.FileName()))

        Dim second As New frmMain
        second.Show()
        Assert.Equal(starts + 1, mCUE.Props.UserSet.Statistics.StartupProgram)
        Assert.Equal("-", mCUE.Props.UserSet.ReplaceSymbol)
        mCUE.Props.UserSet.ReplaceSymbol = "_"
        second.Close()
    End Sub
End Class
