' Provides GDI+ image helpers for scaling and resampling bitmaps, converting images to and from
' PNG Base64 text, working out display sizes from image resolution and the current drawing scale
' factor, cropping white side margins, and building thumbnails from images, document pages or a
' THUMBNAIL element in an XML file. Most routines that produce an image draw into a temporary
' Bitmap, return a copy made by GetClonedImage and dispose the temporary in Finally, so the caller
' owns only the returned image. Many failures return the ImageError resource instead of throwing.
' IsImageValid guards several routines by test-allocating a bitmap of the image's size, and it
' warns the user when that fails. The module-level thumbnail field is shared state for the
' thumbnail routines, so those calls must not run at the same time.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.IO
Imports System.IO.Path
Imports ZallaLor.RalleFen.Utilities
Imports System.Drawing.Imaging
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports System.Runtime.InteropServices

Module ImageUtilities

    ''' <summary>
    ''' Shared by every thumbnail routine here. GetProportionalThumbnailImage and
    ''' GetDocumentThumbnail dispose and clear it on exit, and GetThumbnailFromFile2 clears it on exit,
    ''' so calls must not overlap.
    ''' </summary>
    Private m_myThumbnail As Image = Nothing

    ''' <summary>
    ''' Returns a new image scaled to the values provided.
    ''' </summary>
    ''' <param name="sourceImage"></param>
    ''' <param name="targetWidth"></param>
    ''' <param name="targetHeight"></param>
    ''' <param name="maintainRatio"></param>
    ''' <returns>image scaled to values provided</returns>
    Public Function ScaleImage(sourceImage As Image, targetWidth As Integer, targetHeight As Integer, maintainRatio As Boolean) As Image
        ' IsImageValid also shows a warning dialog when it fails, so the user is told and the
        ' caller gets the error image in place of a scaled one.
        If Not IsImageValid(sourceImage) Then
            Return My.Resources.ImageError
        End If
        Dim scaledImage As Bitmap = Nothing
        Dim imgGraphic As Graphics = Nothing
        Try
            Dim originalWidthVal As Integer = sourceImage.Width
            Dim originalHeightVal As Integer = sourceImage.Height

            ' The requested sizes are kept so that the height clamp below can rescale from the
            ' original request rather than from a width that has already been clamped.
            Dim requestedOriginalWidth As Integer = targetWidth
            Dim requestedOriginalHeight As Integer = targetHeight

            ' Clamping keeps the requested proportions: a request of 20000×5000 gives a factor of
            ' 0.5, so the target becomes 10000×2500.
            If targetWidth > 10000 Then
                targetWidth = 10000
                Dim decreaseFactor As Decimal = CType(targetWidth, [Decimal]) / CType(requestedOriginalWidth, [Decimal])
                targetHeight = CType(CType(targetHeight, [Decimal]) * decreaseFactor, Integer)
            End If
            ' The width is recomputed from the requested width. For example, 20000×30000 becomes
            ' 10000×15000 after the first clamp; here the factor is 10000/30000, so the target
            ' becomes 6667×10000.
            If targetHeight > 10000 Then
                targetHeight = 10000
                Dim decreaseFactor As Decimal = CType(targetHeight, [Decimal]) / CType(requestedOriginalHeight, [Decimal])
                targetWidth = CType(CType(requestedOriginalWidth, [Decimal]) * decreaseFactor, Integer)
            End If

            Dim imageWidth As Integer
            Dim imageHeight As Integer
            ' The smaller of the two scale factors is used so that the result fits inside the
            ' target box. For example, a 400×200 source with a 100×100 target gives scaleWidth
            ' 0.25 and scaleHeight 0.5, so the result is 100×50.
            If maintainRatio Then
                Dim scaleWidth As [Decimal] = CType(targetWidth, [Decimal]) / CType(originalWidthVal, [Decimal])
                Dim scaleHeight As [Decimal] = CType(targetHeight, [Decimal]) / CType(originalHeightVal, [Decimal])
                Dim scale As [Decimal]
                If scaleHeight < scaleWidth Then
                    scale = scaleHeight
                Else
                    scale = scaleWidth
                End If

                imageWidth = CInt(originalWidthVal * scale)
                imageHeight = CInt(originalHeightVal * scale)
            Else
                imageWidth = targetWidth
                imageHeight = targetHeight
            End If
            ' Rounding can produce a zero side, for example a 1000×1 source scaled by 0.25 gives
            ' height 0, and the Bitmap constructor rejects that. So each side is held between 1
            ' and 10000 after any ratio scaling.
            If imageWidth < 1 Then imageWidth = 1
            If imageHeight < 1 Then imageHeight = 1
            If imageWidth > 10000 Then imageWidth = 10000
            If imageHeight > 10000 Then imageHeight = 10000

            Dim imgRectangle As Rectangle = New Rectangle(0, 0, imageWidth, imageHeight)
            Try
                ' A Bitmap that GDI+ cannot create raises ArgumentException, and that case returns
                ' the error image.
                scaledImage = New Bitmap(imageWidth, imageHeight)
            Catch ex As ArgumentException
                Return My.Resources.ImageError
            End Try

            ' Images whose flags mark them as having no preset resolution are given 96 DPI. Other
            ' images copy the source DPI, so the scaled image keeps the same resolution metadata.
            If ImageHasNoPresetResolution(sourceImage) Then
                scaledImage.SetResolution(96, 96)
            Else
                scaledImage.SetResolution(sourceImage.HorizontalResolution, sourceImage.VerticalResolution)
            End If
            imgGraphic = Graphics.FromImage(scaledImage)
            Try
                ' The whole source is drawn in pixel units into the destination rectangle, so the
                ' source's DPI does not change the drawn size.
                imgGraphic.DrawImage(sourceImage, imgRectangle, 0, 0, sourceImage.Width, sourceImage.Height, GraphicsUnit.Pixel)
            Catch ex As OutOfMemoryException
                Return My.Resources.ImageError
            End Try
            ' A copy is returned because scaledImage is disposed in Finally; the caller owns the
            ' copy.
            Return GetClonedImage(scaledImage)
        Finally
            If imgGraphic IsNot Nothing Then imgGraphic.Dispose()
            If scaledImage IsNot Nothing Then scaledImage.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Converts the pixel height to a height at a preferred resolution: height × preferred /
    ''' vertical DPI. The preferred value is 96 × CurrentDrawingScaleFactor for images with no
    ''' preset resolution, and plain 96 otherwise. For example, 600 pixels at 300 DPI with a preset
    ''' resolution gives 600 × 96 / 300 = 192. If the vertical DPI is not positive, the raw pixel
    ''' height is returned.
    ''' </summary>
    Public Function GetImageHeightWithResolution(myImage As Image) As Integer
        Dim transFormedHeight As Integer = myImage.Height
        Dim preferredResolution As Integer

        If ImageHasNoPresetResolution(myImage) Then
            preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
        Else
            preferredResolution = 96
        End If
        If myImage.VerticalResolution > 0 Then transFormedHeight = CType((myImage.Height * (preferredResolution / myImage.VerticalResolution)), Integer)
        Return transFormedHeight


    End Function

    ''' <summary>
    ''' Width counterpart of the height conversion, dividing by HorizontalResolution: 900 pixels at
    ''' 300 DPI with a preset resolution gives 288.
    ''' </summary>
    Public Function GetImageWidthWithResolution(myImage As Image) As Integer
        Dim transformedWidth As Integer = myImage.Width
        Dim preferredResolution As Integer
        If ImageHasNoPresetResolution(myImage) Then
            preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
        Else
            preferredResolution = 96
        End If

        If myImage.VerticalResolution > 0 Then transformedWidth = CType((myImage.Width * (preferredResolution / myImage.HorizontalResolution)), Integer)
        Return transformedWidth
    End Function

    ''' <summary>
    ''' Reverses GetImageHeightWithResolution: a target of 192 on a 300 DPI image with preferred
    ''' resolution 96 gives 192 × 300 / 96 = 600 pixels.
    ''' </summary>
    Public Function GetResizedImageHeightWithoutResolution(myImage As Image, targetHeight As Integer) As Integer
        'this routine determines the height of the image when formatted, without any applied resolution,
        ' based on the target height of the image to be formatted
        Dim preferredResolution As Integer
        Dim transformedHeight As Integer
        If ImageHasNoPresetResolution(myImage) Then
            preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
        Else
            preferredResolution = 96
        End If
        transformedHeight = CType((targetHeight * (myImage.VerticalResolution / preferredResolution)), Integer)
        Return transformedHeight
    End Function

    ''' <summary>
    ''' Width counterpart of the routine above, using HorizontalResolution: a target of 288 at 300
    ''' DPI with preferred 96 gives 900 pixels.
    ''' </summary>
    Public Function GetResizedImageWidthWithoutResolution(myImage As Image, targetWidth As Integer) As Integer
        'this routine determines the width of the image when formatted, without any applied resolution,
        ' based on the target width of the image to be formatted

        Dim preferredResolution As Integer
        Dim transformedWidth As Integer
        If ImageHasNoPresetResolution(myImage) Then
            preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
        Else
            preferredResolution = 96
        End If
        transformedWidth = CType((targetWidth * (myImage.HorizontalResolution / preferredResolution)), Integer)
        Return transformedWidth
    End Function

    ''' <summary>
    ''' Computes the height at the preferred resolution and then multiplies by
    ''' CurrentDrawingScaleFactor. For example, 600 pixels at 300 DPI with a preset resolution and
    ''' scale 1.5 gives 192 × 1.5 = 288. For images with no preset resolution, the preferred
    ''' resolution itself also carries a scale factor. While printing, that factor is the persisted
    ''' one; otherwise it is the current one. When the vertical DPI is not positive, the result
    ''' stays at 0.
    ''' </summary>
    Public Function GetImageDisplayHeight(myImage As Image) As Integer
        Dim transFormedHeight As Integer
        Dim displayHeight As Integer
        Dim preferredResolution As Integer

        If IsPrinting Then
            'set persisted printer zoom factor for report actions
            If ImageHasNoPresetResolution(myImage) Then
                preferredResolution = CType(96 * CurrentDrawingPersistedScaleFactor, Integer)
            Else
                preferredResolution = 96
            End If
        Else
            If ImageHasNoPresetResolution(myImage) Then
                preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
            Else
                preferredResolution = 96
            End If
        End If
        If myImage.VerticalResolution > 0 Then
            transFormedHeight = CType((myImage.Height * (preferredResolution / myImage.VerticalResolution)), Integer)
            displayHeight = CType((transFormedHeight * CurrentDrawingScaleFactor), Integer)
        End If
        Return displayHeight
    End Function

    ''' <summary>
    ''' Width counterpart of GetImageDisplayHeight. It returns 0 when the horizontal DPI is not
    ''' positive, because displayWidth is then never assigned.
    ''' </summary>
    Public Function GetImageDisplayWidth(myImage As Image) As Integer
        Dim transformedWidth As Integer
        Dim displayWidth As Integer
        Dim preferredResolution As Integer

        If IsPrinting Then
            'set persisted printer zoom factor for report actions
            If ImageHasNoPresetResolution(myImage) Then
                preferredResolution = CType(96 * CurrentDrawingPersistedScaleFactor, Integer)
            Else
                preferredResolution = 96
            End If
        Else
            If ImageHasNoPresetResolution(myImage) Then
                preferredResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
            Else
                preferredResolution = 96
            End If

        End If
        If myImage.HorizontalResolution > 0 Then
            transformedWidth = CType((myImage.Width * (preferredResolution / myImage.HorizontalResolution)), Integer)
            displayWidth = CType((transformedWidth * CurrentDrawingScaleFactor), Integer)
        End If
        Return displayWidth
    End Function

    ''' <summary>
    ''' Returns True only when Flags equals exactly one of two specific values. Any other
    ''' combination of flag bits counts as having a preset resolution. Every resolution-dependent
    ''' routine in this module branches on this result.
    ''' </summary>
    Public Function ImageHasNoPresetResolution(myImage As Image) As Boolean
        Dim x As Boolean
        If myImage.Flags = 73744 OrElse myImage.Flags = 73746 Then x = True
        Return x
    End Function

    ''' <summary>
    ''' The height follows the source aspect ratio. For example, 800×600 scaled to width 200 gives
    ''' 200 / 800 × 600 = 150. Nothing gives Nothing, and an invalid image gives the error image.
    ''' </summary>
    Public Function ScaleImageToWidth(myImage As Image, targetWidth As Integer) As Image
        If myImage Is Nothing Then
            Return Nothing
        End If

        If Not IsImageValid(myImage) Then
            Return My.Resources.ImageError
        End If
        Dim targetHeight As Integer
        Dim imgScale As Image = Nothing
        Try
            targetHeight = CType((CType(targetWidth, Double) / CType(myImage.Width, Double) * CType(myImage.Height, Double)), Integer)
            ' maintainRatio is False because the proportional height has already been computed
            ' here, so ScaleImage uses both sizes as given, subject to its 10000 clamps.
            imgScale = ScaleImage(myImage, targetWidth, targetHeight, False)
            ' ScaleImage already returns a new image; this second copy lets the intermediate be
            ' disposed in Finally while the caller keeps its own instance.
            Return GetClonedImage(imgScale)
        Catch ex As ArgumentException
            Return My.Resources.ImageError
        Finally
            If imgScale IsNot Nothing Then
                imgScale.Dispose()
                imgScale = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' The image is first copied into a plain Bitmap so that the PNG is encoded from a bitmap,
    ''' whatever the caller's image type. The copy is disposed once its bytes are taken. If encoding
    ''' fails, the byte array is Nothing, ToBase64String raises ArgumentNullException, and the
    ''' result is an empty string.
    ''' </summary>
    Public Function ImageToBase64String(image As Image) As String
        If image Is Nothing Then Return String.Empty
        Dim myBitMap As New Bitmap(image)
        Dim myArray As Byte() = ConvertImageToByteArray(myBitMap)
        myBitMap.Dispose()
        Try
            Dim sReturn As String = Convert.ToBase64String(myArray)
            Return sReturn
        Catch ex As ArgumentNullException
            Return String.Empty
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Encodes to PNG in memory. An ArgumentException, an ExternalException from the GDI+ encoder,
    ''' or an InvalidOperationException all return Nothing, so callers must expect Nothing.
    ''' </summary>
    Public Function ConvertImageToByteArray(imageToConvert As Image) As Byte()
        Using oMemoryStream As New MemoryStream()
            Try
                imageToConvert.Save(oMemoryStream, System.Drawing.Imaging.ImageFormat.Png)

                Return oMemoryStream.ToArray()
            Catch ex As ArgumentException
                Return Nothing
            Catch ex As ExternalException
                Return Nothing
            Catch ex As InvalidOperationException
                Return Nothing
            Finally
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Blank or whitespace-only text returns Nothing before any decoding, and text that is not
    ''' valid Base64 also returns Nothing. A decoded image then has its resolution normalised in two
    ''' optional steps, and each replaced image is disposed.
    ''' </summary>
    Public Function ImageFromBase64String(base64 As String) As Image
        If base64.Trim = String.Empty Then Return Nothing
        Dim myArray As Byte()
        Try
            myArray = Convert.FromBase64String(base64)
        Catch e1 As ArgumentNullException
            Return Nothing
        Catch e2 As FormatException
            Return Nothing
        End Try

        Dim myReturn As Image = ConvertByteArrayToImage(myArray)
        If myReturn IsNot Nothing Then
            ' This applies when at least one DPI is above 1199 and at least one is below 2000. For
            ' example, a 1200×1200 DPI image is redrawn at the same pixel size with 96 DPI
            ' metadata, while a 2400×2400 DPI image is left unchanged.
            If myReturn.HorizontalResolution > 1199 OrElse myReturn.VerticalResolution > 1199 Then
                If myReturn.HorizontalResolution < 2000 OrElse myReturn.VerticalResolution < 2000 Then
                    Dim legacyImage As Image = SetResolutionForLegacyImage(myReturn)
                    myReturn.Dispose()
                    myReturn = legacyImage
                End If
            End If
            ' get user preference for default picture resolution setting
            If ApplyDefaultImageResolutionToSaved Then
                Dim defaultResolution As Integer = GetDefaultResolution()
                ' When the option is on, an image with either DPI above the default is resampled.
                ' For example, a 600 DPI image with the default at 220 has both pixel sides
                ' multiplied by 220/600.
                If myReturn.HorizontalResolution > defaultResolution OrElse myReturn.VerticalResolution > defaultResolution Then
                    Dim reducedImage As Image = DecreaseResolution(myReturn, defaultResolution)
                    myReturn.Dispose()
                    myReturn = reducedImage
                End If
            End If

        End If

        Return myReturn

    End Function

    ''' <summary>
    ''' A Nothing array makes the MemoryStream constructor raise ArgumentNullException, which the
    ''' outer handler maps to Nothing. The stream is left open because Image.FromStream needs its
    ''' stream for the life of the image. Only ArgumentNullException is mapped to Nothing here.
    ''' </summary>
    Public Function ConvertByteArrayToImage(byteArrayIn As Byte()) As Image
        Try
            Dim oMemoryStream As New MemoryStream(byteArrayIn)
            Try
                Return Image.FromStream(oMemoryStream)
            Catch e1 As ArgumentNullException
                Return Nothing
            End Try
        Catch e2 As ArgumentNullException
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps the picture-editor setting text, compared in lower case, to a DPI; for example, "high
    ''' fidelity" gives 600. The result is 220 when the workspace form does not exist or the text
    ''' matches no case.
    ''' </summary>
    Public Function GetDefaultResolution() As Integer
        If My.Forms.RadFormWorkspace Is Nothing Then
            Return 220
        End If

        Dim resolution As String = RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageResolution.ToLower
        Select Case resolution

            Case "high fidelity"
                Return 600

            Case "360 ppi"
                Return 360

            Case "300 ppi"
                Return 300

            Case "220 ppi"
                Return 220

            Case "150 ppi"
                Return 150

            Case "96 ppi"
                Return 96

            Case Else
                Return 220

        End Select
    End Function

    ''' <summary>
    ''' The copy is cast to Bitmap, so a non-bitmap image such as a Metafile raises
    ''' InvalidCastException and gives the error image, like any clone failure. Nothing gives
    ''' Nothing.
    ''' </summary>
    Public Function GetClonedImage(value As Image) As Image
        If value Is Nothing Then Return Nothing
        Try
            Return CType(value.Clone(), Bitmap)
        Catch ex As ArgumentException
            Return My.Resources.ImageError
        Catch ex As ExternalException
            Return My.Resources.ImageError
        Catch ex As OutOfMemoryException
            Return My.Resources.ImageError
        Catch ex As InvalidCastException
            Return My.Resources.ImageError
        End Try
    End Function

    ''' <summary>
    ''' Crops the left and right columns that hold only opaque white, keeping the full height. The
    ''' input must be a Bitmap. It is disposed in Finally, so the caller must not use it after this
    ''' call. For example, a 100-wide image with marks only in columns 10 to 89 gives startX 10,
    ''' endX 89 and cropWidth 80.
    ''' </summary>
    Public Function CropImageWhiteSpace(sourceImage As Image) As Image
        Dim sourceBitmap As Bitmap = Nothing
        Dim newImage As Image = Nothing
        Try
            sourceBitmap = DirectCast(sourceImage, Bitmap)
            Dim startX As Integer = GetStartX(sourceImage.Height, sourceImage.Width, sourceBitmap)
            Dim endX As Integer = GetEndX(sourceBitmap.Height, sourceBitmap.Width, sourceBitmap)
            Dim cropWidth As Integer = endX - startX + 1

            ' For an all-white image, both scans return 0, so the crop is the single leftmost
            ' column.
            newImage = CropImage(sourceBitmap, startX, cropWidth)
            Return GetClonedImage(newImage)
        Finally
            If sourceBitmap IsNot Nothing Then
                sourceBitmap.Dispose()
                sourceBitmap = Nothing
            End If
            If newImage IsNot Nothing Then
                newImage.Dispose()
                newImage = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Scans columns from left to right, each from top to bottom, and returns the first column with
    ''' a pixel whose Name is not "ffffffff" (opaque white), so transparent pixels count as content.
    ''' GetPixel is called once per pixel, so wide blank margins are slow. It returns 0 when every
    ''' pixel is white.
    ''' </summary>
    Public Function GetStartX(height As Integer, width As Integer, img As Bitmap) As Integer
        For i As Integer = 0 To width - 1
            For j As Integer = 0 To height - 1
                Dim c As Color = img.GetPixel(i, j)
                If c.Name <> "ffffffff" Then
                    Return i
                End If
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Mirror of GetStartX: scans from the rightmost column toward the left and returns the first
    ''' column that holds a non-white pixel, or 0 when there is none.
    ''' </summary>
    Public Function GetEndX(height As Integer, width As Integer, img As Bitmap) As Integer
        For i As Integer = width - 1 To 0 Step -1
            For j As Integer = 0 To height - 1
                Dim c As Color = img.GetPixel(i, j)
                If c.Name <> "ffffffff" Then
                    Return i
                End If
            Next
        Next
        Return 0
    End Function

    Private Function CropImage(ByRef sourceBitmap As Bitmap, cropX As Integer, cropWidth As Integer) As Image
        Dim croppedBitmap As Bitmap = Nothing
        Try
            Dim rect As Rectangle = New Rectangle(cropX, 0, cropWidth, sourceBitmap.Height)
            ' Clone with a rectangle copies only the cropped columns, in the source pixel format.
            ' The result is copied again so this intermediate can be disposed in Finally.
            croppedBitmap = sourceBitmap.Clone(rect, sourceBitmap.PixelFormat)
            Return GetClonedImage(croppedBitmap)
        Finally
            If croppedBitmap IsNot Nothing Then
                croppedBitmap.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Builds a white 96 DPI bitmap with a one-pixel DimGray frame. Drawing to width - 1 and height
    ''' - 1 keeps the right and bottom edges inside the bitmap.
    ''' </summary>
    Public Function GetBlankImageWithBorder(width As Integer, height As Integer) As Image
        Dim pen As Pen = Nothing
        Dim myBitMap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            pen = New Pen(Color.DimGray)
            myBitMap = New Bitmap(width, height)
            myBitMap.SetResolution(96, 96)
            myGraphics = Graphics.FromImage(myBitMap)
            myGraphics.Clear(Color.White)
            myGraphics.DrawRectangle(pen, 0, 0, width - 1, height - 1)
            Return GetClonedImage(myBitMap)

        Finally
            If myGraphics IsNot Nothing Then
                myGraphics.Dispose()
            End If
            If myBitMap IsNot Nothing Then
                myBitMap.Dispose()
            End If
            If pen IsNot Nothing Then
                pen.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Nothing is drawn, so the returned 96 DPI bitmap keeps the Bitmap constructor's default
    ''' all-zero pixels, which are transparent.
    ''' </summary>
    Public Function GetBlankImageNoBorder(width As Integer, height As Integer) As Image
        Dim myBitMap As Bitmap = Nothing
        Try
            myBitMap = New Bitmap(width, height)
            myBitMap.SetResolution(96, 96)
            Return GetClonedImage(myBitMap)
        Finally
            If myBitMap IsNot Nothing Then
                myBitMap.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the thumbnail stored in the file, scaled to the target width
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <param name="targetWidth"></param>
    ''' <returns>Thumbnail image scaled to the width specified by targetWidth parameter</returns>
    Public Function GetThumbnailFromFile2(filePath As String, targetWidth As Integer) As Image
        Dim myBase64Data As String = String.Empty
        Dim thumbnailInd As Boolean
        Dim myOptions As New XmlReaderSettings
        'not all xml data is valid xml. Invalid xml characters cause exceptions to be thrown. By default XmlReaderSettings will check for invalid characters and throw an exception
        myOptions.CheckCharacters = False
        ' Clearing the field first keeps a thumbnail left by an earlier call from being returned
        ' when this file yields none.
        m_myThumbnail = Nothing

        Try
            If IO.File.Exists(filePath) Then
                ' CheckCharacters is off, so characters that are invalid in XML do not stop the
                ' scan.
                Using myXMLFile As XmlReader = XmlReader.Create(filePath, myOptions)

                    ' An XmlException or IOException ends the scan with no error, keeping whatever
                    ' text was already captured, which is usually none.
                    Try
                        ' Once a start element named THUMBNAIL, in any case, has been seen, the
                        ' first following content node that is not a start element ends the loop.
                        ' That node's text becomes the Base64 data if it is not empty. An empty
                        ' THUMBNAIL element therefore yields no data.
                        Do Until Not myXMLFile.Read
                            If myXMLFile.IsStartElement Then
                                If myXMLFile.Name.ToUpper = "THUMBNAIL" Then thumbnailInd = True
                            Else
                                If thumbnailInd Then
                                    If Not myXMLFile.Value = String.Empty Then myBase64Data = myXMLFile.Value
                                    Exit Do
                                End If
                            End If
                        Loop
                    Catch ex As XmlException

                    Catch ex As IO.IOException

                    End Try
                End Using
                ' Payloads of 100 characters or fewer are treated as no thumbnail, and Nothing is
                ' returned.
                If myBase64Data.Length > 100 Then
                    m_myThumbnail = ImageFromBase64String(myBase64Data)
                    If m_myThumbnail Is Nothing Then Return Nothing
                    ' The two branches together rescale any thumbnail whose width differs from
                    ' targetWidth, and the height follows the aspect ratio. For example, a 400×300
                    ' thumbnail with a target of 200 becomes 200×150. Each replaced image is
                    ' disposed.
                    If m_myThumbnail.Width > targetWidth Then
                        Dim scaledThumbnail As Image = ScaleImageToWidth(m_myThumbnail, targetWidth)
                        m_myThumbnail.Dispose()
                        m_myThumbnail = scaledThumbnail
                    End If
                    If m_myThumbnail.Width < targetWidth Then
                        Dim scaledThumbnail As Image = ScaleImageToWidth(m_myThumbnail, targetWidth)
                        m_myThumbnail.Dispose()
                        m_myThumbnail = scaledThumbnail
                    End If
                End If
            End If
            Return m_myThumbnail

        Finally
            ' The field is only cleared, not disposed, so the returned image stays usable and
            ' belongs to the caller.
            m_myThumbnail = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a white bitmap of the target size. With border, a one-pixel DarkGray frame is drawn;
    ''' without it, a white zero-width pen leaves it all white. The bitmap keeps its default
    ''' resolution, and a copy is returned.
    ''' </summary>
    Public Function GetBlankThumbnail(targetWidth As Integer, targetHeight As Integer, border As Boolean) As Image
        Dim myPen As Pen = Nothing
        Dim tnGraphic As Graphics = Nothing
        Dim tn As Image = Nothing
        Try

            tn = New Bitmap(targetWidth, targetHeight)
            tnGraphic = Graphics.FromImage(tn)
            tnGraphic.Clear(Color.White)
            If border Then
                myPen = New Pen(Color.DarkGray)
            Else
                myPen = New Pen(Color.White, 0)
            End If
            tnGraphic.DrawRectangle(myPen, 0, 0, targetWidth - 1, targetHeight - 1)
            Return GetClonedImage(tn)
        Finally
            If myPen IsNot Nothing Then
                myPen.Dispose()
            End If
            If tnGraphic IsNot Nothing Then
                tnGraphic.Dispose()
            End If
            If tn IsNot Nothing Then
                tn.Dispose()
                tn = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Chooses the scale by orientation: portrait images are scaled to targetWidth, others to
    ''' targetHeight, so the other side may go beyond the target. For example, 300×600 with a
    ''' 100×100 target gives 100×200, and 600×300 gives 200×100. The thumbnail is stored in the
    ''' shared field, copied for the caller, then disposed.
    ''' </summary>
    Public Function GetProportionalThumbnailImage(originalImage As Image, targetWidth As Integer, targetHeight As Integer) As Image

        If originalImage Is Nothing Then Return Nothing
        Try
            ' GetThumbnailImage takes an abort delegate as a parameter; ThumbnailCallback fills
            ' it.
            Dim myCallBack As System.Drawing.Image.GetThumbnailImageAbort = New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
            Dim scale As Double
            Dim w As Integer
            Dim h As Integer
            If originalImage.Width < originalImage.Height Then
                scale = CType(targetWidth, Double) / CType(originalImage.Width, Double)
            Else
                scale = CType(targetHeight, Double) / CType(originalImage.Height, Double)
            End If
            w = CInt(originalImage.Width * scale)
            h = CInt(originalImage.Height * scale)
            m_myThumbnail = originalImage.GetThumbnailImage(w, h, myCallBack, System.IntPtr.Zero)
            Return GetClonedImage(m_myThumbnail)

        Finally
            If m_myThumbnail IsNot Nothing Then
                m_myThumbnail.Dispose()
                m_myThumbnail = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Renders the whole page at its own size onto white, shrinks it by the smaller ratio so that
    ''' it fits the target box, and centres it on a white canvas of exactly the target size, with a
    ''' DarkGray frame around the thumbnail. For example, an 850×1100 page with a 170×170 target
    ''' gives scale 0.1545, a 131×170 thumbnail, x = 19 and y = 0.
    ''' </summary>
    Public Function GetDocumentThumbnail(documentPage As DocumentPage, targetWidth As Integer, targetHeight As Integer) As Image
        If documentPage Is Nothing Then
            Throw New ArgumentNullException("documentPage")
        End If
        Dim sfGeneric As StringFormat = Nothing
        Dim myPen As Pen = Nothing
        Dim mBitMap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Dim target As Image = Nothing
        Try
            Dim w As Integer = documentPage.Width
            Dim h As Integer = documentPage.Height
            mBitMap = New Bitmap(w, h)
            myGraphics = Graphics.FromImage(mBitMap)
            myGraphics.Clear(Color.White)
            sfGeneric = StringFormat.GenericDefault
            sfGeneric.FormatFlags = StringFormatFlags.NoClip
            myGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

            Dim yOffset As Integer = 0
            Dim xOffset As Integer = 0
            documentPage.Draw(myGraphics, 1.0, False, xOffset, yOffset, False)

            Dim myCallBack As System.Drawing.Image.GetThumbnailImageAbort = New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
            Dim bmW As Integer = mBitMap.Width
            Dim bmH As Integer = mBitMap.Height
            Dim scale As Double = Math.Min(CType(targetWidth, Double) / CType(bmW, Double), CType(targetHeight, Double) / CType(bmH, Double))
            Dim thumbWidth As Integer = CInt(scale * bmW)
            Dim thumbHeight As Integer = CInt(scale * bmH)
            Try
                m_myThumbnail = mBitMap.GetThumbnailImage(thumbWidth, thumbHeight, myCallBack, System.IntPtr.Zero)
            Catch ex As AccessViolationException
                Return GetBlankThumbnail(targetWidth, targetHeight, True)
            End Try
            target = New Bitmap(targetWidth, targetHeight)
            ' The page Graphics is disposed before the variable is reused for the canvas, because
            ' Finally disposes only the object the variable holds at the end.
            myGraphics.Dispose()
            myGraphics = Graphics.FromImage(target)
            myGraphics.Clear(Color.White)
            Dim y As Integer = 0
            Dim x As Integer = 0
            ' Integer division centres the thumbnail. A side that already fills the target keeps
            ' an offset of 0.
            If m_myThumbnail.Height < targetHeight Then
                y = (targetHeight - m_myThumbnail.Height) \ 2
            End If
            If m_myThumbnail.Width < targetWidth Then
                x = (targetWidth - m_myThumbnail.Width) \ 2
            End If
            myGraphics.DrawImage(m_myThumbnail, x, y, m_myThumbnail.Width, m_myThumbnail.Height)
            myPen = New Pen(Color.DarkGray)
            myGraphics.DrawRectangle(myPen, x, y, m_myThumbnail.Width - 1, m_myThumbnail.Height - 1)
            ' A copy is returned because the canvas, thumbnail and page bitmap are all disposed in
            ' Finally.
            Return GetClonedImage(target)
        Finally
            If myPen IsNot Nothing Then
                myPen.Dispose()
            End If
            If myGraphics IsNot Nothing Then
                myGraphics.Dispose()
            End If
            If sfGeneric IsNot Nothing Then
                sfGeneric.Dispose()
            End If

            If mBitMap IsNot Nothing Then
                mBitMap.Dispose()
                mBitMap = Nothing
            End If
            If m_myThumbnail IsNot Nothing Then
                m_myThumbnail.Dispose()
                m_myThumbnail = Nothing
            End If
            If target IsNot Nothing Then
                target.Dispose()
                target = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Abort callback for GetThumbnailImage; it returns False.
    ''' </summary>
    Private Function ThumbnailCallback() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A file counts as an image when Image.FromFile loads it. GDI+ raises OutOfMemoryException for
    ''' data it cannot decode, and that gives False, as does a missing file. The loaded image is
    ''' disposed at once, which releases the lock Image.FromFile keeps on the file.
    ''' </summary>
    Public Function IsAnImageFile(fileName As String) As Boolean
        If Not System.IO.File.Exists(fileName) Then Return False
        Dim myImage As Image = Nothing
        Try
            Try
                myImage = Image.FromFile(fileName)
            Catch ex As OutOfMemoryException
                Return False
            End Try
        Finally
            If myImage IsNot Nothing Then
                myImage.Dispose()
                myImage = Nothing
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Starts from an identity ColorMatrix and sets only Matrix33, the alpha scale, so each pixel's
    ''' alpha is multiplied by opacity: 0.5 halves it, 1 leaves it unchanged and 0 makes the image
    ''' fully transparent. The result is a new bitmap of the same pixel size.
    ''' </summary>
    Public Function SetImageOpacity(img As Image, opacity As [Decimal]) As Image
        If img Is Nothing Then Return Nothing
        Dim myColorMatrix As ColorMatrix = Nothing
        Dim attributes As ImageAttributes = Nothing
        Dim myBitmap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            myBitmap = New Bitmap(img.Width, img.Height)
            myGraphics = Graphics.FromImage(myBitmap)
            myColorMatrix = New ColorMatrix()
            myColorMatrix.Matrix33 = CType(opacity, [Single])
            attributes = New ImageAttributes()
            attributes.SetColorMatrix(myColorMatrix, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
            Dim rect As New Rectangle(0, 0, myBitmap.Width, myBitmap.Height)
            myGraphics.DrawImage(img, rect, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attributes)
            ' A copy is returned because myBitmap is disposed in Finally.
            Return CType(myBitmap.Clone(), Image)

        Finally
            If myBitmap IsNot Nothing Then
                myBitmap.Dispose()
            End If
            If myGraphics IsNot Nothing Then
                myGraphics.Dispose()
            End If
            If attributes IsNot Nothing Then
                attributes.Dispose()
            End If
        End Try
    End Function

    Public Function MakeGrayscale(original As Image) As Image

        Dim newGraphics As Graphics = Nothing
        Dim attributes As ImageAttributes = Nothing
        Try
            Dim newBitmap As New Bitmap(original.Width, original.Height)
            newGraphics = Graphics.FromImage(newBitmap)
            ' Each output channel receives 0.3 × red + 0.59 × green + 0.11 × blue, and alpha
            ' passes through unchanged. For example, pure red 255 becomes about 76 in every
            ' channel.
            Dim colorMatrix As New ColorMatrix(New Single()() {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0}, New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}})
            attributes = New ImageAttributes()
            attributes.SetColorMatrix(colorMatrix)
            newGraphics.DrawImage(original, New Rectangle(0, 0, original.Width, original.Height), 0, 0, original.Width, original.Height, GraphicsUnit.Pixel, attributes)
            ' The new bitmap is returned without copying, and the caller owns it. On any exception
            ' the original image itself is returned, so callers cannot assume they got a new
            ' instance.
            Return newBitmap
        Catch ex As Exception
            Return original
        Finally
            If newGraphics IsNot Nothing Then
                newGraphics.Dispose()
            End If
            If attributes IsNot Nothing Then
                attributes.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Builds a preview whose pixel size matches the preferred resolution, multiplied by
    ''' CurrentDrawingScaleFactor and drawn over white. For example, a 600×300 image at 300 DPI with
    ''' a preset resolution and scale 1 gives ratio 0.32 and a 192×96 preview. Nothing or an invalid
    ''' image gives Nothing, not the error image.
    ''' </summary>
    Public Function GetEditorPreviewImage(myImage As Image) As Image
        If myImage Is Nothing Then Return Nothing
        If Not IsImageValid(myImage) Then
            Return Nothing
        End If
        Dim originalWidthVal As Integer = myImage.Width
        Dim originalHeightVal As Integer = myImage.Height

        Dim preferredHorizontalResolution As Integer
        Dim preferredVerticalResolution As Integer

        Dim myBitmap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            If ImageHasNoPresetResolution(myImage) Then
                preferredHorizontalResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
                preferredVerticalResolution = CType(96 * CurrentDrawingScaleFactor, Integer)
            Else
                preferredHorizontalResolution = 96
                preferredVerticalResolution = 96
            End If
            ' Calculate ratio of resolution change
            Dim imageHorizontalRatio As [Decimal] = CType(preferredHorizontalResolution / myImage.HorizontalResolution, [Decimal])
            Dim imageVerticalRatio As [Decimal] = CType(preferredVerticalResolution / myImage.VerticalResolution, [Decimal])
            ' Determine the required canvas size of the target image in pixels
            Dim targetImageWidth As Integer = CType(CType(myImage.Width, [Decimal]) * imageHorizontalRatio, Integer)
            Dim targetImageHeight As Integer = CType(CType(myImage.Height, [Decimal]) * imageVerticalRatio, Integer)
            ' Ensure that target image width and height is at least 2x2 pixels
            If targetImageWidth < 2 Then
                targetImageWidth = 2
            End If
            If targetImageHeight < 2 Then
                targetImageHeight = 2
            End If

            ' Apply the current drawing scale factor to the target width and height
            Dim failsafeTargetWidth As Integer = CType(CType(targetImageWidth, [Decimal]) * CurrentDrawingScaleFactor, Integer)
            Dim failsafeTargetHeight As Integer = CType(CType(targetImageHeight, [Decimal]) * CurrentDrawingScaleFactor, Integer)

            Dim destinationRectangle As New Rectangle(0, 0, failsafeTargetWidth, failsafeTargetHeight)
            ' Format32bppRgb has no alpha channel, so transparent areas of the source show the
            ' white from Clear.
            myBitmap = New Bitmap(failsafeTargetWidth, failsafeTargetHeight, Imaging.PixelFormat.Format32bppRgb)
            ' As in ScaleImage, an image with no preset resolution is tagged 96 DPI; otherwise the
            ' source DPI is kept.
            If ImageHasNoPresetResolution(myImage) Then
                myBitmap.SetResolution(96, 96)
            Else
                myBitmap.SetResolution(myImage.HorizontalResolution, myImage.VerticalResolution)
            End If
            myGraphics = Graphics.FromImage(myBitmap)

            myGraphics.Clear(Color.White)
            Try
                myGraphics.DrawImage(myImage, destinationRectangle, 0, 0, originalWidthVal, originalHeightVal, GraphicsUnit.Pixel)
            Catch ex As OutOfMemoryException
                Return My.Resources.ImageError
            End Try
            ' A copy is returned because myBitmap and myGraphics are disposed in Finally.
            Return GetClonedImage(myBitmap)

        Finally
            If myGraphics IsNot Nothing Then
                myGraphics.Dispose()
            End If
            If myBitmap IsNot Nothing Then
                myBitmap.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Redraws the image at the same pixel size onto a white 32bpp RGB bitmap tagged 96 DPI, so
    ''' only the DPI metadata changes and any transparency is flattened to white.
    ''' ImageFromBase64String uses it for images whose DPI falls in its high range.
    ''' </summary>
    Public Function SetResolutionForLegacyImage(originalImage As Image) As Image
        Dim originalWidth As Integer = originalImage.Width
        Dim originalHeight As Integer = originalImage.Height

        Dim destinationRectangle As Rectangle = New Rectangle(0, 0, originalWidth, originalHeight)
        Dim myBitmap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            myBitmap = New Bitmap(originalWidth, originalHeight, PixelFormat.Format32bppRgb)
            myBitmap.SetResolution(96, 96)
            myGraphics = Graphics.FromImage(myBitmap)

            myGraphics.Clear(Color.White)
            Try
                myGraphics.DrawImage(originalImage, destinationRectangle, 0, 0, originalWidth, originalHeight, GraphicsUnit.Pixel)
            Catch ex As OutOfMemoryException
                Return My.Resources.ImageError
            End Try
            Return GetClonedImage(myBitmap)
        Finally
            If myGraphics IsNot Nothing Then
                myGraphics.Dispose()
            End If
            If myBitmap IsNot Nothing Then
                myBitmap.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' InchesToPixels treats each pixel side as hundredths of an inch at 96 DPI, so a 500-pixel
    ''' side becomes 500 / 100 × 96 = 480. The image is drawn onto white at 96 DPI.
    ''' </summary>
    Public Function IncreaseResolution(originalImage As Image) As Image
        Dim myBitmap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            Dim originalWidth As Integer = InchesToPixels(originalImage.Width, 96)
            Dim originalHeight As Integer = InchesToPixels(originalImage.Height, 96)
            Dim destinationRectangle As New Rectangle(0, 0, originalWidth, originalHeight)

            myBitmap = New Bitmap(originalWidth, originalHeight, PixelFormat.Format32bppRgb)
            myBitmap.SetResolution(96, 96)
            myGraphics = Graphics.FromImage(myBitmap)

            myGraphics.Clear(Color.White)
            Try
                myGraphics.DrawImage(originalImage, destinationRectangle, 0, 0, originalImage.Width, originalImage.Height,
                                    GraphicsUnit.Pixel)
            Catch ex As OutOfMemoryException
                Return My.Resources.ImageError
            End Try
            Return GetClonedImage(myBitmap)
        Finally
            If myGraphics IsNot Nothing Then myGraphics.Dispose()
            If myBitmap IsNot Nothing Then myBitmap.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Resamples with high-quality bicubic interpolation onto white and tags the result with
    ''' defaultResolution. For example, a 3000×2000 image at 600×300 DPI with default 220 gives
    ''' ratios 0.367 and 0.733, so x is 0.367 and the output is 1100×733.
    ''' </summary>
    Public Function DecreaseResolution(originalImage As Image, defaultResolution As Integer) As Image
        Dim myBitmap As Bitmap = Nothing
        Dim myGraphics As Graphics = Nothing
        Try
            Dim ratio As [Decimal] = CType(defaultResolution, [Decimal]) / CType(originalImage.HorizontalResolution, [Decimal])
            Dim ratio2 As [Decimal] = CType(defaultResolution, [Decimal]) / CType(originalImage.VerticalResolution, [Decimal])
            ' figure out ratio of resolution change
            Dim x As [Decimal] = If((ratio2 < ratio), ratio2, ratio)
            ' Get the ratio with the largest change. If not, the other resolution
            ' will go negative
            Dim newWidth As Integer = CType(originalImage.Width * x, Integer)
            Dim newHeight As Integer = CType(originalImage.Height * x, Integer)
            Dim destinationRectangle As New Rectangle(0, 0, newWidth, newHeight)
            myBitmap = New Bitmap(newWidth, newHeight, PixelFormat.Format32bppRgb)

            myBitmap.SetResolution(defaultResolution, defaultResolution)
            myGraphics = Graphics.FromImage(myBitmap)
            myGraphics.Clear(Color.White)
            myGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            Try
                myGraphics.DrawImage(originalImage, destinationRectangle, 0, 0, originalImage.Width, originalImage.Height,
                                    GraphicsUnit.Pixel)
            Catch ex As OutOfMemoryException
                Return My.Resources.ImageError
            End Try

            Return GetClonedImage(myBitmap)
        Finally
            If myGraphics IsNot Nothing Then myGraphics.Dispose()
            If myBitmap IsNot Nothing Then myBitmap.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The division by 100 means inches is in hundredths of an inch: 250 at 96 DPI gives 240
    ''' pixels.
    ''' </summary>
    Public Function InchesToPixels(inches As Integer, resolution As [Decimal]) As Integer
        Return CInt(inches / 100.0 * CDbl(resolution))
    End Function

    Public Function GetAllowedBitmapSizeReductionFactor(currentWidth As Integer, currentHeight As Integer) As Decimal
        ' Returns the factor that brings the larger side to 3000 pixels. For example, 6000×4000
        ' gives min(0.5, 0.75) = 0.5. Images smaller than 3000 on both sides give a factor above
        ' 1.
        Dim widthFactor As [Decimal] = (3000) / CType(currentWidth, [Decimal])
        Dim heightFactor As [Decimal] = (3000) / CType(currentHeight, [Decimal])

        Return If((heightFactor < widthFactor), heightFactor, widthFactor)

    End Function

    ' return ratio of larger change
    Public Function GetAllowedResolutionReductionFactor(currentResolutionX As [Decimal], currentResolutionY As [Decimal]) As [Decimal]
        ' The smaller of the two ratios is returned. For example, 720×600 DPI gives min(0.501,
        ' 0.602) = 0.501.
        Dim widthFactor As [Decimal] = (361) / currentResolutionX
        Dim heightFactor As [Decimal] = (361) / currentResolutionY

        Return If((heightFactor < widthFactor), heightFactor, widthFactor)

    End Function

    ''' <summary>
    ''' Probes whether GDI+ can allocate a bitmap the size of the image, with each side capped at
    ''' 10000, and reads the DPI values along the way. An ArgumentException from either step leaves
    ''' the result False. Nothing is also False, and any False result shows the warning dialog.
    ''' </summary>
    Public Function IsImageValid(myImage As Image) As Boolean
        Dim myValidInd As Boolean
        If Not myImage Is Nothing Then
            Dim myBitmap As Bitmap = Nothing
            Try
                Dim originalWidth As Integer = myImage.Width
                Dim originalHeight As Integer = myImage.Height
                Dim preferredHorizontalResolution As [Decimal] = myImage.HorizontalResolution
                Dim preferredVerticalResolution As [Decimal] = myImage.VerticalResolution
                If originalWidth > 10000 Then originalWidth = 10000
                If originalHeight > 10000 Then originalHeight = 10000
                Dim destinationRectangle As New Rectangle(0, 0, originalWidth, originalHeight)
                myBitmap = New Bitmap(originalWidth, originalHeight)
                myValidInd = True
            Catch ex As ArgumentException

            Finally
                If myBitmap IsNot Nothing Then myBitmap.Dispose()
            End Try
        End If
        If myValidInd = False Then
            Dim memUsage As Integer = GetMemoryUsage()
            Dim usageMessage As String = String.Concat(memUsage.ToString, " MB.")
            ShowWarningMessage("Picture cannot be processed. This can occur when memory resources for the application are at or near maximum. " &
                               "Remove the picture or reduce the picture quality in the application options.")
        End If
        Return myValidInd
    End Function

    ''' <summary>
    ''' Private bytes of the current process, in whole megabytes by integer division. For example,
    ''' 1,610,612,736 bytes gives 1536.
    ''' </summary>
    Public Function GetMemoryUsage() As Integer
        Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
        Dim mem_use As Long = proc.PrivateMemorySize64
        Dim usageInMegabytes As Integer = CInt(mem_use \ (1024 * 1024))

        Return usageInMegabytes
    End Function

    ''' <summary>
    ''' Available physical memory, in whole megabytes by integer division of the byte count.
    ''' </summary>
    Public Function GetAvailablePhysicalMemory() As Integer
        Dim CI As Microsoft.VisualBasic.Devices.ComputerInfo = New Microsoft.VisualBasic.Devices.ComputerInfo()
        Dim availableMemory As Long = CLng(CI.AvailablePhysicalMemory)
        Dim availableMemoryInMegabytes As Integer = CInt(availableMemory \ (1024 * 1024))
        Return availableMemoryInMegabytes
    End Function

    ''' <summary>
    ''' Total physical memory, in whole megabytes by integer division of the byte count.
    ''' </summary>
    Public Function GetTotalPhysicalMemory() As Integer
        Dim CI As Microsoft.VisualBasic.Devices.ComputerInfo = New Microsoft.VisualBasic.Devices.ComputerInfo()
        Dim totalMemory As Long = CLng(CI.TotalPhysicalMemory)
        Dim totalMemoryInMegabytes As Integer = CInt(totalMemory \ (1024 * 1024))
        Return totalMemoryInMegabytes
    End Function

End Module
