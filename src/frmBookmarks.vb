' Shows the user's bookmarks in an editable grid and writes them back. The constructor copies
' TopMost from frmMain and fills the grid from mCUE.Props.UserSet.Bookmarks. The move and delete
' buttons only rearrange grid rows. The stored list is replaced from the grid only when OK is
' clicked. On both load and save, a blank name becomes the file name of the start location.
Imports System.IO
Public Class frmBookmarks
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TopMost = frmMain.TopMost
        createDGVBookmarks()
    End Sub

    Public Sub createDGVBookmarks()
        Dim row As String()
        For Each Bookmark As UserSet.SBookmarks In mCUE.Props.UserSet.Bookmarks
            ' In old versions name field was not present. So add it
            If Bookmark.Name = "" Then Bookmark.Name = Path.GetFileName(Bookmark.startLocation)

            row = New String() {Bookmark.Name, Bookmark.startFirstNode, Bookmark.startLocation}
            dgvBookmarks.Rows.Add(row)
        Next
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        ' The list is cleared and rebuilt in the grid's current row order, so grid order becomes
        ' bookmark order.
        mCUE.Props.UserSet.Bookmarks.Clear()

        Dim B As UserSet.SBookmarks
        For Each row As DataGridViewRow In dgvBookmarks.Rows
            B.Name = CStr(row.Cells("cName").Value)
            B.startFirstNode = CStr(row.Cells("cstartFirstNode").Value)
            B.startLocation = CStr(row.Cells("cstartLocation").Value)

            If B.Name = "" Then B.Name = Path.GetFileName(B.startLocation)

            mCUE.Props.UserSet.Bookmarks.Add(B)
        Next
    End Sub

    Private Sub bMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMoveUp.Click
        If dgvBookmarks.SelectedRows.Count = 0 Then Exit Sub

        Dim i As Integer = dgvBookmarks.SelectedRows(0).Index
        If i <> 0 Then
            Dim prevRowRemove As DataGridViewRow = dgvBookmarks.Rows(i - 1)
            dgvBookmarks.Rows.Remove(prevRowRemove)
            ' With i taken from SelectedRows(0) and n selected rows, the row above is removed and
            ' reinserted at i+n-1. Example: rows 3-4 selected, i=3, n=2; row 2 is removed, the
            ' block shifts to 2-3, and the old row 2 goes back in at 4.
            dgvBookmarks.Rows.Insert(i + (dgvBookmarks.SelectedRows.Count - 1), prevRowRemove)
        End If
    End Sub

    Private Sub bMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMoveDown.Click
        If dgvBookmarks.SelectedRows.Count = 0 Then Exit Sub

        Dim i As Integer = dgvBookmarks.SelectedRows(dgvBookmarks.SelectedRows.Count - 1).Index
        If i <> dgvBookmarks.Rows.Count - 1 Then
            Dim nextRowRemove As DataGridViewRow = dgvBookmarks.Rows(i + 1)
            dgvBookmarks.Rows.Remove(nextRowRemove)
            ' With one selected row at i=3, row 4 is removed and reinserted at 3, so the selected
            ' row moves down to 4.
            dgvBookmarks.Rows.Insert(i + (dgvBookmarks.SelectedRows.Count - 1), nextRowRemove)
        End If
    End Sub

    Private Sub bDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDelete.Click
        If dgvBookmarks.SelectedRows.Count = 0 Then Exit Sub

        ' Only the row at SelectedRows(0) is deleted per click.
        Dim i As Integer = dgvBookmarks.SelectedRows(0).Index
        Dim row As DataGridViewRow = dgvBookmarks.Rows(i)
        dgvBookmarks.Rows.Remove(row)
    End Sub
End Class
