''' <summary>
''' Drives the main form through a three-track sheet whose titles start as One, Two and Three, with
''' Band as performer. Each test checks that one way of editing writes back to both the grid and the
''' generated sheet text in tbCUE: album fields, grid cells, the advanced tag dialog, mask import
''' and text import. Dialog tests register a handler with OnDialog before the menu click that opens
''' the dialog, so the handler acts as the user while the dialog is shown. The asserts after the
''' click then see what it saved. The last test calls the text helpers of mCUE directly, without a
''' form.
''' </summary>
Public Class EditTests
    ''' <summary>
    ''' Reads the Title column of every grid row in row order, so a test can compare all track
    ''' titles with one array.
    ''' </summary>
    Private Function Titles(ByVal f As frmMain) As String()
        Return f.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)).ToArray()
    End Function

    <Fact>
    Sub AlbumFieldsAndGridCells_EditTheSheet()
        Dim f As frmMain = OpenThreeTracks()
        f.tbTitle.Text = "Renamed Album"
        ' Editing a cell is enough: the assert below expects the sheet text to gain a SONGWRITER
        ' line under track two's PERFORMER line with no further call.
        f.dgvMain.Rows(1).Cells("Songwriter").Value = "Writer"
        Assert.Equal("Renamed Album", mCUE.NEWCUE.Title.Title)
        Assert.Contains("TITLE ""Renamed Album""", f.tbCUE.Text)
        Assert.Contains("    TITLE ""Two""" & vbCrLf & "    PERFORMER ""Band""" & vbCrLf & "    SONGWRITER ""Writer""", f.tbCUE.Text)
    End Sub

    <Fact>
    Sub AdvancedTags_SavesAndSteps()
        Dim f As frmMain = OpenThreeTracks()
        f.dgvMain.ClearSelection()
        f.dgvMain.Rows(0).Selected = True
        ' The handler is registered first because the menu click after it is what opens the
        ' dialog.
        OnDialog(Of frmAdvancedTags)(Sub(d)
                                         Assert.Equal("One", d.cbTitle.Text)
                                         ' The dropdown offers the other tracks' titles, not the
                                         ' current one.
                                         Assert.Equal({"Two", "Three"}, d.cbTitle.Items.Cast(Of String).ToArray())
                                         d.cISRC.Checked = True
                                         d.cbISRC.Text = "USABC0000001"
                                         ' Save and next stores the ISRC on track 0 and moves both
                                         ' the dialog and the grid selection to track 1, so the
                                         ' title edit after it lands on track 1.
                                         d.bSaveAndNext.PerformClick()
                                         Assert.Equal(1, d.CurNum)
                                         Assert.True(f.dgvMain.Rows(1).Selected)
                                         d.cTitle.Checked = True
                                         d.cbTitle.Text = "Second"
                                         d.bOK.PerformClick()
                                     End Sub)
        f.tsmiAdvancedTags.PerformClick()
        Assert.Equal({"One", "Second", "Three"}, Titles(f))
        ' The ISRC line is written between the track's PERFORMER line and its INDEX 01 line.
        Assert.Contains("    TITLE ""One""" & vbCrLf & "    PERFORMER ""Band""" & vbCrLf & "    ISRC USABC0000001" & vbCrLf & "    INDEX 01", f.tbCUE.Text)
        ' The second track had no ISRC, and an empty one is not added.
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(f.tbCUE.Text, "ISRC").Count)
    End Sub

    <Fact>
    Sub AdvancedTags_StopsAtTheFirstAndLastTrack_AndCancelSavesNothing()
        Dim f As frmMain = OpenThreeTracks()
        f.dgvMain.ClearSelection()
        ' The last of the three rows is selected, so next has nowhere to go.
        f.dgvMain.Rows(2).Selected = True
        OnDialog(Of frmAdvancedTags)(Sub(d)
                                         d.bSaveAndNext.PerformClick()
                                         ' At the last track the click leaves CurNum at 2 and
                                         ' disables next.
                                         Assert.Equal(2, d.CurNum)
                                         Assert.False(d.bSaveAndNext.Enabled)
                                         ' Three steps back from 2 pass 1 and reach 0; the third
                                         ' is a no-op, so CurNum stays at 0 and only previous is
                                         ' disabled.
                                         d.bSaveAndPrev.PerformClick()
                                         d.bSaveAndPrev.PerformClick()
                                         d.bSaveAndPrev.PerformClick()
                                         Assert.Equal(0, d.CurNum)
                                         Assert.False(d.bSaveAndPrev.Enabled)
                                         Assert.True(d.bSaveAndNext.Enabled)
                                         d.cTitle.Checked = True
                                         d.cbTitle.Text = "Not saved"
                                         ' Cancel drops the unsaved title, as the titles asserted
                                         ' after the click show.
                                         d.bCancel.PerformClick()
                                     End Sub)
        f.tsmiAdvancedTags.PerformClick()
        Assert.Equal({"One", "Two", "Three"}, Titles(f))
    End Sub

    <Fact>
    Sub Import_WritesTheMaskedLinesIntoTheTracks()
        Dim f As frmMain = OpenThreeTracks()
        ' The stored mask differs from the one typed below, so the last assert shows that OK
        ' writes the dialog's mask back to the settings.
        mCUE.Props.UserSet.SelectedImportMask = "%NN%. %tracktitle%"
        OnDialog(Of frmImport)(Sub(d)
                                   d.cbMask.Text = "%NN%. %trackperformer% - %tracktitle%"
                                   d.rtbImport.Text = "01. Guest - First (Live)" & vbLf & "this line does not fit" & vbLf & "03. Band - Last"
                                   ' Rows refresh as the text changes: the first line splits into
                                   ' number, performer and title, and the fourth column stays
                                   ' empty.
                                   Assert.Equal({"01", "Guest", "First (Live)", ""}, d.dgvMain.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray())
                                   ' A line that does not fit the mask gives an empty row, and
                                   ' after OK that track keeps its old title Two.
                                   Assert.Equal("", CStr(d.dgvMain.Rows(1).Cells("Title").Value))
                                   ' A lone placeholder takes the whole line; "_" and "(" in a mask are plain text.
                                   For Each c As String() In {New String() {"%tracktitle%", "01_Song (Live)"}, New String() {"%NN%_%tracktitle%", "Song (Live)"}, New String() {"Track (", ""}}
                                       d.cbMask.Text = c(0)
                                       d.rtbImport.Text = "01_Song (Live)"
                                       Assert.Equal(c(1), CStr(d.dgvMain.Rows(0).Cells("Title").Value))
                                   Next
                                   ' Mask and text are set again because the loop left other
                                   ' values in them.
                                   d.cbMask.Text = "%NN%. %trackperformer% - %tracktitle%"
                                   d.rtbImport.Text = "01. Guest - First (Live)" & vbLf & "this line does not fit" & vbLf & "03. Band - Last"
                                   d.bOK.PerformClick()
                               End Sub)
        f.tsmiImport.PerformClick()
        Assert.Equal({"First (Live)", "Two", "Last"}, Titles(f))
        Assert.Equal("Guest", f.dgvMain.Rows(0).Cells("Performer").Value)
        Assert.Equal("%NN%. %trackperformer% - %tracktitle%", mCUE.Props.UserSet.SelectedImportMask)
    End Sub

    <Fact>
    Sub ImportFromText_TurnsTheEditedItemsIntoTitles()
        Dim f As frmMain = OpenThreeTracks()
        OnDialog(Of frmImportFromText)(Sub(d)
                                           Assert.Equal({"One", "Two", "Three"}, d.dgwImport.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Item").Value)).ToArray())
                                           d.rtbImport.Text = "1. first song" & vbLf & "2. second song" & vbLf & "3. third song"
                                           ' Clear number strips the leading "1. " prefixes, and
                                           ' proper case capitalises each word before the items go
                                           ' to the grid.
                                           d.tsmiClearNumber.PerformClick()
                                           d.tsmiCaseProper.PerformClick()
                                           d.bToGrid.PerformClick()
                                           d.bOK.PerformClick()
                                       End Sub)
        f.tsmiImportFromText.PerformClick()
        Assert.Equal({"First Song", "Second Song", "Third Song"}, Titles(f))
    End Sub

    <Fact>
    Sub TextTools_CaseQuotesAndPunctuation()
        ' Sentence casing lowers everything and then capitalises the first letter of each line.
        Assert.Equal("Hello world" & vbLf & "Second line", mCUE.CasingText("hello WORLD" & vbLf & "second LINE", UserSet.TextCasing.Sentece))
        ' Proper casing capitalises the first letter of each word, even after leading digits as in
        ' "12Abc", but not a letter after an apostrophe as in "Don't".
        Assert.Equal("Don't Stop 12Abc", mCUE.CasingText("don't STOP 12abc", UserSet.TextCasing.Proper))
        ' Spaces are trimmed, moved from before a comma to after it, added before a bracket, and
        ' removed around hyphens inside words.
        Assert.Equal("Hello, world (live) rock-n-roll", mCUE.CorrectPunctuationMarks("  Hello ,world(live) rock - n - roll "))
        ' Marks between digits, as in 2.0 and 1,000, are left alone, while a full stop directly
        ' before a word gains a space.
        Assert.Equal("Version 2.0, 1,000 copies. End", mCUE.CorrectPunctuationMarks("Version 2.0 ,1,000 copies.End"))
        ' The second argument picks the conversion: 0 turns doubled apostrophes into guillemets, 1
        ' does the reverse, and 2 turns double quotes into guillemets. An unknown mode returns an
        ' empty string.
        Assert.Equal("«Hello» and «bye»", mCUE.quotes("''Hello'' and ''bye''", 0))
        Assert.Equal("''Hello''", mCUE.quotes("«Hello»", 1))
        Assert.Equal("«Hi»", mCUE.quotes("""Hi""", 2))
        Assert.Equal("", mCUE.quotes("x", 9))
    End Sub
End Class
