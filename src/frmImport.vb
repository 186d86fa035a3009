Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Class frmImport

    ''' <summary>
    ''' Fields of one parsed line. Each is reset to empty before matching, so a line the mask does
    ''' not fit still yields a blank grid row.
    ''' </summary>
    Private Structure sRegexImport
        Dim NN As String
        Dim title As String
        Dim performer As String
        Dim songwriter As String
    End Structure

    Public Sub New()

        ' Этот вызов является обязательным для конструктора формы Windows.
        InitializeComponent()

        ' Follows the main form's TopMost so the dialog is not left behind it.
        TopMost = frmMain.TopMost

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        cbMask.Items.Clear()
        cbMask.Items.AddRange(mCUE.Props.UserSet.ImportMask)
        ' Setting Text raises TextChanged, which builds the preview from the still empty text box.
        cbMask.Text = mCUE.Props.UserSet.SelectedImportMask

    End Sub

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

    Private Sub DrawLineNumbers(ByVal g As Graphics)

        ' Matches the 9.75 pt size of the text box font set in the designer.
        Dim FontSize As Single = 9.75

        If FontSize = 0 Then Exit Sub

        'Need to find out where first character for
        'first visible line is.

        Dim firstCharAtFirstVisibleLine As Integer
        Dim firstLineNumberVisible As Integer
        Dim firstPointAtFirstVisibleLine As Point
        Dim YScroll As Integer

        ' Sampling a third of the font size below the clip top lands inside the first visible line
        ' rather than on the line above it.
        firstCharAtFirstVisibleLine = _
           rtbImport.GetCharIndexFromPosition(New Point(0, CInt(g.VisibleClipBounds.Y + (FontSize / 3))))
        firstLineNumberVisible = rtbImport.GetLineFromCharIndex(firstCharAtFirstVisibleLine)
        firstPointAtFirstVisibleLine = rtbImport.GetPositionFromCharIndex(firstCharAtFirstVisibleLine)

        YScroll = firstPointAtFirstVisibleLine.Y

        g.Clear(rtbImport.BackColor)

        Dim i As Integer = firstLineNumberVisible
        ' The index of the last line plus one gives the total line count.
        Dim lengthoflines As Integer = rtbImport.GetLineFromCharIndex(Int32.MaxValue) + 1

        Dim s As String = "" 'TEST

        Dim yplusFontSize As Single

        ' Stops once a line's top passes the bottom of the clip area, or at the line count.
        Do While yplusFontSize < g.VisibleClipBounds.Y + g.VisibleClipBounds.Height

            If GetFirstCharIndexFromLine(i) > -1 Then 'First condition Needed when we only have one line
                Dim firstCharAtLine As Point = rtbImport.GetPositionFromCharIndex(GetFirstCharIndexFromLine(i))

                yplusFontSize = firstCharAtLine.Y

                Dim intnumbertoprint As Integer
                Dim newlineindex As Integer 'Numbers are not printed relative to Env Newlines (Vbcrlf), numbers are printed relative to the word wrap
                Dim LogicalLineNumber As Integer
                If rtbImport.TextLength > 0 Then 'Need When Last Linehas Word Wrap For it
                    newlineindex = rtbImport.GetCharIndexFromPosition(New Point(0, yplusFontSize))
                    Dim here As Char = rtbImport.GetCharFromPosition(New Point(0, yplusFontSize))
                    LogicalLineNumber = GetLogicalLineNumberFromIndex(newlineindex) 'Nees to be calulated to accomadate word wrap
                    intnumbertoprint = GetNumberToPrint(LogicalLineNumber, i, lengthoflines, here) 'Numbers are not printed relative to Env Newlines (Vbcrlf), numbers are printed relative to the word wrap
                    s = (i + 1).ToString() 'We don't want to print 0, start printing with 1 : TEST
                Else  ' When no text present
                    s = "1" 'TEST
                End If

                ' Right-aligned 4 px inside the panel, measured with the text box font, which has
                ' the same family and size as the panel font.
                g.DrawString(s, pLineNumbers.Font(), Brushes.DarkBlue, pLineNumbers.Width - g.MeasureString(s, rtbImport.Font()).Width - 4, yplusFontSize + 2) 'TEST


            End If

            'If we are in last line and the last line is an Env Newline exit loop
            If i = lengthoflines Then Exit Do

            i = i + 1

        Loop

    End Sub

    Public Function GetFirstCharIndexFromLine(ByVal lineNumber As Integer) As Integer
        If lineNumber < 0 Then
            Throw New ArgumentOutOfRangeException("lineNumber")
        End If

        ' The index of the first character of the line, or -1 when the line number is past the
        ' last line.
        Return rtbImport.GetFirstCharIndexFromLine(lineNumber)
    End Function

    Private Function GetLogicalLineNumberFromIndex(ByVal index As Integer) As Integer

        ' We don't measure by using word wrap (logical lines of text)
        If rtbImport.TextLength > 0 Then 'Covers where text has been deleted.
            Dim lines() As String
            Dim lengths As Integer = 0

            If lengths = index Then 'When let backspace newline
                Return 0
            End If

            lines = rtbImport.Text.Split(New Char() {ControlChars.Lf}) 'Use to be vbcrlf
            For l As Integer = 0 To lines.Length - 1
                lengths += lines(l).Length + 1
                If index < lengths Then 'If entry of index is equal or less then char tally then we have a match.
                    Return l
                End If
            Next
        Else
            Return -1
        End If

    End Function

    Private Function GetFontHeight(ByVal ctl As RichTextBox) As Single
        ' Static keeps the last accepted height across calls.
        Static h As Single = 0

        Dim fontheight As Single

        fontheight = ctl.GetPositionFromCharIndex(GetFirstCharIndexFromLine(2)).Y - ctl.GetPositionFromCharIndex(GetFirstCharIndexFromLine(1)).Y
        fontheight = Math.Abs(fontheight)

        'If vertical scroll active, RichTextBox.GetPositionFromCharIndex(int index) 
        'modifies the coordinates so that the Y coordinate of the line will have negative value.
        If fontheight = 0 Then
            'workaround: if fontheight cannot be calculated, use ctl.Font.GetHeight
            fontheight = ctl.Font.GetHeight() + 1
            h = fontheight
        ElseIf fontheight < 100 Then 'If statement based on hackers workaround.
            h = fontheight
        Else
            fontheight = h 'Used if extra lines that do not exist are calculated.
        End If

        Return fontheight
    End Function

    Private Function GetNumberToPrint(ByVal logiclinenum As Integer, ByVal currentloopnum As Integer, ByVal numberofvisiblelines As Integer, ByVal currentchar As Char) As Integer
        ' If we are in last line and the last line is an Env Newline then increament 1 
        ' If we are in second last line and the last line is an Env Newline then increment 2

        Dim rtnnumber As Integer = 1
        If currentloopnum = numberofvisiblelines AndAlso currentchar = ControlChars.Lf Then 'Use to be vbcrlf
            rtnnumber = logiclinenum + 2
        Else
            rtnnumber = logiclinenum + 1
        End If

        Return rtnnumber
    End Function

    ''' <summary>
    ''' Without a Graphics this only invalidates, so drawing always happens in the panel's Paint
    ''' handler. Nothing is drawn when line numbers are turned off in the settings.
    ''' </summary>
    Private Sub PaintLineNumberPanel(Optional ByVal g As Graphics = Nothing)
        If mCUE.Props.UserSet.ViewLineNumbersInEditor Then
            If g Is Nothing Then
                pLineNumbers.Invalidate()
            Else
                DrawLineNumbers(g)
            End If
        End If
    End Sub

    Private Sub rtbImport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.Resize
        PaintLineNumberPanel() ' invalidate to repaint the line numberpanel
    End Sub

    Private Sub rtbImport_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.VScroll
        PaintLineNumberPanel() ' invalidate to repaint the line numberpanel
    End Sub

    Private Sub pLineNumbers_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pLineNumbers.Paint
        PaintLineNumberPanel(e.Graphics)
    End Sub

    Private Sub rtbImport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbImport.KeyPress
        ' Only these keys can change the number of lines.
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ControlChars.Lf OrElse e.KeyChar = ControlChars.Back Then
            PaintLineNumberPanel() ' invalidate to repaint the line numberpanel
        End If
    End Sub

    Private Sub rtbImport_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles rtbImport.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only the first dropped file is read, and only if its extension is .txt in any letter
            ' case.
            Dim fn As String = e.Data.GetData(DataFormats.FileDrop)(0)
            If Path.GetExtension(fn).ToLower = ".txt" Then
                ' Reads with the system ANSI code page unless a byte order mark says otherwise.
                Dim fs As New StreamReader(fn, System.Text.Encoding.Default)
                rtbImport.Text = ""
                rtbImport.Text = fs.ReadToEnd
                fs.Close()
            End If
            e.Effect = DragDropEffects.None
        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            ' A text drop replaces the whole content rather than inserting at the drop point.
            rtbImport.Text = e.Data.GetData(DataFormats.Text).ToString
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub rtbImport_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles rtbImport.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub bMaskEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bMaskEditor.Click

        Me.GetMask(mCUE.Props.UserSet.ImportMask, cbMask)

    End Sub

    ''' <summary>
    ''' list is ByRef, so the caller's saved mask array is replaced by the edited rows, or set to
    ''' Nothing when the editor is left with none.
    ''' </summary>
    Private Sub GetMask(ByRef list As String(), ByRef cb As ComboBox)
        Dim rm As New frmMaskEditor()
        If Not list Is Nothing Then
            For Each item In list
                Dim row As String() = New String() {item}
                If Not row Is Nothing Then
                    rm.dgwSavedMasks.Rows.Add(row)
                End If
            Next
        End If
        rm.tbMask.Text = cb.Text

        'режим экспорта
        rm.bPerformer.Enabled = False
        rm.bTitle.Enabled = False
        rm.bYear.Enabled = False
        rm.bGenre.Enabled = False
        rm.bDiskid.Enabled = False
        rm.bComment.Enabled = False

        'и импорта
        rm.bTrackperformer.Enabled = True
        rm.btracktitle.Enabled = True
        rm.bFile.Enabled = False
        rm.bN.Enabled = False
        rm.bNN.Enabled = True
        rm.bNNN.Enabled = False
        rm.bCatalog.Enabled = False
        rm.bFormat.Enabled = False
        rm.bSongwriter.Enabled = True
        If rm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            cb.Items.Clear()
            Dim i As Integer = rm.dgwSavedMasks.Rows.Count
            If i > 0 Then
                ReDim list(rm.dgwSavedMasks.Rows.Count - 1)
            Else
                list = Nothing
            End If
            Dim k As Integer = 0
            For Each r As DataGridViewRow In rm.dgwSavedMasks.Rows
                Dim s As String = CStr(r.Cells("mask").Value)
                list(k) = s
                k += 1
            Next r
            If Not list Is Nothing Then
                cb.Items.AddRange(list)
            End If
            ' Setting Text reruns the preview through cbMask_TextChanged.
            cb.Text = rm.tbMask.Text
        End If
        ' A form shown with ShowDialog is not disposed when it closes.
        rm.Dispose()
    End Sub

    Private Sub cbMask_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMask.TextChanged

        Me.FromTextToWGV()

    End Sub

    ''' <summary>
    ''' Wraps the literal text before the first placeholder in its own capture group; group 2 puts
    ''' back the "(?&lt;".
    ''' </summary>
    Private Function RegexReplaceBegin(ByVal m As Match) As String
        Dim val As String = m.Groups(1).Value
        Return "(" + Me.RegexReplace(val) + ")" + m.Groups(2).Value
    End Function

    Private Function RegexReplaceEnd(ByVal m As Match) As String
        Dim val As String = m.Groups(2).Value
        Return m.Groups(1).Value + "(" + Me.RegexReplace(val) + ")"
    End Function

    Private Function RegexReplaceBetween(ByVal m As Match) As String
        Dim val As String = m.Groups(2).Value
        Return m.Groups(1).Value + "(" + Me.RegexReplace(val) + ")" + m.Groups(3).Value
    End Function

    ''' <summary>
    ''' Escapes every character that is neither a digit nor cased, so punctuation and spaces in a
    ''' mask match literally. Letters and digits are copied as they are, and so is what needs no
    ''' escape, such as "_" or an uncased letter. Example: ". - " becomes "\.\ -\ ".
    ''' </summary>
    Private Function RegexReplace(ByVal srcStr As String) As String
        ' меняет маску(srcStr) LN на реальную
        Dim tmpStr As String = ""
        For i As Integer = 0 To srcStr.Length - 1
            If Not Char.IsNumber(srcStr(i)) Then
                If Char.ToLower(srcStr(i)) = Char.ToUpper(srcStr(i)) Then
                    tmpStr &= Regex.Escape(srcStr(i))
                    Continue For
                End If
            End If
            tmpStr &= srcStr(i)
        Next
        Return tmpStr
    End Function

    ''' <summary>
    ''' Turns the mask into a regex and rebuilds the grid with one row per text line, blank lines
    ''' included.
    ''' </summary>
    Private Sub FromTextToWGV()
        Dim intcount As Integer = 0
        Dim m As MatchCollection
        Dim str As String

        Dim lines As String() = rtbImport.Lines
        str = cbMask.Text

        ' Placeholders must be replaced first, because the three patterns below find the groups by
        ' the "(?<" and ">.*?)" text these insert. %d% captures text that is then discarded.
        str = Regex.Replace(str, "%NN%", "(?<NN>.*?)", RegexOptions.Multiline)
        str = Regex.Replace(str, "%tracktitle%", "(?<tracktitle>.*?)", RegexOptions.Multiline)
        str = Regex.Replace(str, "%trackperformer%", "(?<trackperformer>.*?)", RegexOptions.Multiline)
        str = Regex.Replace(str, "%songwriter%", "(?<songwriter>.*?)", RegexOptions.Multiline)
        str = Regex.Replace(str, "%d%", "(?<del>.*?)", RegexOptions.Multiline)
        ' A mask with no placeholder yet is all literal text.
        If str = cbMask.Text Then str = RegexReplace(str)

        ' Example: the mask "%NN%. %tracktitle%" ends up as "()(?<NN>.*?)(\.\
        ' )(?<tracktitle>.*?)()$".
        str = Regex.Replace(str, "^(.*?)(\(\?\<)", New MatchEvaluator(AddressOf RegexReplaceBegin))
        ' RightToLeft makes this take only the text after the last group.
        str = Regex.Replace(str, "(\>\.\*\?\))(.*?)$", New MatchEvaluator(AddressOf RegexReplaceEnd), RegexOptions.RightToLeft)
        str = Regex.Replace(str, "(\>\.\*\?\))(.*?)(\(\?\<)", New MatchEvaluator(AddressOf RegexReplaceBetween))

        ' Anchoring at the end lets the lazy last group stretch to the end of the line. There is
        ' no start anchor.
        str &= "$"

        dgvMain.Rows.Clear()

        For intcount = 0 To lines.Length - 1

            Dim stmp As String = lines(intcount)

            Dim reg As sRegexImport
            reg.NN = ""
            reg.title = ""
            reg.performer = ""
            reg.songwriter = ""


            ' A group name absent from the mask yields an empty value. Only the first match counts:
            ' it runs to the end of the line, and any later one is empty.
            m = Regex.Matches(stmp, str)
            For Each i As Match In m
                ' Only spaces are trimmed; tabs stay.
                reg.NN = i.Groups.Item("NN").Value.Trim(New Char() {" "})
                reg.title = i.Groups.Item("tracktitle").Value.Trim(New Char() {" "})
                reg.performer = i.Groups.Item("trackperformer").Value.Trim(New Char() {" "})
                reg.songwriter = i.Groups.Item("songwriter").Value.Trim(New Char() {" "})
                Exit For
            Next

            ' Order must follow the grid columns Num, Performer, Title, Songwriter.
            dgvMain.Rows.Add(New String() {reg.NN, reg.performer, reg.title, reg.songwriter})

        Next
    End Sub

    Private Sub rtbImport_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbImport.TextChanged

        ' Reparses the whole text on every edit; paste, cut, undo and Delete change the line
        ' count too.
        FromTextToWGV()
        PaintLineNumberPanel() ' invalidate to repaint the line numberpanel

    End Sub

End Class
