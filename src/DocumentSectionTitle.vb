' Lays out a section title as one rich-text label inside optional padding and a border that spans
' the column. The constructor takes the padding and border from the item's own settings or from
' the document design defaults, scaled for drawing. It then sizes the label to the width left
' after padding and border lines and sets Height from the label. SetLocation moves to a new column
' when the title does not fit. It then adds the border as a particle and advances the cursor
' through the border line, padding, label, padding and border line, so the label sits inside the
' border.
Option Strict On
Option Explicit On
Option Compare Binary

Public Class DocumentSectionTitle
    Inherits DocumentItem

    Private m_myBorder As MyBorder
    Private m_myPadding As New PaddingProperties2

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal)

        MyType = "Section Title"
        Dim item As ItemSectionTitle = CType(objDataItem, ItemSectionTitle)
        ' A section title is not set up as a question, so only the evaluation flag is copied from
        ' the item.
        IsEvaluationItem = item.IsEvaluationItem

        m_myBorder = New MyBorder
        ' Local settings replace the document's section title padding and border completely; the
        ' two sources are not mixed.
        If item.UseLocalSettings Then
            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(item.Padding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(item.Padding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(item.Padding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(item.Padding.PaddingTop)

            m_myBorder.LineWidth = CDec(ScalingUtilities.ScaleDrawingValue(item.Border.LineWidth))
            m_myBorder.HasBottom = item.Border.Bottom
            m_myBorder.HasLeft = item.Border.Left
            m_myBorder.HasRight = item.Border.Right
            m_myBorder.HasTop = item.Border.Top
            m_myBorder.MyColor = item.Border.Color
            m_myBorder.Rounded = item.Border.Rounded
        Else
            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.STPadding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.STPadding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.STPadding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.STPadding.PaddingTop)

            m_myBorder.LineWidth = CDec(ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.STBorder.LineWidth))
            m_myBorder.HasBottom = properties.MyDesignItems.STBorder.MyBorderSides.Bottom
            m_myBorder.HasLeft = properties.MyDesignItems.STBorder.MyBorderSides.Left
            m_myBorder.HasRight = properties.MyDesignItems.STBorder.MyBorderSides.Right
            m_myBorder.HasTop = properties.MyDesignItems.STBorder.MyBorderSides.Top
            m_myBorder.MyColor = properties.MyDesignItems.STBorder.Color
            m_myBorder.Rounded = properties.MyDesignItems.STBorder.Rounded
        End If

        'the rich text box inside the border, the top of the border, and the bottom of the border are more than the padding is, calculate them
        Dim borderSpaceX As Decimal
        ' Each border side that is drawn takes one line width. For example, a width of 2 with left
        ' and right sides gives 4 horizontally.
        If m_myBorder.HasLeft Then
            borderSpaceX += m_myBorder.LineWidth
        End If
        If m_myBorder.HasRight Then
            borderSpaceX += m_myBorder.LineWidth
        End If
        Dim borderSpaceY As Decimal
        If m_myBorder.HasTop Then
            borderSpaceY += m_myBorder.LineWidth
        End If
        If m_myBorder.HasBottom Then
            borderSpaceY += m_myBorder.LineWidth
        End If

        ' For example, a column of 500 with padding of 10 on each side and 4 of border gives a
        ' text width of 466.
        Dim textWidth = columnWidth - CDec(m_myPadding.PaddingLeft + m_myPadding.PaddingRight) - borderSpaceX
        Dim stExtraLabel As New RichTextLabel(item.TextRtf1, item.TextString1,
                                            textWidth, False, False, CDec(LineSpacing), 0, 0, properties.DocumentLayout.KeyTextColor, False,
                                                properties.DocumentLayout.AnswerLineColor, False, properties.DocumentLayout.HiddenTextColor, IsEvaluationItem, String.Empty,
                                                properties.DocumentLayout.AllowTrailingLineReturns)
        RichLabels.Add(stExtraLabel, "text1")

        Dim minimumHeight = RichLabels("text1").Height + CDec(m_myPadding.PaddingTop + m_myPadding.PaddingBottom)
        ' The border height adds the top and bottom line widths to the label and padding height.
        m_myBorder.Height = RichLabels("text1").Height + CDec(m_myPadding.PaddingTop + m_myPadding.PaddingBottom) + borderSpaceY

        ' Height is the larger of the two totals. They differ only by borderSpaceY, which is 0
        ' when no top or bottom side is drawn.
        If m_myBorder.Height > minimumHeight Then
            Height = m_myBorder.Height
        Else
            Height = minimumHeight
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        ' The whole title moves to a new column when its height exceeds the space left.
        If Height > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        ' The title starts at the column's padded left edge with no indent, whatever the previous
        ' item left.
        column.CurrentXPosition = column.PaddedLeft
        column.Indent = 0

        ' The border is sized to the column's inner width and anchored at the current position
        ' before the cursor moves into it.
        m_myBorder.Width = column.InnerWidth
        m_myBorder.Top = column.CurrentYPosition
        m_myBorder.Left = column.CurrentXPosition
        column.Particles.Add(m_myBorder)

        ' Steps the cursor past the left border line and padding, and past the top border line and
        ' padding, as the constructor measured, so the label lands inside the border.
        If m_myBorder.HasLeft Then
            column.CurrentXPosition += m_myBorder.LineWidth
        End If
        column.CurrentXPosition += CDec(m_myPadding.PaddingLeft)
        If m_myBorder.HasTop Then
            column.CurrentYPosition += m_myBorder.LineWidth
        End If
        column.CurrentYPosition += CDec(m_myPadding.PaddingTop)
        column = RichLabels("text1").SetLocation(column, newColumnDelegate)
        ' After the label, the cursor moves past the bottom padding and the bottom border line, so
        ' the next item starts below the border.
        column.CurrentYPosition += CDec(m_myPadding.PaddingBottom)
        If m_myBorder.HasBottom Then
            column.CurrentYPosition += m_myBorder.LineWidth
        End If
        ' Resets x so the next item starts at the column's left edge.
        column.CurrentXPosition = column.PaddedLeft

        Return column

    End Function

End Class
