''' <summary>
''' What a page header and a page footer share: six fields in two rows (left, centre and right), an
''' optional picture and a separating line. Build lays them out; each page gets a clone whose page
''' number is filled in by InsertPageNumber, and InsertTotalPageCount fills in the page count once
''' it is known.
''' </summary>
Public MustInherit Class HeaderFooter
    Implements IDisposable
    Implements ICloneable

    Private m_labels As New LabelCollection
    Private m_line As New MyLine
    Private m_picture As New Picture
    Private m_left As Decimal
    Private m_width As Decimal
    Private m_countFromPage As Integer = 1

    Public Property Top As Decimal
    Public Property Height As Decimal

    ''' <summary>
    ''' The header lays out downward from top: fields and picture, line padding, line, then the
    ''' padding that separates it from the test items. The footer is the mirror image: top is the
    ''' bottom edge of the inner page and it lays out upward from there.
    ''' </summary>
    Protected Sub BuildBand(left As Decimal, top As Decimal, width As Decimal, isFooter As Boolean, fields() As String, fieldFont As Font, fieldColor As Color,
                            lineVisible As Boolean, lineColor As Color, lineWidth As Integer, linePadding As Integer, padding As Integer,
                            pictureVisible As Boolean, pictureAlign As AlignmentEnumerationB, image As Image, frameHeight As Integer, countFromPage As Integer,
                            fileName As String, version As String, serialNumber As String, ByRef hasFileTag As Boolean, ByRef hasVersionTag As Boolean, ByRef hasSerialNumberTag As Boolean)
        m_countFromPage = countFromPage
        m_labels.Clear()
        m_picture = New Picture
        'picture first, so that the fields know the room they have
        Dim fieldLeft As Decimal = left
        Dim fieldWidth As Decimal = width
        If pictureVisible AndAlso image IsNot Nothing Then
            m_picture.Image = ImageUtilities.GetClonedImage(image)
            m_picture.SetImageDisplayDimensions()
            m_picture.AdjustDisplayDimensionsForHeight(ScalingUtilities.ScaleDrawingValue(frameHeight))
            Select Case pictureAlign
                Case AlignmentEnumerationB.Left
                    m_picture.Left = left
                    fieldLeft = left + m_picture.DisplayWidth + ScalingUtilities.ScaleDrawingValue(10)
                    fieldWidth = width - m_picture.DisplayWidth - ScalingUtilities.ScaleDrawingValue(10)
                Case AlignmentEnumerationB.Right
                    m_picture.Left = left + width - m_picture.DisplayWidth
                    fieldWidth = width - m_picture.DisplayWidth - ScalingUtilities.ScaleDrawingValue(10)
                Case Else
                    m_picture.Left = left + (width - m_picture.DisplayWidth) / 2
            End Select
        Else
            m_picture.Visible = False
        End If
        m_left = fieldLeft
        m_width = fieldWidth

        'fields: 0 to 2 on the first row, 3 to 5 on the second, aligned left, centre and right
        For i As Integer = 0 To 5
            Dim label As New MyLabel(fields(i), fieldFont, fieldColor)
            label.Left = fieldLeft
            label.Width = fieldWidth
            label.DrawInRectangle = True
            label.Alignment = CType(i Mod 3, StringAlignment)
            m_labels.Add(label)
        Next
        StringUtilities.InsertDate("D", "<D>", m_labels)
        StringUtilities.InsertDate("d", "<d>", m_labels)
        hasVersionTag = StringUtilities.HasVersionTag(m_labels)
        If hasVersionTag Then StringUtilities.HeaderFooterInsertTagValue("<v>", version, m_labels, fieldWidth, fieldLeft)
        hasFileTag = StringUtilities.HasFileTag(m_labels)
        If hasFileTag Then StringUtilities.HeaderFooterInsertTagValue("<f>", fileName, m_labels, fieldWidth, fieldLeft)
        hasSerialNumberTag = StringUtilities.HasSerialNumberTag(m_labels)
        If hasSerialNumberTag Then StringUtilities.HeaderFooterInsertTagValue("<sn>", serialNumber, m_labels, fieldWidth, fieldLeft)

        'a row takes the height of its tallest field with text; an empty row takes none
        Dim rowHeight(1) As Decimal
        For i As Integer = 0 To 5
            If m_labels(i).Text <> String.Empty AndAlso m_labels(i).Height > rowHeight(i \ 3) Then rowHeight(i \ 3) = m_labels(i).Height
        Next
        Dim contentHeight As Decimal = rowHeight(0) + rowHeight(1)
        If m_picture.Visible AndAlso m_picture.DisplayHeight > contentHeight Then contentHeight = m_picture.DisplayHeight

        Dim scaledLineWidth As Decimal = ScalingUtilities.ScaleDrawingValue(lineWidth)
        Dim scaledLinePadding As Decimal = ScalingUtilities.ScaleDrawingValue(linePadding)
        Height = contentHeight + scaledLinePadding + scaledLineWidth + ScalingUtilities.ScaleDrawingValue(padding)
        m_line = New MyLine With {.Visible = lineVisible, .Color = lineColor, .Width = scaledLineWidth, .X1 = left, .X2 = left + width}

        'the content starts below the line in a footer and at the top in a header
        Dim contentTop As Decimal
        If isFooter Then
            Me.Top = top - Height
            m_line.Y1 = top - contentHeight - scaledLinePadding - scaledLineWidth / 2
            contentTop = top - contentHeight
        Else
            Me.Top = top
            m_line.Y1 = top + contentHeight + scaledLinePadding + scaledLineWidth / 2
            contentTop = top
        End If
        m_line.Y2 = m_line.Y1
        m_picture.Top = contentTop
        For i As Integer = 0 To 5
            m_labels(i).Top = contentTop + If(i < 3, 0, rowHeight(0))
            m_labels(i).Height = rowHeight(i \ 3)
        Next
    End Sub

    ''' <summary>
    ''' Fills in the page number tag, counted from the properties' Count from Page: page 1 with a
    ''' count from 5 shows 5.
    ''' </summary>
    Public Sub InsertPageNumber(pageNumber As Integer)
        StringUtilities.HeaderFooterInsertTagValue("<p>", CStr(pageNumber + m_countFromPage - 1), m_labels, m_width, m_left)
    End Sub

    Public Sub InsertTotalPageCount(pageCount As Integer)
        StringUtilities.HeaderFooterInsertTagValue("<tp>", CStr(pageCount), m_labels, m_width, m_left)
    End Sub

    Public Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer, myStringFormat As StringFormat)
        m_line.Draw(myGraphics, zoom, leftOffset, topOffset)
        For Each label As MyLabel In m_labels
            If label.Text <> String.Empty Then label.Draw(myGraphics, zoom, leftOffset, topOffset, myStringFormat)
        Next
        m_picture.Draw(myGraphics, zoom, leftOffset, topOffset)
    End Sub

    ''' <summary>
    ''' The clone has its own labels, line and picture, so each page fills in its own page number.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim result As HeaderFooter = CType(MemberwiseClone(), HeaderFooter)
        result.m_labels = CType(m_labels.Clone, LabelCollection)
        result.m_line = CType(m_line.Clone, MyLine)
        result.m_picture = CType(m_picture.Clone, Picture)
        Return result
    End Function

    ''' <summary>
    ''' The labels of clones share their fonts, so only the line and picture are released here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_line.Dispose()
        m_picture.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

End Class

Public Class Header
    Inherits HeaderFooter

    ''' <summary>
    ''' Like TitleGroup.Build, this writes the tag checks back onto myProperties.
    ''' </summary>
    Public Sub Build(left As Decimal, top As Decimal, width As Decimal, myProperties As HeaderProperties, fileName As String, version As String, serialNumber As String)
        With myProperties
            BuildBand(left, top, width, False, { .Field1, .Field2, .Field3, .Field4, .Field5, .Field6}, .FieldFont, .FieldColor, .LineVisible, .LineColor, .LineWidth, .LinePadding, .Padding,
                      .PictureVisible, .PictureAlign, .MyImage, .FrameHeight, .CountFromPage, fileName, version, serialNumber, .HasFileTag, .HasVersionTag, .HasSerialNumberTag)
        End With
    End Sub

End Class

Public Class Footer
    Inherits HeaderFooter

    ''' <summary>
    ''' top is the bottom edge of the inner page; the footer ends there.
    ''' </summary>
    Public Sub Build(left As Decimal, top As Decimal, width As Decimal, myProperties As FooterProperties, fileName As String, version As String, serialNumber As String)
        With myProperties
            BuildBand(left, top, width, True, { .Field1, .Field2, .Field3, .Field4, .Field5, .Field6}, .FieldFont, .FieldColor, .LineVisible, .LineColor, .LineWidth, .LinePadding, .Padding,
                      .PictureVisible, .PictureAlign, .MyImage, .FrameHeight, .CountFromPage, fileName, version, serialNumber, .HasFileTag, .HasVersionTag, .HasSerialNumberTag)
        End With
    End Sub

End Class
