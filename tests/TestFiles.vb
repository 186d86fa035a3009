''' <summary>
''' Folders and files the tests make, and the program's main window as the dialogs reach it.
''' </summary>
Module TestFiles
    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "cuetest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Function WriteText(ByVal folder As String, ByVal name As String, ByVal text As String) As String
        Dim fileName As String = Path.Combine(folder, name)
        File.WriteAllText(fileName, text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        Return fileName
    End Function

    ''' <summary>
    ''' The default instance of frmMain, which every dialog talks to, shown so its settings load.
    ''' </summary>
    Function MainForm() As frmMain
        Dim f As frmMain = My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Return f
    End Function
End Module
