' Provides a window where the user brings in text by dropping a .txt file or text onto rtbImport,
' cleans it up, and moves it line by line to and from the "Item" column of dgwImport. Each cleanup
' menu item calls Operation, which rewrites the whole text, either with a regular expression or
' with an mCUE helper. Any change in line count or scroll position calls PaintLineNumberPanel.
' That call invalidates pLineNumbers, and the panel's Paint event then redraws the gutter through
' DrawLineNumbers. The form shares state with frmMain (TopMost), with Props.UserSet (whether the
' gutter shows) and with mCUE.myAppPref (the quote mode).
Imports System.Text.RegularExpressions

Public Class frmImportFromText
    ''' <summary>
    ''' Starts with the main form's TopMost setting so this window does not drop behind it; the
    ''' Disposed handler copies the value back.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.TopMost = frmMain.TopMost
    End Sub

#Region "Variables"
    Private Enum eOperation
        ClearNumber = 1
        ClearSymbol
        ClearSpace
        ClearBlankLines
        Quotes
        EllipsisTo3Dots
        DotsToEllipsis
        PunctuationMarks
        ConvertToQuotes
    End Enum

#End Region

#Region "rtbImport -- DragDrop -- DragEnter"
    Private Sub rtbImport_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles rtbImport.DragDrop
        ' Handles only the first dropped file, and only if its extension is .txt in any letter
        ' case; other files are silently ignored. The file is read with the system's default ANSI
        ' encoding and replaces the box's whole contents.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim FilesFiles As Object = e.Data.GetData(DataFormats.FileDrop)
            Dim sFilename As String = CStr(FilesFiles(0))

            If IO.Path.GetExtension(sFilename).ToLower = ".txt" Then
                Dim sr As New IO.StreamReader(sFilename, System.Text.Encoding.Default)
                rtbImport.Text = ""
                rtbImport.Text = sr.ReadToEnd()
                sr.Close()
            End If
            ' Setting Effect to None after the drop, or after a text drop, tells the source that
            ' nothing was moved.
            e.Effect = DragDropEffects.None

        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            rtbImport.Text = e.Data.GetData(DataFormats.Text).ToString
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub rtbImport_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles rtbImport.DragEnter
        ' Drop is offered only for files or plain text; returning None for anything else keeps
        ' DragDrop from firing for other formats.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "rtbimport -- contextmenu"
    Private Sub tsmiImportUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportUndo.Click
        rtbImport.Undo()
    End Sub
    Private Sub tsmiImportCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCut.Click
        rtbImport.Cut()
    End Sub
    Private Sub tsmiImportCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCopy.Click
        rtbImport.Copy()
    End Sub
    Private Sub tsmiImportPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportPaste.Click
        rtbImport.Paste()
    End Sub
    Private Sub tsmiImportClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportClear.Click
        rtbImport.Clear()
    End Sub
    Private Sub tsmiImportSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSelectAll.Click
        rtbImport.SelectAll()
    End Sub
    'context menu opening
    Private Sub cmsImport_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsImport.Opening
        ' Right-clicking an unfocused box selects all its text, so Cut and Copy then act on the
        ' whole text rather than on nothing.
        If rtbImport.Focused = False Then
            rtbImport.Focus()
            rtbImport.SelectAll()
        End If

        If rtbImport.SelectedText = "" Then
            tsmiImportCopy.Enabled = False
            tsmiImportCut.Enabled = False
        Else
            tsmiImportCopy.Enabled = True
            tsmiImportCut.Enabled = True
        End If

        If Clipboard.ContainsText Then
            tsmiImportPaste.Enabled = True
        Else
            tsmiImportPaste.Enabled = False
        End If

        If rtbImport.Text = "" Then
            tsmiImportClear.Enabled = False
            tsmiImportSelectAll.Enabled = False
        Else
            tsmiImportClear.Enabled = True
            tsmiImportSelectAll.Enabled = True
        End If
    End Sub
#End Region

#Region "rtbimport -- toolbar"
    ''' <summary>
    ''' Each casing item replaces the entire text with mCUE.CasingText's result in the chosen
    ''' UserSet.TextCasing style.
    ''' </summary>
    Private Sub tsmiCaseProper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCaseProper.Click
        rtbImport.Text = mCUE.CasingText(rtbImport.Text, UserSet.TextCasing.Proper)
    End Sub
    Private Sub tsmiCaseSentence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCaseSentence.Click
        rtbImport.Text = mCUE.CasingText(rtbImport.Text, UserSet.TextCasing.Sentece)
    End Sub
    Private Sub tsmiCaseUPPER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCaseUPPER.Click
        rtbImport.Text = mCUE.CasingText(rtbImport.Text, UserSet.TextCasing.UPPER)
    End Sub
    Private Sub tsmiCaselower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCaselower.Click
        rtbImport.Text = mCUE.CasingText(rtbImport.Text, UserSet.TextCasing.lower)
    End Sub
#End Region

#Region "grid -- button to grid"
    Private Sub bToGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bToGrid.Click
        ' Copies line k of the box into row k of the grid, using the grid's existing rows and
        ' adding none. Lines beyond the row count are dropped, and once the lines run out the
        ' remaining rows get the placeholder "Unknow". For example, 3 lines and 5 rows leave rows
        ' 4 and 5 as "Unknow". A trailing newline yields an empty last line, which does use up a
        ' row.
        Dim aStr As String() = rtbImport.Lines
        Dim Count As Integer = 0
        Dim lng As Integer = aStr.Length

        For Each rw As DataGridViewRow In dgwImport.Rows
            If Count = lng Then
                rw.Cells("Item").Value = "Unknow"
            Else
                rw.Cells("Item").Value = aStr(Count) : Count += 1
            End If
        Next
    End Sub
#End Region

#Region "grid -- button from grid"
    Private Sub bFromGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFromGrid.Click
        rtbImport.Clear()
        ' Despite the name, this holds the separator text. It is empty for the first row and CRLF
        ' afterwards, so the rows are joined without a leading or trailing break.
        Dim bolSeparator As String = ""
        For Each rw As DataGridViewRow In dgwImport.Rows
            rtbImport.AppendText(bolSeparator & rw.Cells("Item").Value.ToString)
            bolSeparator = vbCrLf
        Next
        PaintLineNumberPanel()
    End Sub
#End Region

#Region "rtbimport -- toolbar clear"
    Private Sub Operation(ByVal op As eOperation)
        ' The line count is taken before the change, so the gutter is repainted here only when an
        ' operation adds or removes lines.
        Dim lngCount As Integer = rtbImport.Lines.Length

        Dim sStr As String() = {"Swap Quotes («...» To ''...'')", "Swap Quotes (''...'' To «...»)"}

        Select Case op
            ' With Multiline, ^ matches at every line start. The whitespace class also takes
            ' newlines, so a run of empty lines plus the next line's leading spaces is removed in
            ' one match. For example, "a\n\n  b" becomes "a\nb".
            Case eOperation.ClearBlankLines : rtbImport.Text = Regex.Replace(rtbImport.Text, "^([\s\r\n]+)", "", RegexOptions.Multiline)
            ' Strips leading digits and non-word characters from each line, so "12. Apple" becomes
            ' "Apple". Because \W also matches newlines, a line made only of digits and symbols is
            ' removed together with the prefix of the next line.
            Case eOperation.ClearNumber : rtbImport.Text = Regex.Replace(rtbImport.Text, "^([\d\W]+)", "", RegexOptions.Multiline)
            ' Strips trailing digits, spaces and symbols from each line, so "Apple (3)" becomes
            ' "Apple". A run that crosses a newline can join a symbols-only line onto the line
            ' before it.
            Case eOperation.ClearSymbol : rtbImport.Text = Regex.Replace(rtbImport.Text, "([\d\W]+)$", "", RegexOptions.Multiline)
            ' Collapses each run of spaces into a single space; tabs and line breaks are
            ' untouched.
            Case eOperation.ClearSpace : rtbImport.Text = Regex.Replace(rtbImport.Text, " +", " ", RegexOptions.Multiline)
            Case eOperation.PunctuationMarks : rtbImport.Text = mCUE.CorrectPunctuationMarks(rtbImport.Text)
            Case eOperation.Quotes
                ' Flips the shared quote mode between 0 and 1, with any value other than 1
                ' becoming 1. The new value then picks the menu label from sStr and is passed to
                ' mCUE.quotes, so the setting persists in myAppPref.
                If mCUE.myAppPref.quotesImport = 1 Then mCUE.myAppPref.quotesImport = 0 Else mCUE.myAppPref.quotesImport = 1
                tsmiToolsQuotes.Text = sStr(mCUE.myAppPref.quotesImport)
                rtbImport.Text = mCUE.quotes(rtbImport.Text, mCUE.myAppPref.quotesImport)
            ' Uses the current quote mode offset by 2, which is 2 or 3 once the mode has been
            ' toggled to 0 or 1. This is a separate mode set from the toggle above, and it does
            ' not change myAppPref.
            Case eOperation.ConvertToQuotes : rtbImport.Text = mCUE.quotes(rtbImport.Text, mCUE.myAppPref.quotesImport + 2)
            Case eOperation.DotsToEllipsis : rtbImport.Text = mCUE.ThreeDotsToEllipsis(rtbImport.Text)
            Case eOperation.EllipsisTo3Dots : rtbImport.Text = mCUE.EllipsisToThreeDots(rtbImport.Text)
        End Select

        If lngCount <> rtbImport.Lines.Length Then PaintLineNumberPanel()
    End Sub
    Private Sub tsmiClearNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClearNumber.Click
        Operation(eOperation.ClearNumber)
    End Sub
    Private Sub tsmiClearSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClearSymbol.Click
        Operation(eOperation.ClearSymbol)
    End Sub
    Private Sub tsmiClearSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClearSpace.Click
        Operation(eOperation.ClearSpace)
    End Sub
    Private Sub tsmiClearBlankLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClearBlankLines.Click
        Operation(eOperation.ClearBlankLines)
    End Sub
#End Region

#Region "rtbimport -- toolbar Quotes"
    Private Sub tsmiToolsQuotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiToolsQuotes.Click
        Operation(eOperation.Quotes)
    End Sub
#End Region

    ''' <summary>
    ''' Hands this window's TopMost state back to the main form when the window goes away.
    ''' </summary>
    Private Sub frmImportFromText_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        frmMain.TopMost = Me.TopMost
    End Sub

    Private Sub tsmiToolsEllipsisTo3Dots_Click(sender As System.Object, e As System.EventArgs) Handles tsmiToolsEllipsisTo3Dots.Click
        Operation(eOperation.EllipsisTo3Dots)
    End Sub
    Private Sub tsmiToolsDotsToEllipsis_Click(sender As System.Object, e As System.EventArgs) Handles tsmiToolsDotsToEllipsis.Click
        Operation(eOperation.DotsToEllipsis)
    End Sub

    Private Sub tsmiToolsComma_Click(sender As System.Object, e As System.EventArgs) Handles tsmiToolsComma.Click
        Operation(eOperation.PunctuationMarks)
    End Sub

