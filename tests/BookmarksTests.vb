''' <summary>
''' Drives the main form and its bookmark and statistics dialogs through menu clicks, checking what
''' reaches mCUE.Props.UserSet. Each dialog is handled by a lambda given to OnDialog before the
''' click that opens it; the lambda clicks the dialog's buttons. The bookmark list is shared state,
''' so each bookmark test clears it before and after.
''' </summary>
Public Class BookmarksTests
    Private Function Bookmark(ByVal name As String, ByVal location As String) As UserSet.SBookmarks
        ' startFirstNode is the path's root; on "/music/adir" that is "/", the value the first
        ' test expects.
        Return New UserSet.SBookmarks With {.Name = name, .startFirstNode = Path.GetPathRoot(location), .startLocation = location}
    End Function

    <Fact>
    Sub Bookmarks_AddListOpenAndSurviveARestart()
        Dim f As frmMain = MainForm()
        Dim folder As String = Path.Combine(NewFolder(), "album")
        Directory.CreateDirectory(folder)
        WriteWav(folder, "01 - One.wav", New Byte(3) {})
        mCUE.Props.UserSet.Bookmarks.Clear()
        f.OpenBookmark(Bookmark("", folder))
        Assert.Equal(folder, f.tvFolders.SelectedNode.Name)
        f.tsmiAddBookmark.PerformClick()
        ' The empty-named bookmark is added under the folder's last part, "album", with root "/".
        Assert.Equal({"album|/|" & folder}, mCUE.Props.UserSet.Bookmarks.Select(Function(b) b.Name & "|" & b.startFirstNode & "|" & b.startLocation).ToArray())

        ' Organize: the name is changed and kept on OK, and it outlives a restart.
        OnDialog(Of frmBookmarks)(Sub(d)
                                      d.dgvBookmarks.Rows(0).Cells("cName").Value = "Favourite"
                                      d.bOK.PerformClick()
                                  End Sub)
        f.tsmiOrganizeBookmarks.PerformClick()
        ' Saving and loading the settings file again stands in for a restart, so the renamed
        ' bookmark must survive being written and read back.
        mCUE.Props.Save(MyProps.FileName())
        mCUE.Props = MyProps.Load(MyProps.FileName())
        ' Moving the selection away first means the check after the click only passes if opening
        ' the bookmark selects the folder again.
        f.tvFolders.SelectedNode = f.tvFolders.Nodes(0)
        f.tsmiBookmarks.ShowDropDown()
        ' Single fails unless exactly one drop-down item is named "Favourite".
        Dim item As ToolStripItem = f.tsmiBookmarks.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Favourite")
        f.tsmiBookmarks.HideDropDown()
        item.PerformClick()
        Assert.Equal(folder, f.tvFolders.SelectedNode.Name)
        ' The track title "One" is taken from the file name "01 - One.wav".
        Assert.Equal("One", f.dgvMain.Rows(0).Cells("Title").Value)
        mCUE.Props.UserSet.Bookmarks.Clear()
    End Sub

    <Fact>
    Sub OrganizeBookmarks_MovesDeletesAndNamesUnnamedOnes()
        Dim f As frmMain = MainForm()
        mCUE.Props.UserSet.Bookmarks.Clear()
        For Each name As String In {"a", "b", "c", "d"}
            mCUE.Props.UserSet.Bookmarks.Add(Bookmark(name, "/music/" & name & "dir"))
        Next
        mCUE.Props.UserSet.Bookmarks.Add(Bookmark("", "/music/unnamed"))
        OnDialog(Of frmBookmarks)(Sub(d)
                                      ' An unnamed bookmark is shown with its folder's last part,
                                      ' "unnamed".
                                      Assert.Equal("unnamed", d.dgvBookmarks.Rows(4).Cells("cName").Value)
                                      ' Traced: a,b,c,d,unnamed; c up gives a,c,b,d; a down gives
                                      ' c,a,b,d; deleting row 3 drops d, leaving c,a,b,unnamed.
                                      d.dgvBookmarks.CurrentCell = d.dgvBookmarks.Rows(2).Cells(0)
                                      d.bMoveUp.PerformClick()
                                      d.dgvBookmarks.CurrentCell = d.dgvBookmarks.Rows(0).Cells(0)
                                      d.bMoveDown.PerformClick()
                                      d.dgvBookmarks.CurrentCell = d.dgvBookmarks.Rows(3).Cells(0)
                                      d.bDelete.PerformClick()
                                      d.bOK.PerformClick()
                                  End Sub)
        f.tsmiOrganizeBookmarks.PerformClick()
        Assert.Equal({"c", "a", "b", "unnamed"}, mCUE.Props.UserSet.Bookmarks.Select(Function(b) b.Name).ToArray())
        mCUE.Props.UserSet.Bookmarks.Clear()
    End Sub

    <Fact>
    Sub Statistics_ResetThenOKStoresZeros_CancelKeepsThem()
        Dim f As frmMain = MainForm()
        Dim us As UserSet = mCUE.Props.UserSet
        ' Nonzero counts make the reset observable: Cancel must keep 7, OK must store 0.
        us.Statistics.StartupProgram = 7 : us.Statistics.EditedCUE = 3
        OnDialog(Of frmStatistics)(Sub(d)
                                       Assert.Equal("7", d.lStartupProgram.Text)
                                       d.bReset.PerformClick()
                                       d.bCancel.PerformClick()
                                   End Sub)
        f.tsmiStatistics.PerformClick()
        Assert.Equal(7, us.Statistics.StartupProgram)
        OnDialog(Of frmStatistics)(Sub(d)
                                       d.bReset.PerformClick()
                                       d.bOK.PerformClick()
                                   End Sub)
        f.tsmiStatistics.PerformClick()
        Assert.Equal(0, us.Statistics.StartupProgram)
        Assert.Equal(0, us.Statistics.EditedCUE)
    End Sub
End Class
