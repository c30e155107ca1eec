''' <summary>
''' Lays out and paints one page of a solution document. The constructor stacks the header, a title
''' group on page 1 only, and the border padding down from the top of the inner page, stores the
''' work area that is left and splits it into one or two columns, so that Draw only has to paint.
''' Draw clears the surface and then paints the border, header, title group, columns and footer in
''' that order, passing one shared string format to each part. On printer output it adds an
''' evaluation banner when the global evaluation flag is set. Dispose releases the dimensions,
''' header, footer, title group and columns the page holds.
''' </summary>
Public Class SolutionPage
    Implements IDisposable
    ''' <summary>
    ''' Page number given at construction; Draw tests it together with the border visibility, so
    ''' that visibility 1 draws a border only on page 1.
    ''' </summary>
    Private m_myPageNumber As Integer
    ''' <summary>
    ''' Border visibility as an integer: 2 gives every page a border and padding, 1 gives them to
    ''' page 1 only, and any other value gives none. The constructor and Draw test the same values
    ''' and must stay in step, because PageBorderDimensions is only filled where a border will be
    ''' drawn.
    ''' </summary>
    Private m_pageBorderVisibility As Integer
    ''' <summary>
    ''' Scaled border line width, added to each side's padding when a border applies and handed to
    ''' the border drawing routines.
    ''' </summary>
    Private m_pageBorderLineWidth As Integer
    Private m_pageBorderRounded As Boolean
    Private m_pageBorderColor As Color


    Public Property Width As Integer
    Public Property Height As Integer
    ''' <summary>
    ''' Position of the page in its SolutionPageCollection, set by that collection's Add to Count -
    ''' 1 once the page has been appended.
    ''' </summary>
    Public Property Index As Integer
    Public Property Key As String = String.Empty
    Public Property InnerPageDimensions As New PageDimensions
    ''' <summary>
    ''' Region left after the header, title group, footer and border padding are taken from
    ''' InnerPageDimensions; filled once by the constructor and used to place the columns.
    ''' </summary>
    Public ReadOnly Property WorkArea As New PageDimensions
    Public Property MyHeader As Header
    Public Property MyFooter As Footer
    Public Property TitleGroup As TitleGroup
    Public ReadOnly Property Columns As New PageColumnCollection
    Public Property PageBorderDimensions As New PageDimensions
    Public Property CurrentColumn As Integer

    ''' <summary>
    ''' The header and footer get the page number inserted before their heights are read, so any
    ''' height change from that text is counted. Every padding value passes through
    ''' ScaleDrawingValue before use.
    ''' </summary>
    Friend Sub New(boundsWidth As Integer, boundsHeight As Integer, innerPageDimensions As PageDimensions, myDocproperties As SolutionProperties, pageNumber As Integer, numberOfColumns As Integer, header As Header, footer As Footer, fileName As String, testVersion As String, mySerialNumber As String)
        m_myPageNumber = pageNumber
        m_pageBorderVisibility = CInt(myDocproperties.SolutionLayout.PageBorderVisibility)
        m_pageBorderLineWidth = ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.PageBorderLineWidth)
        m_pageBorderRounded = myDocproperties.SolutionLayout.PageBorderRounded
        m_pageBorderColor = myDocproperties.SolutionLayout.PageBorderColor
        Dim pageBorderPaddingLeft = ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.PageBorderPadding.PaddingLeft)
        Dim pageBorderPaddingTop = ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.PageBorderPadding.PaddingTop)
        Dim pageBorderPaddingRight = ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.PageBorderPadding.PaddingRight)
        Dim pageBorderPaddingBottom = ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.PageBorderPadding.PaddingBottom)

        Me.Width = boundsWidth
        Me.Height = boundsHeight
        Me.InnerPageDimensions = innerPageDimensions
        Me.MyHeader = header
        Me.MyFooter = footer
        ' Each height stays 0 when its part is absent, so the work area simply extends into that
        ' space.
        Dim headerHeight As Decimal
        Dim footerHeight As Decimal
        Dim titleGroupHeight As Decimal

        If Not Me.MyHeader Is Nothing Then
            Me.MyHeader.InsertPageNumber(pageNumber)
            headerHeight = Me.MyHeader.Height
        End If
        If Not Me.MyFooter Is Nothing Then
            Me.MyFooter.InsertPageNumber(pageNumber)
            footerHeight = Me.MyFooter.Height
        End If

        'draw title group if first page
        If myDocproperties.MyTitleGroupProperties.Visible AndAlso pageNumber = 1 Then
            Me.TitleGroup = New TitleGroup
            ' The title group sits directly under the header, starting at the inner top plus the
            ' header height, and spans the full inner width.
            Me.TitleGroup.Build(InnerPageDimensions.Left, InnerPageDimensions.Top + headerHeight, InnerPageDimensions.Width, myDocproperties.MyTitleGroupProperties, fileName, testVersion, mySerialNumber)
            titleGroupHeight = Me.TitleGroup.Height
        End If

        Dim pageBorderPaddingBottomPixels As Decimal
        Dim pageBorderPaddingTopPixels As Decimal
        Dim pageBorderPaddingLeftPixels As Decimal
        Dim pageBorderPaddingRightPixels As Decimal

        ' Each side's padding includes the border line width, so content also clears the line
        ' itself; for example a scaled padding of 5 with a line width of 2 keeps the work area 7
        ' in from the border rectangle.
        If m_pageBorderVisibility = 2 Then
            pageBorderPaddingRightPixels = pageBorderPaddingRight + m_pageBorderLineWidth
            pageBorderPaddingLeftPixels = pageBorderPaddingLeft + m_pageBorderLineWidth
            pageBorderPaddingTopPixels = pageBorderPaddingTop + m_pageBorderLineWidth
            pageBorderPaddingBottomPixels = pageBorderPaddingBottom + m_pageBorderLineWidth

            Me.PageBorderDimensions.Left = Me.InnerPageDimensions.Left
            Me.PageBorderDimensions.Width = Me.InnerPageDimensions.Width
            ' The border rectangle starts below the title group and header and ends above the
            ' footer, but spans the full inner width.
            Me.PageBorderDimensions.Top = Me.InnerPageDimensions.Top + titleGroupHeight + headerHeight
            Me.PageBorderDimensions.Height = Me.InnerPageDimensions.Height - titleGroupHeight - headerHeight - footerHeight
        End If

        ' Same computation as above, but for page 1 only; later pages keep zero padding and the
        ' full inner width.
        If m_pageBorderVisibility = 1 AndAlso pageNumber = 1 Then
            pageBorderPaddingRightPixels = pageBorderPaddingRight + m_pageBorderLineWidth
            pageBorderPaddingLeftPixels = pageBorderPaddingLeft + m_pageBorderLineWidth
            pageBorderPaddingTopPixels = pageBorderPaddingTop + m_pageBorderLineWidth
            pageBorderPaddingBottomPixels = pageBorderPaddingBottom + m_pageBorderLineWidth

            Me.PageBorderDimensions.Left = Me.InnerPageDimensions.Left
            Me.PageBorderDimensions.Width = Me.InnerPageDimensions.Width
            Me.PageBorderDimensions.Top = Me.InnerPageDimensions.Top + titleGroupHeight + headerHeight
            Me.PageBorderDimensions.Height = Me.InnerPageDimensions.Height - titleGroupHeight - headerHeight - footerHeight
        End If


        'compute and set the work area size
        Me.WorkArea.Top = Me.InnerPageDimensions.Top + titleGroupHeight + headerHeight + pageBorderPaddingTopPixels
        ' Left and width shrink by the side paddings only; for example inner left 20, width 800
        ' and side paddings of 7 give left 27 and width 786.
        Me.WorkArea.Left = Me.InnerPageDimensions.Left + pageBorderPaddingLeftPixels
        Me.WorkArea.Width = Me.InnerPageDimensions.Width - pageBorderPaddingLeftPixels - pageBorderPaddingRightPixels
        ' Height loses the title group, header, footer and both vertical paddings; for example
        ' inner height 1000, title group 40, header 30, footer 20 and paddings of 7 leave 1000 -
        ' 40 - 30 - 20 - 7 - 7 = 896.
        Me.WorkArea.Height = Me.InnerPageDimensions.Height - titleGroupHeight - headerHeight - footerHeight - pageBorderPaddingTopPixels - pageBorderPaddingBottomPixels

        Dim hasLines As Boolean

        'create columns and get column width, and width of lines between the columns
        Dim myColumnWidth As Decimal
        Dim myColumn As PageColumn = Nothing
        Dim myLineBeforeArea As Decimal
        Dim myLineAfterArea As Decimal
        Dim myColumnPaddingTopPixels = New Decimal(ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.ColumnPaddingTop))
        Dim myColumnPaddingBottomPixels = New Decimal(ScalingUtilities.ScaleDrawingValue(myDocproperties.SolutionLayout.ColumnPaddingBottom))

        ' Only one or two columns are built; any other count leaves Columns empty, so Draw paints
        ' no column content.
        If numberOfColumns = 1 Then
            myColumnWidth = Me.WorkArea.Width
            ' A single column keeps a small scaled gap of 2 on both sides and draws no separating
            ' line.
            myLineBeforeArea = New Decimal(ScalingUtilities.ScaleDrawingValue(2))
            myLineAfterArea = New Decimal(ScalingUtilities.ScaleDrawingValue(2))
            hasLines = False
            myColumn = New PageColumn(Me.WorkArea.Left, Me.WorkArea.Top, myColumnWidth, Me.WorkArea.Height, myLineBeforeArea, myLineAfterArea, myColumnPaddingTopPixels, myColumnPaddingBottomPixels, hasLines, myDocproperties.SolutionLayout, numberOfColumns)
            Me.Columns.Add(myColumn)
        End If

        If numberOfColumns = 2 Then
            ' Two columns split the work area equally; for example a width of 786 gives two
            ' columns of 393, the second starting at Left + 393.
            myColumnWidth = Me.WorkArea.Width / 2
            For index As Integer = 0 To numberOfColumns - 1 Step 1
                Select Case index
                    Case 0
                        ' Only the first column has lines set, and each column gets the wider
                        ' scaled gap of 10 on the side where the two meet.
                        hasLines = True
                        myLineBeforeArea = New Decimal(ScalingUtilities.ScaleDrawingValue(2))
                        myLineAfterArea = New Decimal(ScalingUtilities.ScaleDrawingValue(10))
                        myColumn = New PageColumn(Me.WorkArea.Left, Me.WorkArea.Top, myColumnWidth, Me.WorkArea.Height, myLineBeforeArea, myLineAfterArea, myColumnPaddingTopPixels, myColumnPaddingBottomPixels, hasLines, myDocproperties.SolutionLayout, numberOfColumns)
                    Case 1
                        hasLines = False
                        myLineBeforeArea = New Decimal(ScalingUtilities.ScaleDrawingValue(10))
                        myLineAfterArea = New Decimal(ScalingUtilities.ScaleDrawingValue(2))
                        myColumn = New PageColumn(Me.WorkArea.Left + myColumnWidth, Me.WorkArea.Top, myColumnWidth, Me.WorkArea.Height, myLineBeforeArea, myLineAfterArea, myColumnPaddingTopPixels, myColumnPaddingBottomPixels, hasLines, myDocproperties.SolutionLayout, numberOfColumns)
                End Select

                Me.Columns.Add(myColumn)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns at once when there is no Graphics; otherwise the whole surface is cleared to white,
    ''' so each call repaints the page from scratch. zoom and the offsets are passed unchanged to
    ''' every part.
    ''' </summary>
    Friend Sub Draw(objGraphics As System.Drawing.Graphics, zoom As Decimal, drawKey As Boolean, leftOffset As Integer, topOffset As Integer, drawToPrinter As Boolean)
        Dim myStringFormat As StringFormat = Nothing
        Dim myTypographicStringFormat As StringFormat = Nothing

        If objGraphics Is Nothing Then Exit Sub
        objGraphics.Clear(Color.White)

        ' Printer output keeps the Graphics quality settings as they come, while screen output
        ' switches on anti-aliased text and high-quality smoothing.
        If drawToPrinter Then
            myTypographicStringFormat = StringFormat.GenericDefault
            myTypographicStringFormat.FormatFlags = StringFormatFlags.NoClip

            myStringFormat = StringFormat.GenericDefault
            myStringFormat.FormatFlags = StringFormatFlags.NoClip
        Else
            myTypographicStringFormat = StringFormat.GenericDefault
            myTypographicStringFormat.FormatFlags = StringFormatFlags.NoClip

            myStringFormat = StringFormat.GenericDefault
            myStringFormat.FormatFlags = StringFormatFlags.NoClip

            objGraphics.CompositingQuality = Drawing2D.CompositingQuality.Default
            objGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            objGraphics.InterpolationMode = Drawing2D.InterpolationMode.Bilinear
            objGraphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
            objGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            objGraphics.TextContrast = 4
        End If

        ' Only myStringFormat, set to near alignment on both axes, is passed to the parts drawn
        ' below.
        myStringFormat.Alignment = StringAlignment.Near
        myStringFormat.LineAlignment = StringAlignment.Near
        'draw border
        If m_pageBorderVisibility = 1 AndAlso m_myPageNumber = 1 Then
            DrawBorder(objGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, drawToPrinter)
        End If

        If m_pageBorderVisibility = 2 Then
            DrawBorder(objGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, drawToPrinter)
        End If

        'draw header
        If Not Me.MyHeader Is Nothing Then
            ' Parts are painted in a fixed order, so a later part covers an earlier one wherever
            ' they overlap.
            Me.MyHeader.Draw(objGraphics, zoom, leftOffset, topOffset, myStringFormat)
        End If

        'draw titlegroup
        If Not Me.TitleGroup Is Nothing Then
            Me.TitleGroup.Draw(objGraphics, zoom, leftOffset, topOffset, myStringFormat, drawKey)
        End If

        'draw columns
        For Each myColumn In Me.Columns
            myColumn.Draw(objGraphics, zoom, leftOffset, topOffset, myStringFormat, drawKey, drawToPrinter)
        Next

        'draw footer
        If Not Me.MyFooter Is Nothing Then
            Me.MyFooter.Draw(objGraphics, zoom, leftOffset, topOffset, myStringFormat)
        End If
        ' The banner is painted last, after all page content, and only on printer output.
        If MyGlobalVariables.Evaluation Then
            If drawToPrinter Then
                DrawEvaluationBanner(objGraphics, leftOffset, topOffset, zoom)
            End If
        End If

        myStringFormat.Dispose()
        myTypographicStringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Turns PageBorderDimensions into edges, for example Left 20, Width 800, Top 90 and Height 890
    ''' give right 820 and bottom 980. It then draws all four sides in the stored width and color,
    ''' either rounded or rectangular. Unlike Draw, it throws on a missing Graphics.
    ''' </summary>
    Public Sub DrawBorder(graphics As System.Drawing.Graphics, offsetLeft As Integer, offsetTop As Integer, zoom As Decimal, myStringFormat As System.Drawing.StringFormat, drawKey As Boolean, toPrinter As Boolean)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        Dim top = Me.PageBorderDimensions.Top
        Dim left = Me.PageBorderDimensions.Left
        Dim right = Me.PageBorderDimensions.Left + Me.PageBorderDimensions.Width
        Dim borderWidth = Me.PageBorderDimensions.Width
        Dim borderHeight = Me.PageBorderDimensions.Height
        Dim bottom = Me.PageBorderDimensions.Top + Me.PageBorderDimensions.Height

        Dim lineWidth As Decimal = m_pageBorderLineWidth
        Dim pageBorderColor As Color = m_pageBorderColor

        If Not m_pageBorderRounded Then
            Utilities.DrawBorderRectangular(graphics, left, right, top, bottom, zoom,
                          offsetLeft, offsetTop, True, True, True, True, lineWidth, pageBorderColor)
        Else
            Utilities.DrawBorderRounded(graphics, left, right, top, bottom, borderHeight, zoom,
                          offsetLeft, offsetTop, True, True, True, True, lineWidth, pageBorderColor)
        End If
    End Sub
    ''' <summary>
    ''' Paints the same two-line text three times in one rectangle, at its top, middle and bottom,
    ''' each time centred horizontally in a light grey bold sans-serif font of size 32. The Finally
    ''' block disposes the brush, font and format even when drawing fails.
    ''' </summary>
    Public Sub DrawEvaluationBanner(graphics As System.Drawing.Graphics, offsetLeft As Integer, offsetTop As Integer, zoom As Decimal)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        Dim myStringFormatEvaluation As StringFormat = Nothing
        Dim evalBrush As SolidBrush = Nothing
        Dim evalFont As Font = Nothing

        Try
            myStringFormatEvaluation = New StringFormat(StringFormat.GenericTypographic)
            myStringFormatEvaluation.FormatFlags = StringFormatFlags.NoClip
            evalBrush = New SolidBrush(Color.Gainsboro)
            evalFont = FontUtilities.GetFullStyleSansSerifFont(32)
            evalFont = New Font(evalFont.FontFamily, evalFont.Size, FontStyle.Bold)

            ' The rectangle is the inner page inset by 200 at top and bottom, scaled by zoom and
            ' shifted by the offsets; for example inner top 100, height 1000, zoom 0.5 and
            ' offsetTop 10 give top (100 + 200) * 0.5 - 10 = 140 and height (1000 - 400) * 0.5 =
            ' 300.
            Dim leftPixels As Integer = Me.InnerPageDimensions.Left * zoom - offsetLeft
            Dim topPixels As Integer = (Me.InnerPageDimensions.Top + 200) * zoom - offsetTop
            Dim widthPixels As Integer = Me.InnerPageDimensions.Width * zoom
            Dim heightPixels As Integer = (Me.InnerPageDimensions.Height - 400) * zoom
            Dim rect As Rectangle = New Rectangle(leftPixels, topPixels, widthPixels, heightPixels)

            Dim evalText As String = "SCHOOLHOUSE TEST EVALUATION" & vbNewLine & "by Brightleaf Learning Software"

            myStringFormatEvaluation.Alignment = StringAlignment.Center
            myStringFormatEvaluation.LineAlignment = StringAlignment.Near
            graphics.DrawString(evalText, evalFont, evalBrush, rect, myStringFormatEvaluation)
            myStringFormatEvaluation.LineAlignment = StringAlignment.Center
            graphics.DrawString(evalText, evalFont, evalBrush, rect, myStringFormatEvaluation)
            myStringFormatEvaluation.LineAlignment = StringAlignment.Far
            graphics.DrawString(evalText, evalFont, evalBrush, rect, myStringFormatEvaluation)


        Finally
            If Not evalBrush Is Nothing Then
                evalBrush.Dispose()
            End If

            If Not evalFont Is Nothing Then
                evalFont.Dispose()
            End If

            If Not myStringFormatEvaluation Is Nothing Then
                myStringFormatEvaluation.Dispose()
            End If
        End Try
    End Sub
#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' Disposes the inner page dimensions, work area, header, footer, title group and column
    ''' collection, each only when present; disposedValue turns any later call into a no-op.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                If _innerPageDimensions IsNot Nothing Then
                    _innerPageDimensions.Dispose()
                End If
                If _workArea IsNot Nothing Then
                    _workArea.Dispose()
                End If
                If _myHeader IsNot Nothing Then
                    _myHeader.Dispose()
                End If
                If _myFooter IsNot Nothing Then
                    _myFooter.Dispose()
                End If
                If _titleGroup IsNot Nothing Then
                    _titleGroup.Dispose()
                End If
                If _columns IsNot Nothing Then
                    _columns.Dispose()
                End If
            End If
        End If
        disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
