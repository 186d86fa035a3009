''' <summary>
''' Previews a cover image, lets the user rotate it and choose which part to keep, and records that
''' choice on opCover as the bounds x1, y1, x2, y2 and a RotateFlip value. The image comes from a
''' file or from an embedded picture frame. Selecting a grid row, picking a file or dropping one
''' sets SrcName and calls ShowImage. ShowImage loads srcImg, clones it into dstImg and applies the
''' auto crop. Rotate rebuilds dstImg from srcImg, and ShadowImage shows dstImg either as it is or
''' as a copy, tImg, with the dropped half tinted red. Manual mode attaches mouse and paint handlers
''' to pbCover so the rectangle rectManual, held in control coordinates, can be moved and resized,
''' and OK converts it to image pixels using the fit scale and margins recomputed from pbCover.
''' </summary>
Public Class frmSelectCover

    ''' <summary>
    ''' Crop choices for ShadowImage. auto picks a half or the whole image from the aspect ratio,
    ''' all keeps everything, and manual uses the mouse rectangle. The implicit values run right = 1
    ''' through manual = 5.
    ''' </summary>
    Public Enum eCrop
        auto = -1
        all = 0
        right
        left
        up
        down
        manual
    End Enum

    ''' <summary>
    ''' The eight resize handles around rectManual, plus None. Draw and GetNodeSelectable iterate
    ''' every value, and GetRect maps None to an empty rectangle, which contains no point.
    ''' </summary>
    Private Enum PosSizableRect
        UpMiddle
        LeftMiddle
        LeftBottom
        LeftUp
        RightUp
        RightMiddle
        RightBottom
        BottomMiddle
        None
    End Enum

    ''' <summary>
    ''' The loaded image. Rotate always starts again from this one.
    ''' </summary>
    Private srcImg As Image
    ''' <summary>
    ''' srcImg after rotation; this is the image each crop mode works on.
    ''' </summary>
    Private dstImg As Image
    ''' <summary>
    ''' A shaded copy of dstImg, shown when a half crop is active.
    ''' </summary>
    Private tImg As Image
    ''' <summary>
    ''' The manual crop rectangle in pbCover client coordinates, not image pixels.
    ''' </summary>
    Private rectManual
    ''' <summary>
    ''' True while the manual handlers are attached to pbCover; it guards against adding or removing
    ''' them twice.
    ''' </summary>
    Private isManual As Boolean

    Public SrcName As String
    ''' <summary>
    ''' Embedded pictures, chosen by a SrcName of the form "?" followed by an index.
    ''' </summary>
    Public pictFrames() As TagLib.IPicture

    ''' <summary>
    ''' Hands this form's TopMost state back to frmMain, mirroring the constructor, which copies it
    ''' the other way.
    ''' </summary>
    Private Sub frmSelectCover_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.TopMost = Me.TopMost
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TopMost = frmMain.TopMost

        ' Starts with no rotation recorded, so the result is unrotated until a rotate button is
        ' pressed.
        opCover.RotateFlip = RotateFlipType.RotateNoneFlipNone
        ' Needed for DragEnter and DragDrop to fire on the picture box.
        pbCover.AllowDrop = True

    End Sub

    ''' <summary>
    ''' Runs before each new load and on closing. It disposes every image held, so that a file
    ''' opened with Image.FromFile is released.
    ''' </summary>
    Private Sub ClearImg()
        If Not srcImg Is Nothing Then
            srcImg.Dispose()
            srcImg = Nothing
        End If
        If Not dstImg Is Nothing Then
            dstImg.Dispose()
            dstImg = Nothing
        End If
        If Not tImg Is Nothing Then
            tImg.Dispose()
            tImg = Nothing
        End If
        If Not pbCover.Image Is Nothing Then
            pbCover.Image.Dispose()
            pbCover.Image = Nothing
        End If
    End Sub

    Private Sub ShowImage()
        ClearImg()
        Dim Exist As Boolean
        Dim ImgInfo As IO.FileInfo
        Dim fileSize As Integer
        ' A SrcName starting with "?" is followed by an index into pictFrames for an embedded
        ' picture. fileSize is then the size of that picture's data.
        If SrcName.StartsWith("?") Then
            ' The text after "?" is converted implicitly to an array index, so "?0" selects the
            ' first frame; text that is not numeric throws here.
            Dim bytes = pictFrames(SrcName.Substring(1)).Data.Data
            ' The MemoryStream stays open, since GDI+ needs the stream for the life of the image.
            srcImg = Image.FromStream(New IO.MemoryStream(bytes))
            fileSize = bytes.Length
            Exist = True
        Else
            ImgInfo = New IO.FileInfo(SrcName)
            Exist = ImgInfo.Exists
            If Exist Then
                fileSize = ImgInfo.Length
                srcImg = Image.FromFile(SrcName)
            End If
        End If
        If Exist Then
            ' Working copy; any rotation from an earlier image is not reapplied, and the auto crop
            ' is chosen afresh.
            dstImg = srcImg.Clone
            ShadowImage(eCrop.auto)
            Dim size As String
            Dim Sum As Double
            ' Sizes above 950000 bytes are shown in MB, others in KB, formatted by "N" with two
            ' decimals. For example, 1000000 bytes gives "0.95 MB" and 900000 gives "878.91 KB".
            If fileSize > 950000 Then
                Sum = fileSize / (1024 * 1024)
                size = Sum.ToString("N") & " MB"
            Else
                Sum = fileSize / 1024
                size = Sum.ToString("N") & " KB"
            End If
            ' For a bitmap, PhysicalDimension is its size in pixels.
            lInfo.Text = "Image: " & srcImg.PhysicalDimension.Width & " x " & srcImg.PhysicalDimension.Height & ", " & size
        Else
            ' A missing file clears both the size label and the preview before the alert.
            lInfo.Text = ""
            pbCover.Image = Nothing
            MsgBox("File not found", MsgBoxStyle.Critical, myAppPref.AppName)
        End If
    End Sub

    Private Sub dgwSelectCover_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgwSelectCover.SelectionChanged
        ' Mono raises this also while the old row is deselected and none is selected yet.
        If dgwSelectCover.SelectedRows.Count = 0 Then Exit Sub
        ' The grid row carries the full path in its FullName column.
        SrcName = CStr(dgwSelectCover.SelectedRows(0).Cells("FullName").Value)
        ShowImage()
    End Sub

    Private Sub frmSelectCover_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearImg()
    End Sub

    Private Sub bRotate90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRotate90.Click
        Rotate(RotateFlipType.Rotate90FlipNone)
    End Sub

    Private Sub bRotate180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRotate180.Click
        Rotate(RotateFlipType.Rotate180FlipNone)
    End Sub

    Private Sub bRotate270_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRotate270.Click
        Rotate(RotateFlipType.Rotate270FlipNone)
    End Sub

    Private Sub bRotateNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRotateNo.Click
        Rotate(RotateFlipType.RotateNoneFlipNone)
    End Sub

    ''' <summary>
    ''' Rotation always starts again from srcImg, so pressing 90 twice still gives 90 degrees and
    ''' bRotateNo restores the original. The crop resets to auto, which also leaves manual mode.
    ''' </summary>
    Public Sub Rotate(ByVal RotateFlip As RotateFlipType)
        dstImg = srcImg.Clone
        dstImg.RotateFlip(RotateFlip)
        ShadowImage(eCrop.auto)
        opCover.RotateFlip = RotateFlip
    End Sub

    ''' <summary>
    ''' In manual mode, dstImg is shown unshaded and the crop is taken later by Manual. Every other
    ''' mode first detaches the manual handlers, then stores the bounds to keep in image pixels.
    ''' </summary>
    Public Sub ShadowImage(crop As eCrop)
        If crop = eCrop.manual Then
            isManual = True
            pbCover.Image = dstImg
        Else
            If isManual Then
                RemovePictureBox(pbCover)
                isManual = False
            End If
            If crop = eCrop.all Then
                opCover.x1 = 0
                opCover.y1 = 0
                opCover.x2 = dstImg.PhysicalDimension.Width
                opCover.y2 = dstImg.PhysicalDimension.Height
                pbCover.Image = dstImg
            Else
                ' The shading goes onto a copy so dstImg stays unmarked for the next crop choice.
                ' A 32-bit copy, since Graphics.FromImage refuses indexed (palette) images such as a GIF.
                tImg = New Bitmap(dstImg)
                Dim rect As Rectangle
                Select Case crop
                    Case eCrop.left
                        opCover.x1 = 0
                        opCover.y1 = 0
                        ' The left half is kept. For a 1001-pixel width, CInt rounds 500.5 half to
                        ' even, giving 500; the shading starts there and runs past the right edge,
                        ' where drawing is clipped to the bitmap.
                        opCover.x2 = CInt(tImg.PhysicalDimension.Width / 2)
                        opCover.y2 = tImg.PhysicalDimension.Height
                        rect = New Rectangle(CInt(tImg.PhysicalDimension.Width / 2), 0, tImg.PhysicalDimension.Width, tImg.PhysicalDimension.Height)
                    Case eCrop.right
                        ' The right half is kept and the left half is shaded.
                        opCover.x1 = CInt(tImg.PhysicalDimension.Width / 2)
                        opCover.y1 = 0
                        opCover.x2 = tImg.PhysicalDimension.Width
                        opCover.y2 = tImg.PhysicalDimension.Height
                        rect = New Rectangle(0, 0, CInt(tImg.PhysicalDimension.Width / 2), tImg.PhysicalDimension.Height)
                    Case eCrop.up
                        opCover.x1 = 0
                        opCover.y1 = 0
                        opCover.x2 = tImg.PhysicalDimension.Width
                        ' The top half is kept; the shaded rectangle starts at mid-height and is
                        ' clipped at the bottom edge.
                        opCover.y2 = CInt(tImg.PhysicalDimension.Height / 2)
                        rect = New Rectangle(0, CInt(tImg.PhysicalDimension.Height / 2), tImg.PhysicalDimension.Width, tImg.PhysicalDimension.Height)
                    Case eCrop.down
                        opCover.x1 = 0
                        ' The bottom half is kept and the top half is shaded.
                        opCover.y1 = CInt(tImg.PhysicalDimension.Height / 2)
                        opCover.x2 = tImg.PhysicalDimension.Width
                        opCover.y2 = tImg.PhysicalDimension.Height
                        rect = New Rectangle(0, 0, tImg.PhysicalDimension.Width, CInt(tImg.PhysicalDimension.Height / 2))
                    Case eCrop.auto
                        ' An image roughly twice as wide as high, with a ratio strictly between
                        ' 1.95 and 2.05, keeps its right half. For example, 1400 x 700 gives 2.0
                        ' and is split, while 1000 x 1000 keeps the whole image.
                        If tImg.PhysicalDimension.Width / tImg.PhysicalDimension.Height > 1.95 And _
                           tImg.PhysicalDimension.Width / tImg.PhysicalDimension.Height < 2.05 Then
                            opCover.x1 = CInt(tImg.PhysicalDimension.Width / 2)
                            opCover.y1 = 0
                            opCover.x2 = tImg.PhysicalDimension.Width
                            opCover.y2 = tImg.PhysicalDimension.Height
                            rect = New Rectangle(0, 0, CInt(tImg.PhysicalDimension.Width / 2), tImg.PhysicalDimension.Height)
                        Else
                            opCover.x1 = 0
                            opCover.y1 = 0
                            opCover.x2 = tImg.PhysicalDimension.Width
                            opCover.y2 = tImg.PhysicalDimension.Height
                            ' The whole image is kept, so dstImg is shown directly and the shading
                            ' step is skipped.
                            pbCover.Image = dstImg
                            Exit Sub
                        End If
                End Select
                Using g As Graphics = Graphics.FromImage(tImg)
                    ' Alpha 128 makes the red fill half transparent, so the discarded part stays
                    ' visible.
                    Dim myColor As Color = Color.FromArgb(128, 200, 0, 0)
                    Dim myTransparentBrush As Brush = New SolidBrush(myColor)
                    Dim myRects As Rectangle() = {rect}
                    g.FillRectangles(myTransparentBrush, myRects)
                    myTransparentBrush.Dispose()
                    g.Save()
                End Using
                pbCover.Image = tImg
            End If
        End If
    End Sub

    Private Sub bLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLeft.Click
        ShadowImage(eCrop.left)
    End Sub

    Private Sub bRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRight.Click
        ShadowImage(eCrop.right)
    End Sub

    Private Sub bUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUp.Click
        ShadowImage(eCrop.up)
    End Sub

    Private Sub bDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDown.Click
        ShadowImage(eCrop.down)
    End Sub

    Private Sub bNoCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNoCrop.Click
        ShadowImage(eCrop.all)
    End Sub