#Region "line numbers"
    Private Sub DrawLineNumbers(ByVal g As Graphics)
        ' If the font size is zero, exit at once.
        Dim font_size As Single = 9.75

        If font_size = 0.0 Then
            Exit Sub
        End If

        ' See which lines are visible. Start with the first full line visible.
        Dim first_index As Integer = rtbImport.GetCharIndexFromPosition(New Point(0, (g.VisibleClipBounds.Y + font_size / 3)))

        ' Find the line number of the first visible character.
        Dim first_line As Integer = rtbImport.GetLineFromCharIndex(first_index)

        Dim y As Integer = rtbImport.GetPositionFromCharIndex(first_index).Y

        g.Clear(rtbImport.BackColor)
        Dim i As Integer = first_line
        ' GetLineFromCharIndex clamps the huge index to the last character, so adding 1 gives the
        ' total line count. That count is used to stop the loop.
        Dim lastlinenumberineditor As Integer = rtbImport.GetLineFromCharIndex(Integer.MaxValue) + 1

        Dim numberstring As String = ""

        Dim y_pos As Single
        ' y_pos starts at 0, so the loop runs at least once. It ends after drawing past the bottom
        ' of the clip area or on reaching the line count. Past the last line,
        ' GetFirstCharIndexFromLine returns -1 and nothing is drawn.
        Do While y_pos < g.VisibleClipBounds.Y + g.VisibleClipBounds.Height
            'If there is no line data , do not draw it
            If GetFirstCharIndexFromLine(i) > -1 Then

                y_pos = rtbImport.GetPositionFromCharIndex(GetFirstCharIndexFromLine(i)).Y


                If rtbImport.TextLength > 0 Then

                    Dim currentcharindex As Integer = rtbImport.GetCharIndexFromPosition(New Point(0, y_pos))
                    Dim currentchar As Char = rtbImport.GetCharFromPosition(New Point(0, y_pos))
                    Dim logicallinenum As Integer = GetLogicalLineNumberFromIndex(currentcharindex)
                    Dim printnum As Integer = GetNumberToPrint(logicallinenum, i, lastlinenumberineditor, currentchar)
                    ' The printed number is the control's own line index plus one. The logical
                    ' line computed just above does not affect the text shown.
                    numberstring = (i + 1).ToString

                Else
                    ' An empty box still shows "1" next to its first, empty line.
                    numberstring = "1"
                End If


                ' Right-aligns the number with a 4-pixel margin from the panel's right edge, and
                ' drops it 2 pixels to sit with the text baseline.
                g.DrawString(numberstring, pLineNumbers.Font, Brushes.DarkBlue, pLineNumbers.Width - g.MeasureString(numberstring, rtbImport.Font).Width - 4, y_pos + 2)
            End If

            If i = lastlinenumberineditor Then
                Exit Do
            End If
            i += 1
        Loop

    End Sub

