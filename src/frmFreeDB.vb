' Previews the track list for one album chosen from query results, and decides how the dialog
' closes. With several matches, the grid's selected row picks the result. Reading fills the shared
' CD object and returns a status code. getQuery and isOK record whether the current selection was
' read and whether the code was "210". OnClosing checks both flags before accepting OK.
Imports Freedb

Public Class frmFreeDB
#Region "Private objects"

    Private getQuery As Boolean = False
    Private isOK As Boolean = False
    Private code As String

#End Region


#Region "-- Methods to retrieve and preview the tracklist"

    Private Sub bShowTrackList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bShowTrackList.Click
        GetTracklist()
    End Sub


    Private Sub GetTracklist()
        Dim result As QueryResult
        If MyFreeDB.isSingleResult Then
            result = MyFreeDB.queryResult
        Else
            ' The Num column counts from 1 and coll from 0, so Num 3 reads coll(2). A row must be
            ' selected.
            result = MyFreeDB.coll(CInt(dgwSelectAlbum.SelectedRows(0).Cells("Num").Value) - 1)
        End If
        ' Read fills MyFreeDB.cd, and the returned code is kept so that ShowTrackList can run
        ' again later.
        code = MyFreeDB.m_freedb.Read(result, MyFreeDB.cd)
        ShowTrackList()
        ' This is cleared by SelectionChanged, so the flag only covers the row that is currently
        ' selected.
        getQuery = True
    End Sub

    Private Sub ShowTrackList()
        If code = "210" Then
            Dim tracks, trackTitle As String, n As Integer
            tracks = "" : n = 1
            For Each t As Track In MyFreeDB.cd.Tracks
                trackTitle = mFreeDB.ConvertISO(t.Title)
                ' Pads track numbers to two digits, so track 7 becomes "07 - title".
                tracks &= n.ToString.PadLeft(2, "0"c) & " - " & trackTitle & ControlChars.CrLf
                n += 1
            Next
            isOK = True
            rtbTrackList.Text = tracks
        Else
            rtbTrackList.Text = "Unable to retrieve cd entry. Code: " & code
            isOK = False
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        If DialogResult = DialogResult.OK Then
            If Not getQuery Then
                ' Choosing Ok gives up and closes the dialog as Cancel. Choosing Cancel keeps the
                ' dialog open.
                If MsgBox("Tracklist not retrieved." & vbCrLf & "Continue?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Ok Then
                    DialogResult = DialogResult.Cancel
                Else
                    e.Cancel = True
                End If

            ElseIf Not isOK Then
                MsgBox("Unable to retrieve cd entry", MsgBoxStyle.Critical)
                DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub dgwSelectAlbum_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgwSelectAlbum.SelectionChanged
        getQuery = False
    End Sub

    Private Sub dgwSelectAlbum_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgwSelectAlbum.CellMouseDoubleClick
        GetTracklist()
    End Sub

#End Region

#Region "-- Constructor"

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        TopMost = frmMain.TopMost
        cbEncoding.SelectedIndex = CInt(Props.UserSet.FreeDBEncoding)

    End Sub

    Private Sub frmFreeDB_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.TopMost = TopMost
    End Sub

#End Region

    Private Sub cbEncoding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEncoding.SelectedIndexChanged
        ' Setting SelectedIndex in the constructor raises this event while the combo is unfocused,
        ' so the stored setting is not rewritten then.
        If Not cbEncoding.Focused Then Exit Sub
        Props.UserSet.FreeDBEncoding = CType(cbEncoding.SelectedIndex, UserSet.eFreeDBEncoding)
        'Listing Interprete - Album
        For Each row As DataGridViewRow In dgwSelectAlbum.Rows
            ' The defArtist and defAlbum columns keep the raw text, so each conversion starts from
            ' the original rather than from converted text.
            row.Cells("Artist").Value = mFreeDB.ConvertISO(CStr(row.Cells("defArtist").Value))
            row.Cells("Album").Value = mFreeDB.ConvertISO(CStr(row.Cells("defAlbum").Value))
        Next
        ShowTrackList()
    End Sub
End Class
