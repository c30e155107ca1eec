Imports System.ComponentModel

''' <summary>
''' What the answer sheet and the answer key share with the printed test (Document): the print
''' document and its page settings, the page size, the pages with their headers and footers, the
''' columns handed out to the layout, drawing the current page and printing.
''' </summary>
Public MustInherit Class PagedDocument
    Implements IDisposable

    ''' <summary>
    ''' WithEvents is required by the Handles clause on MyPrintDocumentPrintPage.
    ''' </summary>
    Public WithEvents MyPrintDocument As Printing.PrintDocument = New Printing.PrintDocument
    Public PrintEvenOrOddPages As Boolean
    Public PrintCustomPageRange As Boolean
    Private m_printToPage As Integer
    Private m_printPageCount As Integer
    Private m_printKey As Boolean
    Private _boundsWidth As Integer = 850
    Private _boundsHeight As Integer = 1100

    Public Property TestFileName As String = String.Empty
    Public Property Zoom As Integer = 70
    ''' <summary>The zero-based index of the page drawn on screen.</summary>
    Public Property PageCurrent As Integer
    Public Property KeyView As Boolean
    Public Property CurrentTestVersion As Integer = 1
    Public Property SerialNumber As String = String.Empty
    Public ReadOnly Property Pages As New SolutionPageCollection
    Public ReadOnly Property InnerPageDimensions As New PageDimensions
    Public Property NumberOfColumns As Integer = 1
    Public Property MyHeader As Header
    Public Property MyFooter As Footer
    Friend Property DataItems As TestItemCollection = New TestItemCollection

    ''' <summary>
    ''' As in Document, the value is stored unscaled and read back scaled.
    ''' </summary>
    Public Property BoundsWidth As Integer
        Get
            Return ScalingUtilities.ScaleDrawingValue(_boundsWidth)
        End Get
        Set(value As Integer)
            _boundsWidth = value
        End Set
    End Property

    Public Property BoundsHeight As Integer
        Get
            Return ScalingUtilities.ScaleDrawingValue(_boundsHeight)
        End Get
        Set(value As Integer)
            _boundsHeight = value
        End Set
    End Property

    Protected MustOverride ReadOnly Property PageSettings As MyPageSettings
    Protected MustOverride ReadOnly Property HeaderSettings As HeaderProperties
    Protected MustOverride ReadOnly Property FooterSettings As FooterProperties

    ''' <summary>
    ''' A new page numbered pageNumber (from 1) with the given columns.
    ''' </summary>
    Protected MustOverride Function NewPage(pageNumber As Integer, numberOfColumns As Integer, header As Header, footer As Footer) As SolutionPage

    ''' <summary>
    ''' Called for each column handed out, so the layout can reserve room (such as the marks area).
    ''' </summary>
    Protected Overridable Sub PrepareColumn(column As PageColumn)
    End Sub

    ''' <summary>
    ''' Starts a layout: the inner page from the printer margins, the header and footer, and no
    ''' pages yet. Returns the height left for a column between header and footer.
    ''' </summary>
    Protected Function StartLayout() As Decimal
        Pages.Clear()
        With MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins
            InnerPageDimensions.Left = ScalingUtilities.ScaleDrawingValue(.Left)
            InnerPageDimensions.Top = ScalingUtilities.ScaleDrawingValue(.Top)
            InnerPageDimensions.Width = BoundsWidth - InnerPageDimensions.Left - ScalingUtilities.ScaleDrawingValue(.Right)
            InnerPageDimensions.Height = BoundsHeight - InnerPageDimensions.Top - ScalingUtilities.ScaleDrawingValue(.Bottom)
        End With
        MyHeader = New Header
        MyHeader.Build(InnerPageDimensions.Left, InnerPageDimensions.Top, InnerPageDimensions.Width, HeaderSettings, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        MyFooter = New Footer
        MyFooter.Build(InnerPageDimensions.Left, InnerPageDimensions.Top + InnerPageDimensions.Height, InnerPageDimensions.Width, FooterSettings, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        Return InnerPageDimensions.Height - MyHeader.Height - MyFooter.Height - ScalingUtilities.ScaleDrawingValue(16)
    End Function

    ''' <summary>
    ''' The next free column of the last page, or the first column of a new page. A page break
    ''' always starts a new page, and a positive column count from it applies to every later page.
    ''' </summary>
    Public Function AcquireNewColumn(pageBreak As Boolean, columns As Integer) As PageColumn
        Dim myColumn As PageColumn = Nothing
        If Pages.Count > 0 AndAlso Not pageBreak Then myColumn = Pages(Pages.Count - 1).Columns.AcquireNextColumn
        If myColumn Is Nothing Then
            If pageBreak AndAlso columns > 0 Then NumberOfColumns = columns
            Dim pageNumber As Integer = Pages.Count + 1
            Dim pageHeader As Header = Nothing
            Dim pageFooter As Footer = Nothing
            If HeaderSettings.Visible AndAlso pageNumber >= HeaderSettings.StartPage Then pageHeader = CType(MyHeader.Clone, Header)
            If FooterSettings.Visible AndAlso pageNumber >= FooterSettings.StartPage Then pageFooter = CType(MyFooter.Clone, Footer)
            Dim myPage As SolutionPage = NewPage(pageNumber, NumberOfColumns, pageHeader, pageFooter)
            Pages.Add(myPage)
            myColumn = myPage.Columns.AcquireNextColumn
        End If
        myColumn.PageIndex = Pages.Count - 1
        PrepareColumn(myColumn)
        Return myColumn
    End Function

    ''' <summary>
    ''' The answer sheet's column delegate: the next column, with no page break.
    ''' </summary>
    Public Function AcquireNewColumn() As PageColumn
        Return AcquireNewColumn(False, 0)
    End Function

    ''' <summary>
    ''' An existing column by page and column index, both clamped to the ones there are.
    ''' </summary>
    Public Function GetPreviousColumn(pageIndex As Integer, columnIndex As Integer) As PageColumn
        Dim myPage As SolutionPage = Pages(Math.Max(0, Math.Min(pageIndex, Pages.Count - 1)))
        Return myPage.Columns(Math.Max(0, Math.Min(columnIndex, myPage.Columns.Count - 1)))
    End Function

    ''' <summary>
    ''' Fills in the total page count once every page is laid out.
    ''' </summary>
    Protected Sub UpdateHeaderFooterTitleGroupTotalPageTags()
        For Each myPage As SolutionPage In Pages
            If myPage.TitleGroup IsNot Nothing Then myPage.TitleGroup.InsertTotalPageCount(Pages.Count)
            If myPage.MyHeader IsNot Nothing Then myPage.MyHeader.InsertTotalPageCount(Pages.Count)
            If myPage.MyFooter IsNot Nothing Then myPage.MyFooter.InsertTotalPageCount(Pages.Count)
        Next
    End Sub

    ''' <summary>
    ''' Draws the current page at Zoom percent; a page index past the last page is pulled back.
    ''' </summary>
    Public Sub Draw(objGraphics As Graphics)
        If Pages.Count = 0 Then Exit Sub
        If PageCurrent > Pages.Count - 1 Then PageCurrent = Pages.Count - 1
        Pages(PageCurrent).Draw(objGraphics, CDec(Zoom * 0.01), KeyView, 0, 0, False)
    End Sub

    ''' <summary>
    ''' Prints the pages (the chosen range with a custom range) in copies, as worksheets or, with
    ''' key, as answer keys.
    ''' </summary>
    Protected Sub PrintPages(copies As Int16, key As Boolean)
        If copies <= 0 Then Exit Sub
        m_printToPage = If(PrintCustomPageRange, MyPrintDocument.PrinterSettings.ToPage, Pages.Count)
        m_printKey = key
        MyPrintDocument.PrinterSettings.Copies = copies
        m_printPageCount = MyPrintDocument.PrinterSettings.FromPage - 1
        Try
            MyPrintDocument.Print()
        Catch ex As Win32Exception
            Utilities.ShowErrorMessage(My.Resources.Resources.MessagePrintError)
        End Try
    End Sub

    Private Sub MyPrintDocumentPrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        PrintUtilities.PreparePrinterGraphics(e, MyPrintDocument)
        Try
            Pages(m_printPageCount).Draw(e.Graphics, 1, m_printKey, e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, True)
            Application.DoEvents()
        Catch ex As ArgumentOutOfRangeException
            e.HasMorePages = False
            m_printPageCount = 0
            Exit Sub
        End Try
        m_printPageCount += If(PrintEvenOrOddPages, 2, 1)
        e.HasMorePages = m_printPageCount < m_printToPage
        If Not e.HasMorePages Then m_printPageCount = 0
    End Sub

    ''' <summary>
    ''' Applies the saved paper, orientation and margins to the printer settings and takes the page
    ''' size from them, as Document does.
    ''' </summary>
    Public Sub SetPrinterAndPageSettings()
        With MyPrintDocument.PrinterSettings.DefaultPageSettings
            .PaperSize = AcquirePaperSize()
            If PageSettings.PaperName.Trim <> String.Empty Then
                .Landscape = PageSettings.Landscape
                .Margins = New Printing.Margins(PageSettings.MarginLeft, PageSettings.MarginRight, PageSettings.MarginTop, PageSettings.MarginBottom)
            End If
        End With
        UpdatePageDimensions()
    End Sub

    ''' <summary>
    ''' The printer's paper of the saved name when its size agrees, otherwise a paper of the saved
    ''' name and size; "Letter" with the saved size when there is no printer.
    ''' </summary>
    Private Function AcquirePaperSize() As Printing.PaperSize
        If Not PrintUtilities.PrinterInstalled Then Return New Printing.PaperSize("Letter", PageSettings.PaperWidth, PageSettings.PaperHeight)
        Try
            For Each printerPaperSize As Printing.PaperSize In MyPrintDocument.PrinterSettings.PaperSizes
                If printerPaperSize.Kind.ToString = PageSettings.PaperName.Trim AndAlso printerPaperSize.Width = PageSettings.PaperWidth AndAlso printerPaperSize.Height = PageSettings.PaperHeight Then
                    Return printerPaperSize
                End If
            Next
        Catch ex As Printing.InvalidPrinterException
        Catch ex As AccessViolationException
        End Try
        Return New Printing.PaperSize(PageSettings.PaperName, PageSettings.PaperWidth, PageSettings.PaperHeight)
    End Function

    ''' <summary>
    ''' The page size from the printer's paper, or from the saved size when the printer cannot be
    ''' read; landscape swaps width and height.
    ''' </summary>
    Protected Sub UpdatePageDimensions()
        Dim width, height As Integer
        Try
            width = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Width
            height = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Height
        Catch ex As Printing.InvalidPrinterException
            width = PageSettings.PaperWidth
            height = PageSettings.PaperHeight
        Catch ex As AccessViolationException
            width = PageSettings.PaperWidth
            height = PageSettings.PaperHeight
        End Try
        If width < 200 Then width = 850
        If height < 200 Then height = 1100
        If MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape Then
            BoundsWidth = height
            BoundsHeight = width
        Else
            BoundsWidth = width
            BoundsHeight = height
        End If
    End Sub

    ''' <summary>
    ''' Copies the printer's current paper, orientation and margins into the saved settings.
    ''' </summary>
    Protected Sub PreparePageSettingsForSave()
        If Not PrintUtilities.PrinterInstalled Then Exit Sub
        With MyPrintDocument.PrinterSettings.DefaultPageSettings
            Try
                PageSettings.PaperName = .PaperSize.Kind.ToString
                PageSettings.PaperWidth = .PaperSize.Width
                PageSettings.PaperHeight = .PaperSize.Height
            Catch ex As Printing.InvalidPrinterException
            Catch ex As Win32Exception
            Catch ex As AccessViolationException
            End Try
            PageSettings.Landscape = .Landscape
            PageSettings.MarginLeft = .Margins.Left
            PageSettings.MarginTop = .Margins.Top
            PageSettings.MarginRight = .Margins.Right
            PageSettings.MarginBottom = .Margins.Bottom
        End With
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue AndAlso disposing Then
            MyPrintDocument.Dispose()
            Pages.Dispose()
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
