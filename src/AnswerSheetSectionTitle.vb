''' <summary>
''' Builds a section-title block: rich text inside a padded box with optional borders that spans the
''' column. The constructor takes padding and border settings either from the item itself or from
''' the shared design defaults, scales them, and sizes the label to fit inside them. SetLocation
''' places the border box first, then steps in past the border and padding, places the text, and
''' steps out again. The column's X position ends back at the padded left edge.
''' </summary>
Public Class AnswerSheetSectionTitle
    Inherits AnswerSheetItem


#Region " Properties "
    ''' <summary>
    ''' Text of the title, sized to the width left inside the padding and borders.
    ''' </summary>
    Dim m_richTextLabel As RichTextLabel
    ''' <summary>
    ''' Box drawn around the title. Its Height is set in the constructor; its Width and position are
    ''' set in SetLocation.
    ''' </summary>
    Dim m_myBorder As MyBorder
    Dim m_myPadding As New PaddingProperties
#End Region

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal)
        MyBase.New()
        MyType = "Section Title"
        Dim objItemSectionTitle As ItemSectionTitle = CType(objDataItem.Clone, ItemSectionTitle)

        m_myBorder = New MyBorder()

        ' Local settings on the item override the design defaults. Every size is passed through
        ' ScaleDrawingValue, while side flags, colour and rounding are copied as they are.
        If objItemSectionTitle.UseLocalSettings Then
            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(objItemSectionTitle.Padding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(objItemSectionTitle.Padding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(objItemSectionTitle.Padding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(objItemSectionTitle.Padding.PaddingTop)

            m_myBorder.LineWidth = ScalingUtilities.ScaleDrawingValue(objItemSectionTitle.Border.LineWidth)
            m_myBorder.HasBottom = objItemSectionTitle.Border.Bottom
            m_myBorder.HasLeft = objItemSectionTitle.Border.Left
            m_myBorder.HasRight = objItemSectionTitle.Border.Right
            m_myBorder.HasTop = objItemSectionTitle.Border.Top
            m_myBorder.MyColor = objItemSectionTitle.Border.Color
            m_myBorder.Rounded = objItemSectionTitle.Border.Rounded
        Else
            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(properties.DesignItems.STPadding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(properties.DesignItems.STPadding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(properties.DesignItems.STPadding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(properties.DesignItems.STPadding.PaddingTop)

            m_myBorder.LineWidth = ScalingUtilities.ScaleDrawingValue(properties.DesignItems.STBorder.LineWidth)
            m_myBorder.HasBottom = properties.DesignItems.STBorder.MyBorderSides.Bottom
            m_myBorder.HasLeft = properties.DesignItems.STBorder.MyBorderSides.Left
            m_myBorder.HasRight = properties.DesignItems.STBorder.MyBorderSides.Right
            m_myBorder.HasTop = properties.DesignItems.STBorder.MyBorderSides.Top
            m_myBorder.MyColor = properties.DesignItems.STBorder.Color
            m_myBorder.Rounded = properties.DesignItems.STBorder.Rounded
        End If

        ' Each border side that is drawn takes up one line width. For example, left and right
        ' borders of width 2 reduce the width by 4.
        Dim borderWidthAdjustment As Decimal
        If m_myBorder.HasLeft Then
            borderWidthAdjustment = borderWidthAdjustment + m_myBorder.LineWidth
        End If
        If m_myBorder.HasRight Then
            borderWidthAdjustment = borderWidthAdjustment + m_myBorder.LineWidth
        End If
        Dim borderHeightAdjustment As Decimal
        If m_myBorder.HasTop Then
            borderHeightAdjustment = borderHeightAdjustment + m_myBorder.LineWidth
        End If
        If m_myBorder.HasBottom Then
            borderHeightAdjustment = borderHeightAdjustment + m_myBorder.LineWidth
        End If

        ' The label gets what is left of the column width. For example, 300 minus padding 10 and
        ' 10 minus borders 4 leaves 276.
        Dim innerLabelWidth As Decimal = columnWidth - (m_myPadding.PaddingLeft + m_myPadding.PaddingRight) - borderWidthAdjustment
        m_richTextLabel = New RichTextLabel(objItemSectionTitle.TextRtf1, objItemSectionTitle.TextString1, innerLabelWidth, False, False, properties.AnswerSheetLayout.LineSpacing, 0, 0, properties.AnswerSheetLayout.KeyTextColor, False, properties.AnswerSheetLayout.AnswerLineColor, False, properties.AnswerSheetLayout.HiddenTextColor, Me.IsEvaluationItem, String.Empty, properties.AnswerSheetLayout.AllowTrailingLineReturns)
        Dim labelHeight As Decimal = m_richTextLabel.Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom)
        ' The border height adds the top and bottom line widths to the padded label height. The
        ' block's height is the larger of the two.
        m_myBorder.Height = m_richTextLabel.Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom) + borderHeightAdjustment
        If m_myBorder.Height > labelHeight Then
            Me.Height = m_myBorder.Height
        Else
            Me.Height = labelHeight
        End If
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        ' When the text is taller than the space left in the column, placement moves to a new
        ' column from the delegate first.
        If m_richTextLabel.Height > column.SpaceRemaining Then
            column = AnswerSheetItem.GetNewColumn(column, newColumnDelegate)
        End If

        ' The title starts at the padded left edge with the indent cleared, so the box spans the
        ' column's full inner width.
        column.CurrentXPosition = column.PaddedLeft
        column.Indent = 0
        m_myBorder.Width = column.InnerWidth
        m_myBorder.Top = column.CurrentYPosition
        m_myBorder.Left = column.CurrentXPosition
        ' The border box is added at the current position before the text offsets are applied, so
        ' it encloses the padding as well as the text.
        column.Particles.Add(m_myBorder)
        ' These offsets follow the same border and padding amounts that were taken off when sizing
        ' the label, so the text lands inside the box.
        If m_myBorder.HasLeft Then
            column.CurrentXPosition += m_myBorder.LineWidth
        End If
        column.CurrentXPosition += m_myPadding.PaddingLeft
        If m_myBorder.HasTop Then
            column.CurrentYPosition += m_myBorder.LineWidth
        End If
        column.CurrentYPosition += m_myPadding.PaddingTop

        ' The label places itself and returns the column, advanced past the text.
        column = m_richTextLabel.SetLocationForAnswerSheet(column)
        column.CurrentYPosition += m_myPadding.PaddingBottom
        If m_myBorder.HasBottom Then
            column.CurrentYPosition += m_myBorder.LineWidth
        End If

        ' Returns X to the padded left edge so the next item does not inherit the title's inset.
        column.CurrentXPosition = column.PaddedLeft

        Return column
    End Function

End Class 'AnswerSheetSectionTitle
