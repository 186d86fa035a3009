Imports System.IO

Public Class NodeSorter
    Implements IComparer

    Public Function Compare( _
       ByVal x As Object, _
       ByVal y As Object) As Integer _
    Implements IComparer.Compare

        ' A "disk" node on the left always sorts first, folders sort before files, and equal tags
        ' order by text, ignoring case.
        Dim l1 As TreeNode = DirectCast(x, TreeNode)
        Dim l2 As TreeNode = DirectCast(y, TreeNode)

        'discs mustn't be sorted

        If l1.Tag = "disk" Then Return -1

        'folders must be always above files

        If l1.Tag = "folder" Then
            If l2.Tag = "file" Then Return -1
        ElseIf l2.Tag = "folder" Then
            Return 1
        End If

        'folders from up to down
        If l1.Tag = "folder" AndAlso l2.Tag = "file" Then Return -1
        'files from down to up
        If l1.Tag = "file" AndAlso l2.Tag = "folder" Then Return 1

        'if folders and files have the same TAG

        Return StrComp(l1.Text, l2.Text, CompareMethod.Text)

    End Function
End Class

''' <summary>
''' The View and UserSet field types must also be serializable.
''' </summary>
<Serializable()> _
Public Class MyProps
    Public View As New View
    Public UserSet As New UserSet

    ''' <summary>
    ''' The settings file in the user's application-data folder.
    ''' </summary>
    Public Shared Function FileName() As String
        Return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CUE Corrector"), "Settings.xml")
    End Function

    ''' <summary>
    ''' Reads the settings; a missing or unreadable file gives the defaults.
    ''' </summary>
    Public Shared Function Load(ByVal FileName As String) As MyProps
        If File.Exists(FileName) Then
            Try
                Using sr As New StreamReader(FileName)
                    Return CType(New Xml.Serialization.XmlSerializer(GetType(MyProps)).Deserialize(sr), MyProps)
                End Using
            Catch ex As Exception
            End Try
        End If
        Return New MyProps
    End Function

    Public Sub Save(ByVal FileName As String)
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        Using sw As New StreamWriter(FileName)
            Dim xs As New Xml.Serialization.XmlSerializer(GetType(MyProps))
            xs.Serialize(sw, Me)
        End Using
    End Sub
End Class

Public Module mExplore
    ''' <summary>
    ''' Opens a file or folder with the desktop's opener (xdg-open where there is no shell
    ''' association, as under Mono on Linux).
    ''' </summary>
    Public Sub OpenExplore(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & path & """")
        Else
            Process.Start(path)
        End If
    End Sub
End Module
