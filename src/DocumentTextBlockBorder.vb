''' <summary>
''' Builds a block of rich text framed by a border. Padding and border settings are taken from the
''' item when it uses local settings, and from the document's design defaults otherwise; both are
''' scaled to drawing units. The text wraps to the column width minus the left and right padding and
''' the widths of any side borders. The height adds the top and bottom padding and any top and
''' bottom border lines. SetLocation moves to a new column when the block does not fit. It then adds
''' the border box at the current position and steps inward by the border line and padding before
''' placing the text. Finally it steps down past the bottom padding and border.
''' </summary>
Public Class DocumentTextBlockBorder
    Inherits DocumentItem

    Private m_myBorder As MyBorder

    Private m_myPadding As New PaddingProperties

    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)

        MyBase.New()

        Me.MyType = "Section Title"

        Dim dataItem As ItemTextBlockBorder = objDataItem

        Me.IsEvaluationItem = dataItem.IsEvaluationItem

        m_myBorder = New MyBorder

        ' Each value is scaled here, so later arithmetic mixes only drawing units.
        If dataItem.UseLocalSettings Then

            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(dataItem.Padding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(dataItem.Padding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(dataItem.Padding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(dataItem.Padding.PaddingTop)

            m_myBorder.LineWidth = ScalingUtilities.ScaleDrawingValue(dataItem.Border.LineWidth)
            m_myBorder.HasBottom = dataItem.Border.Bottom
            m_myBorder.HasLeft = dataItem.Border.Left
            m_myBorder.HasRight = dataItem.Border.Right
            m_myBorder.HasTop = dataItem.Border.Top

            m_myBorder.MyColor = dataItem.Border.Color
            m_myBorder.Rounded = dataItem.Border.Rounded

        Else

            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TBPadding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TBPadding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TBPadding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TBPadding.PaddingTop)

            m_myBorder.LineWidth = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TBBorder.LineWidth)
            m_myBorder.HasBottom = properties.MyDesignItems.TBBorder.MyBorderSides.Bottom
            m_myBorder.HasLeft = properties.MyDesignItems.TBBorder.MyBorderSides.Left
            m_myBorder.HasRight = properties.MyDesignItems.TBBorder.MyBorderSides.Right
            m_myBorder.HasTop = properties.MyDesignItems.TBBorder.MyBorderSides.Top

            m_myBorder.MyColor = properties.MyDesignItems.TBBorder.Color
            m_myBorder.Rounded = properties.MyDesignItems.TBBorder.Rounded

        End If


        Dim borderWidth As Decimal

        ' Only the sides that are present take space; for example, a line width of 2 on both the
        ' left and right gives 4.
        If m_myBorder.HasLeft Then borderWidth += m_myBorder.LineWidth
        If m_myBorder.HasRight Then borderWidth += m_myBorder.LineWidth

        Dim borderHeight As Decimal

        If m_myBorder.HasTop Then borderHeight += m_myBorder.LineWidth
        If m_myBorder.HasBottom Then borderHeight += m_myBorder.LineWidth

        ' For example, a column 300 wide with padding 10 on each side and 4 of border leaves 276
        ' for the text.
        Dim textWidth As Decimal = columnWidth - (m_myPadding.PaddingLeft + m_myPadding.PaddingRight) - borderWidth

        Dim t1 As New RichTextLabel(dataItem.TextRtf1, dataItem.TextString1, textWidth, False, False, LineSpacing, 0, Nothing, properties.DocumentLayout.KeyTextColor, False, properties.DocumentLayout.AnswerLineColor, False, properties.DocumentLayout.HiddenTextColor, Me.IsEvaluationItem, String.Empty, properties.DocumentLayout.AllowTrailingLineReturns)
        Me.RichLabels.Add(t1, "text1")

        Dim textHeight As Decimal = Me.RichLabels("text1").Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom)

        ' The border height equals textHeight plus borderHeight, so the comparison below picks the
        ' border height whenever there are top or bottom lines, and the two heights are equal when
        ' there are none.
        m_myBorder.Height = Me.RichLabels("text1").Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom) + borderHeight

        If m_myBorder.Height > textHeight Then

            Me.Height = m_myBorder.Height

        Else

            Me.Height = textHeight

        End If

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        ' The whole block must fit in the space remaining, otherwise it starts in a new column.
        If Me.Height > column.SpaceRemaining Then

            column = GetNewColumn(column, newColumnDelegate, False)

        End If

        ' The block always starts at the padded left edge with the indent cleared, whatever X the
        ' previous item left.
        column.CurrentXPosition = column.PaddedLeft
        column.Indent = 0

        Dim totalWidth As Decimal = column.InnerWidth
        ' The width comes from the column at placement time, not from the columnWidth given to the
        ' constructor.
        m_myBorder.Width = totalWidth

        m_myBorder.Top = column.CurrentYPosition
        m_myBorder.Left = column.CurrentXPosition

        column.Particles.Add(m_myBorder)

        If m_myBorder.HasLeft Then column.CurrentXPosition += m_myBorder.LineWidth

        column.CurrentXPosition += m_myPadding.PaddingLeft

        If m_myBorder.HasTop Then column.CurrentYPosition += m_myBorder.LineWidth

        column.CurrentYPosition += m_myPadding.PaddingTop

        ' The label may hand back a different column, so the returned column replaces the current
        ' one.
        column = Me.RichLabels("text1").SetLocation(column, newColumnDelegate)

        column.CurrentYPosition += m_myPadding.PaddingBottom

        If m_myBorder.HasBottom Then column.CurrentYPosition += m_myBorder.LineWidth

        ' X returns to the left edge so that the next item does not inherit the text offset.
        column.CurrentXPosition = column.PaddedLeft

        Return column

    End Function

End Class
