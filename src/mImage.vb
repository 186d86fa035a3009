' Turns a source picture into a cover file and maps between picture formats, file extensions and
' MIME types. createCover loads the picture and applies the rotation and crop held in opCover. It
' can scale the crop to fit the configured cover size through GetWindowSize, draws it onto a new
' bitmap and passes that to SaveFile. SaveFile writes bmp, png, tif and gif with their built-in
' formats and anything else as JPEG at quality 100, resolving AsIs from the file's extension.
Imports System.IO
Imports System.Drawing.Drawing2D

Public Module mImage
   Public Enum PictCrop
      all
      right = 2
      left = 1
      smart = 3
   End Enum

   ''' <summary>
   ''' jpg starts at 1, so png through AsIs take 2 to 6 and zero matches no member.
   ''' </summary>
   Public Enum ePictureFormat
      jpg = 1
      png
      tif
      gif
      bmp
      AsIs
   End Enum

   Public Structure sImage
      Public Image As Bitmap
      Public Name As String
   End Structure

   Public Sub createCover(ByVal SourceName As String, ByVal DestName As String, ByVal dstFormat As ePictureFormat)
      Dim dest As sImage = Nothing, src As sImage = Nothing
      Dim newSize As Size = Nothing
      Dim srcRect, destRect As Rectangle
      Dim pf As System.Drawing.Imaging.PixelFormat
      Dim wndSize, orgSize As Size

      Try
         dest.Name = DestName
         src.Name = SourceName
         src.Image = Bitmap.FromFile(src.Name, True)

         ' Rotation is applied before cropping, so opCover's coordinates refer to the rotated
         ' picture.
         src.Image.RotateFlip(opCover.RotateFlip)
         orgSize = src.Image.Size
         Dim x1, y1 As Integer
         x1 = opCover.x1
         ' From here orgSize is the crop size, not the picture size: x1 = 10 and x2 = 510 give a
         ' width of 500.
         orgSize.Width = opCover.x2 - x1
         y1 = opCover.y1
         orgSize.Height = opCover.y2 - y1

         newSize.Width = Props.UserSet.CoverWidth
         newSize.Height = Props.UserSet.CoverHeight

         ' With preview on, the crop is shrunk to fit within CoverWidth by CoverHeight keeping its
         ' aspect ratio; otherwise the output keeps the crop's pixel size.
         If Props.UserSet.CoverPreview Then
            wndSize = GetWindowSize(orgSize, newSize)
         Else
            wndSize = orgSize
         End If

         ' This rectangle is the drawing target and covers the whole output bitmap; the one built
         ' below selects the crop area in the source, matching DrawImage's destination-then-source
         ' argument order.
         srcRect = New Rectangle(0, 0, wndSize.Width, wndSize.Height)

         If Not (dest.Image Is Nothing) Then dest.Image.Dispose()

         pf = Imaging.PixelFormat.Format24bppRgb

         ' PNG output gets an alpha channel so that MakeTransparent can produce transparent
         ' pixels; other formats use 24-bit RGB.
         If dstFormat = ePictureFormat.png Then pf = Imaging.PixelFormat.Format32bppArgb

         dest.Image = New Bitmap(wndSize.Width, wndSize.Height, pf)

         Dim grDest As Graphics

         grDest = Graphics.FromImage(dest.Image)
         'Copy the part of the new image from the original
         grDest.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
         destRect = New Rectangle(x1, y1, orgSize.Width, orgSize.Height)
         grDest.DrawImage(src.Image, srcRect, destRect, GraphicsUnit.Pixel)
         grDest.Dispose()

         If dstFormat = ePictureFormat.png Then dest.Image.MakeTransparent()

         ' The source is released before the destination is deleted because a bitmap loaded with
         ' FromFile keeps its file open, which matters when source and destination are the same
         ' file.
         If Not (src.Image Is Nothing) Then src.Image.Dispose()
         If IO.File.Exists(dest.Name) Then IO.File.Delete(dest.Name)

         SaveFile(dest.Image, dest.Name, dstFormat)
      Catch ex As Exception

      Finally
         If Not (src.Image Is Nothing) Then src.Image.Dispose()
         If Not (dest.Image Is Nothing) Then dest.Image.Dispose()

      End Try
   End Sub
   ''' <summary>
   ''' AsIs is first resolved from the path's extension. jpg, and any format not listed, goes to the
   ''' JPEG encoder with quality 100.
   ''' </summary>
   Sub SaveFile(ByVal DestBitmap As System.Drawing.Image, ByRef PathToFile As String, ByVal ImageFormat As ePictureFormat, Optional ByVal CreateNew As Boolean = True)
      Dim lQuality As Integer = 100 ' desired quality (0 - 100)
      Dim enc As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
      Dim ep As System.Drawing.Imaging.EncoderParameter
      Dim eps As New System.Drawing.Imaging.EncoderParameters(1)
      Dim ici As System.Drawing.Imaging.ImageCodecInfo

      If ImageFormat = ePictureFormat.AsIs Then ImageFormat = ExtToPictFormat(Path.GetExtension(PathToFile))

      If ImageFormat = ePictureFormat.bmp Then
         DestBitmap.Save(PathToFile, System.Drawing.Imaging.ImageFormat.Bmp)
      Else
         If ImageFormat = ePictureFormat.png Then
            DestBitmap.Save(PathToFile, System.Drawing.Imaging.ImageFormat.Png)
         Else
            If ImageFormat = ePictureFormat.tif Then
               DestBitmap.Save(PathToFile, System.Drawing.Imaging.ImageFormat.Tiff)
            Else
               If ImageFormat = ePictureFormat.gif Then
                  DestBitmap.Save(PathToFile, System.Drawing.Imaging.ImageFormat.Gif)
               Else
                  ep = New System.Drawing.Imaging.EncoderParameter(enc, lQuality)
                  ici = GetEncoderInfo("image/jpeg")
                  eps.Param(0) = ep
                  DestBitmap.Save(PathToFile, ici, eps)
               End If
            End If
         End If
      End If
   End Sub
   ''' <summary>
   ''' Returns the first installed encoder whose MIME type equals mimeType exactly.
   ''' </summary>
   Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
      Dim imgCodecs() As System.Drawing.Imaging.ImageCodecInfo
      Dim j As Integer

      imgCodecs = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
      For j = 0 To imgCodecs.Length
         If imgCodecs(j).MimeType = mimeType Then Return imgCodecs(j)
      Next
      Return Nothing
   End Function
   Function PictFormatToExt(ByVal PF As ePictureFormat) As String
      Select Case PF
         Case ePictureFormat.gif : PictFormatToExt = ".gif"
         Case ePictureFormat.jpg : PictFormatToExt = ".jpg"
         Case ePictureFormat.png : PictFormatToExt = ".png"
         Case ePictureFormat.tif : PictFormatToExt = ".tif"
         Case ePictureFormat.bmp : PictFormatToExt = ".bmp"
         Case Else : PictFormatToExt = ""
      End Select
   End Function
   ''' <summary>
   ''' Limits the side that exceeds its bound the most: a 1000×500 crop with a 300×300 target gives
   ''' 3.33 &gt; 1.67, so the width is limited and the result is 300×150. If that side already fits,
   ''' the size is kept, so nothing is enlarged.
   ''' </summary>
   Function GetWindowSize(ByVal orgSize As Size, ByVal wndSize As Size) As Size
      Dim newSize As Size

      If (CDbl(orgSize.Width) / CDbl(wndSize.Width)) > (CDbl(orgSize.Height) / CDbl(wndSize.Height)) Then
         GetNewSize(orgSize.Width, orgSize.Height, wndSize.Width, newSize.Width, newSize.Height)
      Else
         GetNewSize(orgSize.Height, orgSize.Width, wndSize.Height, newSize.Height, newSize.Width)
      End If

      Return newSize
   End Function
   ''' <summary>
   ''' Caps srcW at maxSide and scales srcH by the same factor, rounding with CInt; callers pass
   ''' width or height as srcW depending on the side chosen.
   ''' </summary>
   Private Sub GetNewSize(ByVal srcW As Integer, ByVal srcH As Integer, ByVal maxSide As Integer, _
                ByRef dstW As Integer, ByRef dstH As Integer)
      If srcW > maxSide Then
         dstW = maxSide : dstH = CInt((maxSide * srcH) / srcW)
      Else
         dstW = srcW : dstH = srcH
      End If
   End Sub
   ''' <summary>
   ''' Lower-cases the extension and strips leading dots, so ".JPEG" gives jpg; unknown or empty
   ''' extensions also give jpg.
   ''' </summary>
   Function ExtToPictFormat(ByVal ext As String) As ePictureFormat
      ext = ext.ToLower.TrimStart("."c)

      Select Case ext
         Case "jpg", "jpeg", "jpe" : ExtToPictFormat = ePictureFormat.jpg
         Case "png" : ExtToPictFormat = ePictureFormat.png
         Case "gif" : ExtToPictFormat = ePictureFormat.gif
         Case "tif", "tiff" : ExtToPictFormat = ePictureFormat.tif
         Case "bmp" : ExtToPictFormat = ePictureFormat.bmp
         Case Else : ExtToPictFormat = ePictureFormat.jpg
      End Select
   End Function

   Function GetMimeTypeByFileName(ByVal FileName As String) As String
      Return GetMimeTypeByFileExt(Path.GetExtension(FileName).ToLower)
   End Function
   ''' <summary>
   ''' Only dots are trimmed here and the match is case-sensitive, which is why
   ''' GetMimeTypeByFileName lower-cases first; unmatched extensions give image/jpeg.
   ''' </summary>
   Function GetMimeTypeByFileExt(ByVal FileExt As String) As String
      FileExt = FileExt.Trim("."c)
      Select Case FileExt
         Case "jpg", "jpeg", "jpe" : Return "image/jpeg"
         Case "png" : Return "image/png"
         Case "tif", "tiff" : Return "image/tiff"
         Case "gif" : Return "image/gif"
         Case "bmp" : Return "image/bmp"
         Case Else
            Return "image/jpeg"
      End Select
   End Function

End Module
