''' <summary>
''' Draws a text block inside a border. Padding and border settings come either from the item's own
''' settings or from the design defaults, and all of them are scaled. The text wraps to the width
''' left inside the side padding and side border lines. The constructor stores the height of the
''' bordered box. SetLocation adds the border as a particle at the current position, steps inward by
''' line width and padding to place the text, and steps back out after it.
''' </summary>
Public Class SolutionTextBlockBorder
    Inherits SolutionItem

    Private m_myBorder As MyBorder
    Private m_myPadding As New PaddingProperties

    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)

        MyBase.New()
        MyType = "Section Title"

        Dim datItem As ItemTextBlockBorder
        datItem = CType(objDataItem, ItemTextBlockBorder)

        Me.IsEvaluationItem = datItem.IsEvaluationItem

        m_myBorder = New MyBorder

        'set the padding

        If datItem.UseLocalSettings Then
            m_myPadding.PaddingBottom = ScalingUtilities.ScaleDrawingValue(datItem.Padding.PaddingBottom)
            m_myPadding.PaddingLeft = ScalingUtilities.ScaleDrawingValue(datItem.Padding.PaddingLeft)
            m_myPadding.PaddingRight = ScalingUtilities.ScaleDrawingValue(datItem.Padding.PaddingRight)
            m_myPadding.PaddingTop = ScalingUtilities.ScaleDrawingValue(datItem.Padding.PaddingTop)


            m_myBorder.LineWidth = ScalingUtilities.ScaleDrawingValue(datItem.Border.LineWidth)
            m_myBorder.HasBottom = datItem.Border.Bottom
            m_myBorder.HasLeft = datItem.Border.Left
            m_myBorder.HasRight = datItem.Border.Right
            m_myBorder.HasTop = datItem.Border.Top
            m_myBorder.MyColor = datItem.Border.Color
            m_myBorder.Rounded = datItem.Border.Rounded

        Else
            'set the padding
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

        'set the global height
        Dim intBorderPadding As Decimal
        ' Only the sides that are drawn take space, so left and right lines of width 2 take 4 out
        ' of the text width.
        If m_myBorder.HasLeft Then
            intBorderPadding = intBorderPadding + m_myBorder.LineWidth
        End If

        If m_myBorder.HasRight Then
            intBorderPadding = intBorderPadding + m_myBorder.LineWidth
        End If

        Dim intVerticalPadding As Decimal
        ' The same rule applies vertically, and this total is used for the border height.
        If m_myBorder.HasTop Then
            intVerticalPadding = intVerticalPadding + m_myBorder.LineWidth
        End If

        If m_myBorder.HasBottom Then
            intVerticalPadding = intVerticalPadding + m_myBorder.LineWidth
        End If


        'Add label 1
        Dim labelWidth As Decimal

        ' For example, a column of 500, padding of 10 on each side and 2-wide lines on both sides
        ' give 500 - 20 - 4 = 476.
        labelWidth = columnWidth - (m_myPadding.PaddingLeft + m_myPadding.PaddingRight) - intBorderPadding

        Dim newRichTextLabel As New RichTextLabel(datItem.TextRtf1,
                                                  datItem.TextString1,
                                                  labelWidth, False, False, LineSpacing,
                                                  0,
                                                  0,
                                                  properties.SolutionLayout.KeyTextColor,
                                                  False,
                                                  properties.SolutionLayout.AnswerLineColor,
                                                  True,
                                                  properties.HiddenTextColor,
                                                  IsEvaluationItem,
                                                  properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
        RichLabels.Add(newRichTextLabel, "text1")

        Me.ShowNotes = properties.ShowNotes
        SetupNotes(datItem.Notes, properties, columnWidth)

        Dim heightNoFlag As Decimal
        heightNoFlag = RichLabels("text1").Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom)

        ' The border height adds the top and bottom line widths to the padded text height, and the
        ' larger of the two heights becomes the item height. Notes are not counted.
        m_myBorder.Height = RichLabels("text1").Height + (m_myPadding.PaddingTop + m_myPadding.PaddingBottom) + intVerticalPadding
        If m_myBorder.Height > heightNoFlag Then
            MyBase.Height = m_myBorder.Height
        Else
            MyBase.Height = heightNoFlag
        End If
    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        'If there is not enough room to show even one line
        If MyBase.Height > column.SpaceRemaining Then
            ' Unlike the plain text block, this move to a new column does not depend on
            ' KeepTogether.
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        column.CurrentXPosition = column.PaddedLeft
        column.Indent = 0

        ' The border is sized to the column's inner width at placement time, not to the width
        ' passed to the constructor.
        m_myBorder.Width = column.InnerWidth
        m_myBorder.Top = column.CurrentYPosition
        m_myBorder.Left = column.CurrentXPosition
        ' The border is added before the text, using the current top-left and the height computed
        ' in the constructor.
        column.Particles.Add(Me.m_myBorder)

        ' The text starts inside the left line and left padding, matching the width subtracted in
        ' the constructor.
        If m_myBorder.HasLeft Then
            column.CurrentXPosition = column.CurrentXPosition + m_myBorder.LineWidth
        End If
        column.CurrentXPosition = column.CurrentXPosition + m_myPadding.PaddingLeft

        If m_myBorder.HasTop Then
            column.CurrentYPosition = column.CurrentYPosition + m_myBorder.LineWidth
        End If
        column.CurrentYPosition = column.CurrentYPosition + m_myPadding.PaddingTop

        column = RichLabels("text1").SetLocation(column, newColumnDelegate)

        ' Mirrors the top offsets, so Y moves past the bottom padding and bottom line after the
        ' text.
        column.CurrentYPosition = column.CurrentYPosition + m_myPadding.PaddingBottom

        If m_myBorder.HasBottom Then
            column.CurrentYPosition = column.CurrentYPosition + m_myBorder.LineWidth
        End If

        ' Resets X to the padded left so the notes start at the column edge.
        column.CurrentXPosition = column.PaddedLeft

        column = SetNotesLocation(column, newColumnDelegate)

        Return column
    End Function

End Class
