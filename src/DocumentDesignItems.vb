''' <summary>
''' A horizontal line across the column, with padding above and below, from the item's own
''' settings or the document's divider settings.
''' </summary>
Public Class DocumentDivider
    Inherits DocumentItem

    ''' <summary>
    ''' The line is positioned only in SetLocation; its Width is the stroke thickness and also
    ''' counts toward the item's Height.
    ''' </summary>
    Private m_line As New MyLine
    Private m_topPadding As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties)
        MyType = "Divider"
        IsNonTextItem = True
        Dim item As ItemDivider = CType(objDataItem, ItemDivider)
        IsEvaluationItem = item.IsEvaluationItem
        UseLocalSettings = item.UseLocalSettings
        UseItemSpacing = item.UseItemSpacing
        ' The bottom padding is kept unscaled here and scaled only when Height is summed,
        ' whichever settings branch supplies it.
        Dim bottomPadding As Integer
        If UseLocalSettings Then
            m_line.Color = item.MyColor
            m_line.Width = ScalingUtilities.ScaleDrawingValue(item.LineWidth)
            m_topPadding = ScalingUtilities.ScaleDrawingValue(item.TopPadding)
            bottomPadding = item.BottomPadding
        Else
            m_line.Color = properties.MyDesignItems.DividerColor
            m_line.Width = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.DividerLineWidth)
            m_topPadding = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.DividerTopPadding)
            bottomPadding = properties.MyDesignItems.DividerBottomPadding
        End If
        ' Height is the top padding plus the line thickness plus the bottom padding: scaled values
        ' 4, 2 and 6 give 12.
        Height = m_topPadding + m_line.Width + ScalingUtilities.ScaleDrawingValue(bottomPadding)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' Indent is reset because GetNewColumn copies it to any following column, and a divider
        ' spans the full padded width.
        column.Indent = 0
        column.CurrentXPosition = column.PaddedLeft
        m_line.X1 = column.PaddedLeft
        m_line.X2 = column.PaddedRight
        ' A line drawn centred on its Y sits half its width below the top padding, so the stroke
        ' fills the band from the top padding down to the top padding plus the width.
        m_line.Y1 = column.CurrentYPosition + m_topPadding + m_line.Width / 2
        m_line.Y2 = m_line.Y1
        column.Particles.Add(m_line)
        ' Advancing by the whole Height leaves the bottom padding below the line.
        column.CurrentYPosition += Height
        Return column
    End Function

End Class

''' <summary>
''' Empty vertical space of the item's height.
''' </summary>
Public Class DocumentSpacing
    Inherits DocumentItem

    Friend Sub New(objDataItem As TestItem)
        MyType = "Vertical Spacing"
        IsNonTextItem = True
        ' The item's height is scaled once here; SetLocation only advances Y by it and adds no
        ' particle.
        Height = ScalingUtilities.ScaleDrawingValue(CType(objDataItem, ItemSpacing).Height)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column.CurrentXPosition = column.PaddedLeft
        column.CurrentYPosition += Height
        Return column
    End Function

End Class

''' <summary>
''' A picture across the column, aligned left, centre or right, with its caption below. It is no
''' wider and no taller than the column.
''' </summary>
Public Class DocumentPicture
    Inherits DocumentItem

    Private m_picture As Picture
    Private m_width As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal)
        MyType = "Picture"
        IsEvaluationItem = objDataItem.IsEvaluationItem
        m_width = columnWidth
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        Dim caption As New RichTextLabel(objDataItem.TextRtf1, objDataItem.TextString1, columnWidth, False, False, layout.LineSpacing, 0, 0, layout.KeyTextColor, False,
                                         layout.AnswerLineColor, False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
        RichLabels.Add(caption, "caption")
        ' Caps the picture at the column width and at the column height less the caption and the
        ' padding, so all three fit in one column: 700 - 40 - 5 gives 655. With no image this is
        ' Nothing.
        m_picture = NewItemPicture(objDataItem.PictureImage, objDataItem.PictureAlignment, columnWidth, columnHeight - caption.Height - ImagePadding)
        ' With a picture above or below the caption this is caption + padding + picture; with no
        ' picture it is the caption alone.
        Height = TextWithPictureHeight(caption, m_picture)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column.Indent = 0
        column.CurrentXPosition = column.PaddedLeft
        ' A kept-together item that does not fit moves whole to a new column; the zero indent
        ' carries over.
        If KeepTogether AndAlso Height > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        If m_picture IsNot Nothing Then
            column = PlacePicture(column, newColumnDelegate, m_picture, m_width)
            ' The padding between picture and caption is added only when there is a picture.
            column.CurrentYPosition += ImagePadding
        End If
        Return RichLabels("caption").SetLocation(column, newColumnDelegate, KeepTogether)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' NewItemPicture gives the picture a cloned image, so it is disposed here; the base
        ' disposes the caption with RichLabels.
        If disposing AndAlso m_picture IsNot Nothing Then m_picture.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
