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
    ''' A 16-bit stereo 44.1 kHz WAV file holding the given sample bytes.
    ''' </summary>
    Function WriteWav(ByVal folder As String, ByVal name As String, ByVal data As Byte()) As String
        Dim fileName As String = Path.Combine(folder, name)
        Using w As New BinaryWriter(File.Create(fileName))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + data.Length)
            w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(2))
            w.Write(44100) : w.Write(44100 * 4) : w.Write(CShort(4)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(data.Length) : w.Write(data)
        End Using
        Return fileName
    End Function

    ''' <summary>
    ''' Runs action while closing every message box it opens; returns the texts they showed, which
    ''' Shown also holds while the action runs.
    ''' </summary>
    Public Shown As New List(Of String)

    Function AnswerMessageBoxes(ByVal action As Action) As List(Of String)
        Dim texts As List(Of String) = Shown
        texts.Clear()
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       ' Mono's message box draws its text, kept in a private field.
                                       texts.Add(String.Join(" ", f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                                           .Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))) & " " & f.Text)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Runs handle on the first dialog of type T that opens while the caller's ShowDialog runs.
    ''' </summary>
    Sub OnDialog(Of T As Form)(ByVal handle As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If f IsNot Nothing AndAlso f.Visible Then
                                       timer.Stop()
                                       handle(f)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Scrolls a text box to its end and selects all of it, as Ctrl+A does.
    ''' </summary>
    Sub SelectAllScrolled(ByVal box As TextBoxBase)
        box.Focus()
        Application.DoEvents()
        ' Mono keeps the vertical scroll bar in TextBoxBase's vscroll field.
        Dim bar As ScrollBar = CType(GetType(TextBoxBase).GetField("vscroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box), ScrollBar)
        bar.Value = bar.Maximum
        box.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread once done() holds, polling while a dialog runs.
    ''' </summary>
    Sub WhenDone(ByVal done As Func(Of Boolean), ByVal action As Action)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If done() Then
                                       timer.Stop()
                                       action()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Opens a CUE of three tracks in the main window.
    ''' </summary>
    Function OpenThreeTracks() As frmMain
        Dim f As frmMain = MainForm()
        f.OpenCUE(WriteText(NewFolder(), "three.cue", "PERFORMER ""Band""" & vbLf & "TITLE ""Album""" & vbLf & "FILE ""a.wav"" WAVE" & vbLf & _
            "  TRACK 01 AUDIO" & vbLf & "    TITLE ""One""" & vbLf & "    INDEX 01 00:00:00" & vbLf & _
            "  TRACK 02 AUDIO" & vbLf & "    TITLE ""Two""" & vbLf & "    INDEX 01 03:00:00" & vbLf & _
            "  TRACK 03 AUDIO" & vbLf & "    TITLE ""Three""" & vbLf & "    INDEX 01 06:00:00" & vbLf))
        Return f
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
