Public Class frmMaskEditor

	''' <summary>
	''' TopMost is taken from the main window so the dialog is not hidden behind it.
	''' </summary>
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.

		Me.TopMost = frmMain.TopMost
	End Sub

	''' <summary>
	''' Вставляет в текст форму в данную позицию вставляет строку
	''' </summary>
	''' <param name="text">Строка которую нужно вставить</param>
	Private Sub ChangeText(ByVal text As String)
		'свойства
		Dim Str As String = tbMask.Text
		Dim SelStart As Integer = tbMask.SelectionStart
		Dim SelLength As Integer = tbMask.SelectionLength

		'удаляем выделение
		If SelLength > 0 Then
			' Selected text is removed first so the placeholder replaces it. SelStart stays valid
			' because only characters at and after it are removed.
			Str = Str.Remove(SelStart, SelLength)
		End If

		'добавляем текст
		Str = Str.Insert(SelStart, text) 'вставка

		'окончательная обработка
		tbMask.Text = Str 'записываем в строку
		' Setting Text moves the caret to the start, so it is restored afterwards, just past the
		' inserted placeholder. For example, caret at 2 plus "%NN%" (length 4) puts the caret at
		' 6.
		tbMask.SelectionStart = SelStart + text.Length 'курсор выделения ставится за последний вставленный символ
		tbMask.Focus() 'переводим фокус на строку
	End Sub

	Private Function AddInText(ByVal str As String, ByVal text As String, ByVal SelectionStart As Integer, ByVal SelectionLength As Integer) As String
		Return str
	End Function

#Region "Button Click vars"
	Private Sub bTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTitle.Click
		ChangeText("%title%")
	End Sub

	Private Sub bPerformer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPerformer.Click
		ChangeText("%performer%")
	End Sub
#End Region

	Private Sub dgwSavedMasks_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwSavedMasks.CellDoubleClick
		' MultiSelect is off and the grid has one column, so the first selected cell is the mask
		' of the clicked row. A double-click on the header (row -1) loads nothing.
		If e.RowIndex < 0 Then Exit Sub
		tbMask.Text = CStr(dgwSavedMasks.SelectedCells(0).Value)
	End Sub

	Private Sub bRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRemove.Click
		' With no selected row, nothing is removed.
		Dim count As Integer = dgwSavedMasks.SelectedRows.Count
		If count > 0 Then
			dgwSavedMasks.Rows.Remove(dgwSavedMasks.SelectedRows(0))
		End If
	End Sub

	Private Sub bAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAdd.Click
		' Empty masks are not saved. Duplicates are not checked.
		If tbMask.Text.Length > 0 Then
			Dim row() As String
			' A one-element array, one value for the single mask column.
			ReDim row(0)
			row(0) = tbMask.Text
			dgwSavedMasks.Rows.Add(row)
		End If
	End Sub

	Private Sub frmMaskEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Copies the dialog's TopMost back to the main window. The constructor copied it from
		' there, so it is unchanged unless altered while the dialog was open.
		frmMain.TopMost = Me.TopMost
	End Sub

	Private Sub bYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bYear.Click
		ChangeText("%year%")
	End Sub

	Private Sub bGenre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGenre.Click
		ChangeText("%genre%")
	End Sub

	Private Sub bDiskid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDiskid.Click
		ChangeText("%diskid%")
	End Sub

	Private Sub bComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bComment.Click
		ChangeText("%comment%")
	End Sub

	Private Sub btracktitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btracktitle.Click
		ChangeText("%tracktitle%")
	End Sub

	Private Sub bTrackperformer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTrackperformer.Click
		ChangeText("%trackperformer%")
	End Sub

	Private Sub bFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFile.Click
		ChangeText("%file%")
	End Sub

	Private Sub bN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bN.Click
		ChangeText("%N%")
	End Sub

	Private Sub bNN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNN.Click
		ChangeText("%NN%")
	End Sub

	Private Sub bNNN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNNN.Click
		ChangeText("%NNN%")
	End Sub

	Private Sub bCatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCatalog.Click
		ChangeText("%catalog%")
	End Sub

	Private Sub bFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFormat.Click
		ChangeText("%format%")
	End Sub

	Private Sub bSongwriter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSongwriter.Click
		ChangeText("%songwriter%")
	End Sub
End Class
