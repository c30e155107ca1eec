''' <summary>
''' Lays out the two header captions above a column of true/false statements and works out
''' HeaderColumnWidth, the width of each answer column under them. The constructor measures both
''' captions to size the columns and the row height. SetLocation centres each caption in its column
''' after the numbering area, or mirrors that from the right edge for right-to-left text, then
''' restores X and moves Y down one row.
''' </summary>
Public Class SolutionStatementHeaderElement
    Inherits SolutionElement

    Private m_numberingWidth As Decimal
    Private m_subColumnWidth As Decimal
    Public Property HeaderColumnWidth As Decimal
    Private m_header1 As MyLabel
    Private m_header2 As MyLabel


    Friend Sub New(properties As SolutionProperties, numberingWidth As Decimal, ellipseDiameter As Decimal, subColumnWidth As Decimal)
        MyBase.New(properties)

        m_numberingWidth = numberingWidth
        m_subColumnWidth = subColumnWidth
        ' The configured header spacing is scaled before it is added as extra separation.
        Dim extraSeparation As Decimal = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.STHeaderSpacing)
        m_header1 = New MyLabel(properties.MyQuestionItems.STHeader1, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.ElementNumberingColor)
        m_header2 = New MyLabel(properties.MyQuestionItems.STHeader2, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.ElementNumberingColor)

        ' The column width is the wider caption plus the separation, and it is never narrower than
        ' a bubble plus the separation. Captions of 18 and 25 with separation 4 give 29, but a
        ' diameter of 30 raises it to 34.
        If m_header1.Width > m_header2.Width Then
            Me.HeaderColumnWidth = m_header1.Width
        Else
            Me.HeaderColumnWidth = m_header2.Width
        End If
        Me.HeaderColumnWidth += extraSeparation
        If HeaderColumnWidth < (ellipseDiameter + extraSeparation) Then
            HeaderColumnWidth = ellipseDiameter + extraSeparation
        End If

        ' The row height is the taller of the two captions.
        If m_header1.Height > m_header2.Height Then
            Height = m_header1.Height
        Else
            Height = m_header2.Height
        End If
    End Sub


    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim startingPosition As Decimal = column.CurrentXPosition
        If IsRightToLeft Then
            ' In right-to-left layout, the first caption takes the column next to the numbering
            ' area at the right edge. The second caption sits one HeaderColumnWidth further left.
            m_header1.Left = column.SubColumnPaddedRight - column.RightNumberIndent - SubIndent - m_numberingWidth - HeaderColumnWidth / 2 + m_header1.Width / 2 + ScalingUtilities.ScaleDrawingValue(2)
            m_header1.Top = column.CurrentYPosition
            column.Particles.Add(m_header1)
            m_header2.Left = column.SubColumnPaddedRight - column.RightNumberIndent - SubIndent - m_numberingWidth - HeaderColumnWidth - HeaderColumnWidth / 2 + m_header2.Width / 2 + ScalingUtilities.ScaleDrawingValue(2)
            m_header2.Top = column.CurrentYPosition
            column.Particles.Add(m_header2)
            column.CurrentXPosition = startingPosition
            column.CurrentYPosition += Height
        Else
            ' Skips the numbering width plus a scaled gap of 4, matching the statement elements so
            ' the captions sit over their bubbles.
            column.CurrentXPosition += m_numberingWidth + ScalingUtilities.ScaleDrawingValue(4)
            m_header1.Left = column.CurrentXPosition + HeaderColumnWidth / 2 - m_header1.Width / 2
            m_header1.Top = column.CurrentYPosition
            column.Particles.Add(m_header1)
            column.CurrentXPosition += HeaderColumnWidth
            m_header2.Left = column.CurrentXPosition + HeaderColumnWidth / 2 - m_header2.Width / 2
            m_header2.Top = column.CurrentYPosition
            column.Particles.Add(m_header2)
            ' X is restored, and Y advances by the height of the taller header.
            column.CurrentXPosition = startingPosition
            column.CurrentYPosition += Height
        End If
        Return column
    End Function


End Class
