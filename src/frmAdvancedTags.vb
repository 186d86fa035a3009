''' <summary>
''' Steps through the rows of frmMain.dgvMain, with CurNum as the current row index and MaxNum as
''' the last reachable one, and the caller must set both first. Each click passes this form to
''' GetMoreTagValue, applies SetTags to the current row, refreshes the CUE, moves the selection,
''' then calls SetTagsValues for the new row.
''' </summary>
Public Class frmAdvancedTags

    Private _CurNum As Integer
    Private _MaxNum As Integer
    Public Property CurNum() As Integer
        Get
            Return Me._CurNum
        End Get
        Set(ByVal value As Integer)
            Me._CurNum = value
        End Set
    End Property
    Public Property MaxNum() As Integer
        Get
            Return Me._MaxNum
        End Get
        Set(ByVal value As Integer)
            Me._MaxNum = value
        End Set
    End Property

    Public Sub New()

        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Me.TopMost = frmMain.TopMost
    End Sub

    Private Sub bSaveAndNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSaveAndNext.Click
        frmMain.GetMoreTagValue(Me)
        frmMain.SetTags(frmMain.dgvMain.Rows(CurNum), CurNum, MaxNum)
        frmMain.RefreshCUE(False)
        ' At the last row Next is disabled and the index stays put; otherwise the selection moves
        ' down one, so MaxNum 4 and CurNum 3 gives CurNum 4.
        If CurNum < MaxNum + 1 Then
            If CurNum = MaxNum Then
                bSaveAndNext.Enabled = False
            Else
                frmMain.dgvMain.Rows(CurNum).Selected = False
                _CurNum += 1
                frmMain.dgvMain.Rows(CurNum).Selected = True
            End If
            If CurNum > 0 Then bSaveAndPrev.Enabled = True
        End If
        frmMain.SetTagsValues(Me)
    End Sub

    Private Sub bSaveAndPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSaveAndPrev.Click
        frmMain.GetMoreTagValue(Me)
        frmMain.SetTags(frmMain.dgvMain.Rows(CurNum), CurNum, MaxNum)
        frmMain.RefreshCUE(False)

        ' Mirrors the Next handler: at row 0 Prev is disabled, otherwise the index drops by one,
        ' and Next is re-enabled whenever the index is below MaxNum.
        If CurNum > -1 Then
            If CurNum = 0 Then
                bSaveAndPrev.Enabled = False
            Else
                frmMain.dgvMain.Rows(CurNum).Selected = False
                _CurNum -= 1
                frmMain.dgvMain.Rows(CurNum).Selected = True
            End If
            If CurNum < _MaxNum Then bSaveAndNext.Enabled = True
        End If
        frmMain.SetTagsValues(Me)
    End Sub
End Class