#Region "functions"

    Public Function GetFirstCharIndexFromLine(ByVal lineNumber As Integer) As Integer
        ' Rejects negative lines itself; for lines past the end, the control returns -1, which
        ' DrawLineNumbers relies on.
        If lineNumber < 0 Then
            Throw New ArgumentOutOfRangeException("lineNumber")
        End If

        Return rtbImport.GetFirstCharIndexFromLine(lineNumber)
    End Function

    Private Function GetLogicalLineNumberFromIndex(ByVal index As Integer) As Integer
        Dim logicallineposition As Integer = 0

        If rtbImport.TextLength > 0 Then
            ' Finds the line by summing each line's length plus one for its LF until the sum
            ' passes index. For "ab\ncd" and index 3, the sums are 3 and then 6, so the result is
            ' 1. Empty text gives -1.
            Dim lines As String() = rtbImport.Text.Split(New Char() {vbLf})
            If logicallineposition = index Then Return 0
            For i As Integer = 0 To lines.Length - 1
                logicallineposition += lines(i).Length + 1
                If index < logicallineposition Then Return i
            Next i
        Else
            Return -1
        End If

    End Function

    Private Function GetFontHeight(ByVal ctl As RichTextBox) As Single

        ' Static keeps the last accepted height across calls, so a measurement of 100 pixels or
        ' more falls back to it.
        Static height As Single = 0

        Dim ret As Single = ctl.GetPositionFromCharIndex(GetFirstCharIndexFromLine(2)).Y - ctl.GetPositionFromCharIndex(GetFirstCharIndexFromLine(1)).Y
        ret = Math.Abs(ret)
        If ret = 0 Then
            ret = ctl.Font.GetHeight + 1
            height = ret
        ElseIf ret < 100 Then
            height = ret
        Else
            ret = height
        End If
        Return ret

    End Function

    Private Function GetNumberToPrint(ByVal logiclinenum As Integer, ByVal currentloopnum As Integer, ByVal numberofvisiblelines As Integer, ByVal currentchar As Char) As Integer
        Dim ret As Integer = 1
        If currentloopnum = numberofvisiblelines AndAlso currentchar = ControlChars.Lf Then
            ret = logiclinenum + 2
        Else
            ret = logiclinenum + 1
        End If
        Return ret
    End Function

    Private Sub PaintLineNumberPanel(Optional ByVal g As Graphics = Nothing)
        ' Does nothing while line numbers are hidden. Without a Graphics object it only
        ' invalidates the panel, and the resulting Paint event calls back here with one.
        If Props.UserSet.ViewLineNumbersInEditor = True Then
            If g Is Nothing Then
                pLineNumbers.Invalidate()
            Else
                DrawLineNumbers(g)
            End If
        End If

    End Sub

    Private Sub rtbImport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.Resize
        PaintLineNumberPanel()
    End Sub

    Private Sub rtbImport_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.VScroll
        PaintLineNumberPanel()
    End Sub

    Private Sub pLineNumbers_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pLineNumbers.Paint
        PaintLineNumberPanel(e.Graphics)
    End Sub

    Private Sub rtbImport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbImport.KeyPress
        ' Enter, line feed and Backspace are the keys that can change the line count while typing.
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.LineFeed) OrElse e.KeyChar = ChrW(Keys.Back) Then
            PaintLineNumberPanel()
        End If
    End Sub

    Private Sub rtbImport_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.TextChanged
        ' Paste, cut, undo and Delete change the line count too.
        PaintLineNumberPanel()
    End Sub

    Private Sub tsmiToolsViewNumberPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiToolsViewNumberPanel.CheckedChanged
        ' Stores the choice in the user settings and draws the numbers before making the panel
        ' visible.
        Props.UserSet.ViewLineNumbersInEditor = tsmiToolsViewNumberPanel.Checked

        If Props.UserSet.ViewLineNumbersInEditor = True Then PaintLineNumberPanel()
        pLineNumbers.Visible = Props.UserSet.ViewLineNumbersInEditor
    End Sub
#End Region

#End Region

    Private Sub frmImportFromText_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The panel and the menu check both start from the stored setting. If the check changes,
        ' CheckedChanged runs and writes the same value back.
        pLineNumbers.Visible = Props.UserSet.ViewLineNumbersInEditor
        tsmiToolsViewNumberPanel.Checked = Props.UserSet.ViewLineNumbersInEditor
    End Sub

    Private Sub tsbClearRTB_Click(sender As System.Object, e As System.EventArgs) Handles tsbClearRTB.Click
        ' Clears the box and refreshes the gutter, which then shows only "1" when numbers are
        ' visible.
        rtbImport.Clear()
        PaintLineNumberPanel()
    End Sub

    Private Sub tsmiToolsConvertToQuotes_Click(sender As System.Object, e As System.EventArgs) Handles tsmiToolsConvertToQuotes.Click
        Operation(eOperation.ConvertToQuotes)
    End Sub
End Class
