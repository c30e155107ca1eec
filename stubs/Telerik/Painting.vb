' Stand-in for Telerik UI for WinForms (which can't be had here): shared drawing of an image and a text in a rectangle.
Namespace Telerik.WinControls.UI

    Friend Module ContentPainter

        ''' <summary>Size an image and a text take side by side or stacked, as the relation says (g may be Nothing).</summary>
        Public Function MeasureContent(g As Graphics, image As Image, text As String, font As Font, relation As TextImageRelation) As Size
            Dim textSize = Size.Empty
            If Not String.IsNullOrEmpty(text) Then
                textSize = If(g Is Nothing, TextRenderer.MeasureText(text, font), TextRenderer.MeasureText(g, text, font))
            End If
            Dim imageSize = If(image Is Nothing, Size.Empty, image.Size)
            If image Is Nothing Then Return textSize
            If textSize.IsEmpty Then Return imageSize
            Select Case relation
                Case TextImageRelation.ImageAboveText, TextImageRelation.TextAboveImage
                    Return New Size(Math.Max(textSize.Width, imageSize.Width), textSize.Height + imageSize.Height + 2)
                Case TextImageRelation.Overlay
                    Return New Size(Math.Max(textSize.Width, imageSize.Width), Math.Max(textSize.Height, imageSize.Height))
                Case Else
                    Return New Size(textSize.Width + imageSize.Width + 2, Math.Max(textSize.Height, imageSize.Height))
            End Select
        End Function

        ''' <summary>Places a size in a rectangle by a content alignment.</summary>
        Public Function Align(bounds As Rectangle, size As Size, alignment As ContentAlignment) As Rectangle
            Dim x = bounds.Left
            Dim y = bounds.Top + (bounds.Height - size.Height) \ 2
            Select Case alignment
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = bounds.Left + (bounds.Width - size.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x = bounds.Right - size.Width
            End Select
            Select Case alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    y = bounds.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    y = bounds.Bottom - size.Height
            End Select
            Return New Rectangle(New Point(x, y), size)
        End Function

        ''' <summary>Draws an image and a text in a rectangle, the image placed by its alignment and the text beside it.</summary>
        Public Sub DrawContent(g As Graphics, bounds As Rectangle, image As Image, imageAlignment As ContentAlignment,
                               text As String, font As Font, foreColor As Color, textAlignment As ContentAlignment,
                               relation As TextImageRelation, enabled As Boolean, wrap As Boolean)
            Dim textBounds = bounds
            If image IsNot Nothing Then
                Dim imageRect As Rectangle
                Dim hasText = Not String.IsNullOrEmpty(text)
                Select Case If(hasText, relation, TextImageRelation.Overlay)
                    Case TextImageRelation.ImageBeforeText
                        imageRect = Align(New Rectangle(bounds.Left, bounds.Top, image.Width, bounds.Height), image.Size, ContentAlignment.MiddleLeft)
                        textBounds = Rectangle.FromLTRB(imageRect.Right + 2, bounds.Top, bounds.Right, bounds.Bottom)
                    Case TextImageRelation.TextBeforeImage
                        imageRect = Align(New Rectangle(bounds.Right - image.Width, bounds.Top, image.Width, bounds.Height), image.Size, ContentAlignment.MiddleRight)
                        textBounds = Rectangle.FromLTRB(bounds.Left, bounds.Top, imageRect.Left - 2, bounds.Bottom)
                    Case TextImageRelation.ImageAboveText
                        imageRect = Align(bounds, image.Size, ContentAlignment.TopCenter)
                        textBounds = Rectangle.FromLTRB(bounds.Left, imageRect.Bottom + 2, bounds.Right, bounds.Bottom)
                    Case TextImageRelation.TextAboveImage
                        imageRect = Align(bounds, image.Size, ContentAlignment.BottomCenter)
                        textBounds = Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, imageRect.Top - 2)
                    Case Else
                        imageRect = Align(bounds, image.Size, imageAlignment)
                End Select
                If enabled Then
                    g.DrawImage(image, imageRect)
                Else
                    ControlPaint.DrawImageDisabled(g, image, imageRect.X, imageRect.Y, Color.Transparent)
                End If
            End If
            If Not String.IsNullOrEmpty(text) AndAlso textBounds.Width > 0 AndAlso textBounds.Height > 0 Then
                Dim flags = TextFormatFlags.EndEllipsis Or Primitives.TextPrimitive.AlignmentFlags(textAlignment)
                If wrap Then flags = flags Or TextFormatFlags.WordBreak
                TextRenderer.DrawText(g, text, font, textBounds, If(enabled, foreColor, SystemColors.GrayText), flags)
            End If
        End Sub

        Public Function Deflate(bounds As Rectangle, padding As Padding) As Rectangle
            Return Rectangle.FromLTRB(bounds.Left + padding.Left, bounds.Top + padding.Top,
                                      bounds.Right - padding.Right, bounds.Bottom - padding.Bottom)
        End Function
    End Module

End Namespace