#Region "Draw Rectangle with mouse"

    ''' <summary>
    ''' True while a mouse button is held in manual mode. TestIfRectInsideArea also clears it when
    ''' the rectangle reaches the right or bottom edge, which ends the drag.
    ''' </summary>
    Private mIsClick As New Boolean

    ''' <summary>
    ''' Does nothing if manual mode is already on. Otherwise it shows dstImg and starts rectManual
    ''' over the displayed image, inset by 5 pixels on each side.
    ''' </summary>
    Private Sub bManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bManual.Click
        If Not isManual Then
            ShadowImage(eCrop.manual)
            mIsClick = False

            ' The image is taken as scaled by the smaller ratio and centred. For a 400 x 300 box
            ' and an 800 x 400 image, the ratio is 0.5, the margins are 0 and 50, and the
            ' displayed area is 400 x 200.
            Dim ratioWidth As Double = pbCover.Width / pbCover.Image.Width
            Dim ratioheight As Double = pbCover.Height / pbCover.Image.Height
            Dim ratio As Double
            If ratioWidth < ratioheight Then
                ratio = ratioWidth
            Else
                ratio = ratioheight
            End If
            Dim px, py, pw, ph As Integer
            px = CInt((pbCover.Width - pbCover.Image.Width * ratio) / 2)
            py = CInt((pbCover.Height - pbCover.Image.Height * ratio) / 2)
            pw = pbCover.Width - 2 * px
            ph = pbCover.Height - 2 * py

            ' Continuing that example, 400 - 0 > 10 and 200 - 50 > 10, so the rectangle becomes
            ' (5, 55, 390, 190).
            If pw - px > 10 Then
                px += 5
                pw -= 10
            End If
            If ph - py > 10 Then
                py += 5
                ph -= 10
            End If
            rectManual = New Rectangle(px, py, pw, ph)

            ' Handlers are attached only after rectManual is set, so the first paint already has a
            ' rectangle to draw.
            SetPictureBox(pbCover)
        End If
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Manual()
    End Sub

    ''' <summary>
    ''' Only acts in manual mode; otherwise the bounds already set by ShadowImage stand. It
    ''' subtracts the margin and divides by the fit ratio. For example, (5, 55, 390, 190) with ratio
    ''' 0.5 and margins 0 and 50 gives x1 = 10, y1 = 10, x2 = 790, y2 = 390.
    ''' </summary>
    Private Sub Manual()
        If isManual Then
            Dim ratioWidth As Double = pbCover.Width / pbCover.Image.Width
            Dim ratioheight As Double = pbCover.Height / pbCover.Image.Height
            Dim ratio As Double
            If ratioWidth < ratioheight Then
                ratio = ratioWidth
            Else
                ratio = ratioheight
            End If
            Dim PicX, PicY As Integer
            PicX = CInt((pbCover.Width - pbCover.Image.Width * ratio) / 2)
            PicY = CInt((pbCover.Height - pbCover.Image.Height * ratio) / 2)

            opCover.x1 = (rectManual.X - PicX) / ratio
            opCover.y1 = (rectManual.Y - PicY) / ratio
            opCover.x2 = (rectManual.X + rectManual.Width - PicX) / ratio
            opCover.y2 = (rectManual.Y + rectManual.Height - PicY) / ratio
        End If
    End Sub

    ''' <summary>
    ''' Paints the rectangle outline and a small square at each handle.
    ''' </summary>
    Public Sub Draw(ByVal g As Graphics)
        ' draw rect
        g.DrawRectangle(Pens.Red, rectManual)

        For Each p As PosSizableRect In [Enum].GetValues(GetType(PosSizableRect))
            ' draw rect's node
            g.DrawRectangle(Pens.Red, GetRect(p))
        Next
    End Sub

    ''' <summary>
    ''' Side length in pixels of each handle square.
    ''' </summary>
    Private sizeNodeRect As Integer = 5
    Private mBmp As Bitmap = Nothing
    Private nodeSelected As PosSizableRect = PosSizableRect.None
    Private angle As Integer = 30

    Public Sub SetBitmapFile(ByVal filename As String)
        mBmp = New Bitmap(filename)
    End Sub

    Public Sub SetBitmap(ByVal bmp As Bitmap)
        mBmp = bmp
    End Sub

    ''' <summary>
    ''' Detaches exactly the handlers that SetPictureBox attaches; the isManual checks keep the two
    ''' calls paired.
    ''' </summary>
    Public Sub RemovePictureBox(ByVal p As PictureBox)
        pbCover = p
        RemoveHandler pbCover.MouseDown, AddressOf pbCover_MouseDown
        RemoveHandler pbCover.MouseUp, AddressOf pbCover_MouseUp
        RemoveHandler pbCover.MouseMove, AddressOf pbCover_MouseMove
        RemoveHandler pbCover.Paint, AddressOf pbCover_Paint
    End Sub

    Public Sub SetPictureBox(ByVal p As PictureBox)
        pbCover = p
        AddHandler pbCover.MouseDown, AddressOf pbCover_MouseDown
        AddHandler pbCover.MouseUp, AddressOf pbCover_MouseUp
        AddHandler pbCover.MouseMove, AddressOf pbCover_MouseMove
        AddHandler pbCover.Paint, AddressOf pbCover_Paint
    End Sub

    ''' <summary>
    ''' A drawing error is written to the console instead of escaping the paint event.
    ''' </summary>
    Private Sub pbCover_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Try
            Draw(e.Graphics)

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Private mMove As Boolean = False
    Private oldX, oldY As Integer

    ''' <summary>
    ''' Records which handle, if any, is under the pointer and whether the press is inside the
    ''' rectangle. Both can be true; in MouseMove a handle takes precedence over moving. oldX and
    ''' oldY are the base for the movement deltas.
    ''' </summary>
    Private Sub pbCover_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        mIsClick = True
        nodeSelected = PosSizableRect.None
        nodeSelected = GetNodeSelectable(e.Location)

        If rectManual.Contains(New Point(e.X, e.Y)) Then
            mMove = True
        End If
        oldX = e.X
        oldY = e.Y
    End Sub
    Private Sub pbCover_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        mIsClick = False
        mMove = False
    End Sub


    ''' Move and resize the rectangle interactively on the form.
    Private Sub pbCover_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ChangeCursor(e.Location)

        If Not mIsClick Then
            Exit Sub
        End If
        ' Kept so that a resize making a side smaller than 5 pixels can be undone.
        Dim lastRect As Rectangle = rectManual

        Select Case nodeSelected
            Case PosSizableRect.LeftUp
                ' Each corner or edge moves only its own sides. For example, dragging LeftUp by
                ' (+10, +5) shifts X and Y and shrinks Width and Height by the same amounts, so
                ' the opposite corner stays fixed.
                rectManual.X += (e.X - oldX)
                rectManual.Width -= (e.X - oldX)
                rectManual.Y += (e.Y - oldY)
                rectManual.Height -= (e.Y - oldY)

            Case PosSizableRect.LeftMiddle
                rectManual.X += (e.X - oldX)
                rectManual.Width -= (e.X - oldX)

            Case PosSizableRect.BottomMiddle
                rectManual.Height += (e.Y - oldY)

            Case PosSizableRect.LeftBottom
                rectManual.Width -= (e.X - oldX)
                rectManual.X += (e.X - oldX)
                rectManual.Height += (e.Y - oldY)

            Case PosSizableRect.RightUp
                rectManual.Width += (e.X - oldX)
                rectManual.Y += (e.Y - oldY)
                rectManual.Height -= (e.Y - oldY)

            Case PosSizableRect.RightMiddle
                rectManual.Width += (e.X - oldX)

            Case PosSizableRect.RightBottom
                rectManual.Width += (e.X - oldX)
                rectManual.Height += (e.Y - oldY)

            Case PosSizableRect.UpMiddle
                rectManual.Y += (e.Y - oldY)
                rectManual.Height -= (e.Y - oldY)

            Case Else
                If mMove Then
                    rectManual.X = rectManual.X + e.X - oldX
                    rectManual.Y = rectManual.Y + e.Y - oldY
                End If
        End Select
        ' Deltas are measured from the previous event, not from the press point.
        oldX = e.X
        oldY = e.Y

        If (rectManual.Width < 5) OrElse (rectManual.Height < 5) Then
            rectManual = lastRect
        End If

        ' Clamps the rectangle to the displayed image, then repaints to show the new rectangle and
        ' handles.
        TestIfRectInsideArea()
        pbCover.Invalidate()
    End Sub

    ''' <summary>
    ''' When False, reaching the right or bottom edge ends the current drag instead of letting it
    ''' continue.
    ''' </summary>
    Public allowDeformingDuringMovement As Boolean = False
    Private Sub TestIfRectInsideArea()
        Dim ratioWidth As Double = pbCover.Width / pbCover.Image.Width
        Dim ratioheight As Double = pbCover.Height / pbCover.Image.Height
        Dim ratio As Double
        If ratioWidth < ratioheight Then
            ratio = ratioWidth
        Else
            ratio = ratioheight
        End If
        Dim PicX, PicY As Integer
        PicX = CInt((pbCover.Width - pbCover.Image.Width * ratio) / 2)
        PicY = CInt((pbCover.Height - pbCover.Image.Height * ratio) / 2)
        ' Because the margins are equal on both sides, this is the right edge of the displayed
        ' image. For a 400 x 300 box with margins 0 and 50, the edges are at 400 and 250.
        Dim PicWidth As Integer = pbCover.Width - PicX
        Dim PicHeight As Integer = pbCover.Height - PicY

        ' Keep the rectangle inside the picture.
        If rectManual.X < PicX Then
            rectManual.X = PicX
        End If
        If rectManual.Y < PicY Then
            rectManual.Y = PicY
        End If
        ' The width and height are kept at least 1.
        If rectManual.Width <= 0 Then
            rectManual.Width = 1
        End If
        If rectManual.Height <= 0 Then
            rectManual.Height = 1
        End If

        ' The far side is pulled back to 1 pixel inside the right or bottom edge.
        If (rectManual.X + rectManual.Width) > PicWidth Then
            rectManual.Width = PicWidth - rectManual.X - 1
            If allowDeformingDuringMovement = False Then
                mIsClick = False
            End If
        End If
        If (rectManual.Y + rectManual.Height) > PicHeight Then
            rectManual.Height = PicHeight - rectManual.Y - 1
            If allowDeformingDuringMovement = False Then
                mIsClick = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A sizeNodeRect square centred on the point; 5 \ 2 = 2, so a node at x covers x - 2 to x + 2.
    ''' </summary>
    Private Function CreateRectSizableNode(ByVal x As Integer, ByVal y As Integer) As Rectangle
        Dim rect As Rectangle = New Rectangle(x - sizeNodeRect \ 2, y - sizeNodeRect \ 2, sizeNodeRect, sizeNodeRect)

        Return rect
    End Function

    Private Function GetRect(ByVal p As PosSizableRect) As Rectangle
        Select Case p
            Case PosSizableRect.LeftUp
                Return CreateRectSizableNode(rectManual.X, rectManual.Y)
            Case PosSizableRect.LeftMiddle
                ' Height / 2 is a Double that is converted back to Integer with half-even
                ' rounding. For example, Y = 10 and Height = 5 gives 12.5, which becomes 12.
                Return CreateRectSizableNode(rectManual.X, rectManual.Y + (rectManual.Height / 2))
            Case PosSizableRect.LeftBottom
                Return CreateRectSizableNode(rectManual.X, rectManual.Y + rectManual.Height)
            Case PosSizableRect.BottomMiddle
                Return CreateRectSizableNode(rectManual.X + (rectManual.Width / 2), rectManual.Y + rectManual.Height)
            Case PosSizableRect.RightUp
                Return CreateRectSizableNode(rectManual.X + rectManual.Width, rectManual.Y)
            Case PosSizableRect.RightBottom
                Return CreateRectSizableNode(rectManual.X + rectManual.Width, rectManual.Y + rectManual.Height)
            Case PosSizableRect.RightMiddle
                Return CreateRectSizableNode(rectManual.X + rectManual.Width, rectManual.Y + (rectManual.Height / 2))
            Case PosSizableRect.UpMiddle
                Return CreateRectSizableNode(rectManual.X + (rectManual.Width / 2), rectManual.Y)
        End Select

        Return Nothing
    End Function

#Region "Allow to resize the rectangle interactively"

    ''' <summary>
    ''' Returns the first handle, in enum order, whose square contains the point, so overlapping
    ''' handles on a tiny rectangle resolve in that order.
    ''' </summary>
    Private Function GetNodeSelectable(ByVal p As Point) As PosSizableRect
        For Each sp As PosSizableRect In [Enum].GetValues(GetType(PosSizableRect))
            If GetRect(sp).Contains(p) Then
                Return sp
            End If
        Next

        Return PosSizableRect.None
    End Function

    Private Sub ChangeCursor(ByVal p As Point)
        pbCover.Cursor = GetCursor(GetNodeSelectable(p))
    End Sub

    ''' <summary>
    ''' Corner handles get diagonal cursors and edge handles get straight ones. LeftUp and
    ''' RightBottom share one diagonal, and RightUp and LeftBottom share the other.
    ''' </summary>
    Private Function GetCursor(ByVal p As PosSizableRect) As Cursor
        Select Case p
            Case PosSizableRect.LeftUp
                Return Cursors.SizeNWSE
            Case PosSizableRect.LeftMiddle
                Return Cursors.SizeWE
            Case PosSizableRect.LeftBottom
                Return Cursors.SizeNESW
            Case PosSizableRect.BottomMiddle
                Return Cursors.SizeNS
            Case PosSizableRect.RightUp
                Return Cursors.SizeNESW
            Case PosSizableRect.RightBottom
                Return Cursors.SizeNWSE
            Case PosSizableRect.RightMiddle
                Return Cursors.SizeWE
            Case PosSizableRect.UpMiddle
                Return Cursors.SizeNS
            Case Else
                Return Cursors.Default
        End Select
    End Function

#End Region

#End Region

    Private Sub tsbSelectImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectImage.Click
        ofdImage.Filter = "Image files (*.jpg;*.bmp;*.png;*.tiff;*.gif)|*.jpg;*.jpeg;*.jpe;*.bmp;*.png;*.tiff;*.tif;*.gif" & _
            "|All files (*.*)|*.*"
        ofdImage.FilterIndex = 1
        ofdImage.FileName = ""
        If ofdImage.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The "All files" filter allows any file, so existence and a lowercased extension
            ' found in ext are checked again before loading.
            If IO.File.Exists(ofdImage.FileName) AndAlso Array.IndexOf(ext, IO.Path.GetExtension(ofdImage.FileName).ToLower) <> -1 Then
                SrcName = ofdImage.FileName
                ShowImage()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A dropped file that cannot be loaded is reported.
    ''' </summary>
    Private Sub pbCover_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pbCover.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Only the first dropped path is used. DragEnter has already checked its existence
                ' and extension.
                SrcName = e.Data.GetData(DataFormats.FileDrop)(0)
                ShowImage()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, myAppPref.AppName)
        End Try
    End Sub

    ''' <summary>
    ''' Lowercase extensions with the leading dot, matching the lowercased result of GetExtension.
    ''' </summary>
    Private ext() As String = {".jpg", ".jpeg", ".jpe", ".bmp", ".png", ".tiff", ".tif", ".gif"}
    Private Sub pbCover_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pbCover.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Only allow an existing file with an image extension
            Dim Files() As String
            Files = e.Data.GetData(DataFormats.FileDrop)
            ' Only the first file is checked. The Copy effect is what permits the drop.
            If IO.File.Exists(Files(0)) AndAlso Array.IndexOf(ext, IO.Path.GetExtension(Files(0)).ToLower) <> -1 Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub tsbShowOptionsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowOptionsMenu.Click
        CoverForm()
    End Sub

    Private Sub tsmiSaveCoverAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveCoverAs.Click
        SaveFileDialogCover.FileName = "Image"
        If SaveFileDialogCover.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Passes SrcName and the image format derived from the extension chosen in the dialog.
            createCover(SrcName, SaveFileDialogCover.FileName, ExtToPictFormat(IO.Path.GetExtension(SaveFileDialogCover.FileName)))
        End If
    End Sub

    Private Sub smiOpenInExplorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smiOpenInExplorer.Click
        ' iRow is the row last right-clicked, set when the context menu was shown.
        OpenExplore(CStr(dgwSelectCover.Rows(iRow).Cells("FullName").Value))
    End Sub
    Private Sub tsmiOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenFolder.Click
        OpenExplore(IO.Path.GetDirectoryName(CStr(dgwSelectCover.Rows(iRow).Cells("FullName").Value)))
    End Sub

    ''' <summary>
    ''' Grid row index recorded by the last right-click on a cell.
    ''' </summary>
    Private iRow As Integer

    ''' <summary>
    ''' A right-click opens the menu only over a data cell, not over a header. iRow is stored before
    ''' any menu item can be clicked.
    ''' </summary>
    Private Sub dgwSelectCover_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgwSelectCover.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' If the cursor is on a row and not the header
            ' proceed.

            ' First, use the HitTest method to get more information
            ' about what the user clicked on.
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)

            ' Continue if the HitTest detects a cell in a row.
            If hti.Type = DataGridViewHitTestType.Cell AndAlso _
                    hti.ColumnIndex > -1 AndAlso hti.RowIndex > -1 Then

                ' Show the menu.
                cmsOpenInExplorer.Show(sender, New Point(e.X, e.Y))

                ' Save the row the cursor was over when
                ' the menu was activated.
                iRow = hti.RowIndex

            End If
        End If
    End Sub

End Class
