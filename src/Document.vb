' Lays out a test as printable pages and handles its preview drawing, page setup and printing.
' BuildView turns the data items into layout items sized to the column width and height.
' PageLayout then walks those items, asking AcquireNewColumn and GetNewColumn for room, and hands
' each item delegates to those column providers so it can move forward or back while placing
' itself. Pages, the header and footer templates, the inner page dimensions and NumberOfColumns
' are shared state: the page setup methods set the bounds, BuildView derives the inner dimensions
' from them, and the paging methods read them when they create each page. Draw shows one page
' scaled by Zoom, while PrintWorksheets and PrintAnswerKeys set up counters that the PrintPage
' handler advances one page at a time.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.EventArguments
Imports ZallaLor.RalleFen.Enumerations
Imports System.Globalization

''' <summary>
''' Owns the print document, the page collection and the layout items, and releases them through
''' Dispose.
''' </summary>
Public Class Document
    Implements IDisposable

#Region " Declarations "
    ''' <summary>
    ''' Its default page settings supply the margins BuildView uses and the paper size that
    ''' SetPageDimensions turns into bounds. Its PrintPage event is handled below through
    ''' WithEvents, so assigning a new object here also moves that handler to the new object.
    ''' </summary>
    Public WithEvents MyPrintDocument As Printing.PrintDocument = New Printing.PrintDocument
    ''' <summary>
    ''' When set, the PrintPage handler steps two pages at a time instead of one, so only every
    ''' other page from the start page prints.
    ''' </summary>
    Public PrintEvenOrOddPages As Boolean
    ''' <summary>
    ''' When set, printing stops at the printer settings' ToPage instead of at the last page.
    ''' </summary>
    Public PrintCustomPageRange As Boolean
    ''' <summary>
    ''' Exclusive upper bound on the zero-based page index: printing continues while the index is
    ''' below it.
    ''' </summary>
    Dim m_printToPage As Integer
    ''' <summary>
    ''' Zero-based index of the next page to print. It is set from FromPage before printing and
    ''' reset to 0 when a job ends.
    ''' </summary>
    Dim m_printPageCount As Integer
    ''' <summary>
    ''' Passed to each page's Draw while printing; it is true only for PrintAnswerKeys.
    ''' </summary>
    Dim m_printKey As Boolean
    Dim m_isRightToLeft As Boolean
    Public Event OnUpdateGraphics As EventHandler(Of MyEventArgs)
    ''' <summary>
    ''' The file name, version and serial number are passed as text to the header, the footer and
    ''' every page.
    ''' </summary>
    Private _testFileName As String = String.Empty
    ''' <summary>
    ''' Percentage used by Draw, so the default of 70 draws at a scale of 0.70.
    ''' </summary>
    Private _zoom As Integer = 70
    ''' <summary>
    ''' Stored unscaled; the BoundsWidth and BoundsHeight getters return the value through
    ''' ScaleDrawingValue. The 850 by 1100 defaults match the fallback used by SetPageDimensions.
    ''' </summary>
    Private _boundsWidth As Integer = 850
    Private _boundsHeight As Integer = 1100
    ''' <summary>
    ''' Cleared at the start of each layout run, so it only holds the pages of the latest layout.
    ''' </summary>
    Private _pages As DocumentPageCollection = New DocumentPageCollection
    Private _documentItems As DocumentItemCollection = Nothing 'inner layout objects for drawing
    ''' <summary>
    ''' Data items that drive the layout; BuildView renumbers their ItemIndex on every build.
    ''' </summary>
    Private _dataItems As TestItemCollection = New TestItemCollection 'data objects
    Private _myDocProperties As DocumentProperties = New DocumentProperties()
    ''' <summary>
    ''' Zero-based index of the page Draw shows. Draw pulls it back to the last page when it runs
    ''' past the end.
    ''' </summary>
    Private _pageCurrent As Integer
    Private _keyView As Boolean
    ''' <summary>
    ''' Set by BuildView from the scaled bounds less the printer margins, and passed to every page
    ''' when the page is constructed.
    ''' </summary>
    Private _innerPageDimensions As New PageDimensions
    ''' <summary>
    ''' Set from the layout's column setting in BuildView. AcquireNewPage overwrites it when a page
    ''' break asks for another count, so pages created afterwards keep that count.
    ''' </summary>
    Private _numberOfColumns As Integer = 1
    ''' <summary>
    ''' Template built by BuildView and PageLayout; each page receives its own clone instead of this
    ''' instance.
    ''' </summary>
    Private _myHeader As Header
    Private _myFooter As Footer
    Private _testVersion As Integer = 1
    Private _serialNumber As String = "4479878942"
#End Region


#Region " Events "
#End Region

#Region " Event Invocations "
    ''' <summary>
    ''' Raises OnUpdateGraphics with empty arguments so listeners can repaint.
    ''' </summary>
    Public Sub DoUpdateGraphics()
        RaiseEvent OnUpdateGraphics(Me, New MyEventArgs())
    End Sub
#End Region

#Region " Public Properties "
    Public Property TestFileName As String
        Get
            Return _testFileName
        End Get
        Set(value As String)
            _testFileName = value
        End Set
    End Property

    Public Property Zoom As Integer
        Get
            Return _zoom
        End Get
        Set(value As Integer)
            _zoom = value
        End Set
    End Property

    Public Property BoundsWidth As Integer
        Get
            ' Reads return the stored value passed through ScaleDrawingValue, but the setter
            ' stores its input as given, so callers must write unscaled values.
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

    Public ReadOnly Property Pages As DocumentPageCollection
        Get
            Return _pages
        End Get
    End Property

    ''' <summary>
    ''' Nothing until BuildView first runs; BuildView disposes the previous collection before it
    ''' replaces it.
    ''' </summary>
    Friend Property DocumentItems As DocumentItemCollection
        Get
            Return _documentItems
        End Get
        Set(value As DocumentItemCollection)
            _documentItems = value
        End Set
    End Property

    Friend Property DataItems As TestItemCollection
        Get
            Return _dataItems
        End Get
        Set(value As TestItemCollection)
            _dataItems = value
        End Set
    End Property

    Public ReadOnly Property MyProperties As DocumentProperties
        Get
            Return _myDocProperties
        End Get
    End Property

    Public Property PageCurrent As Integer
        Get
            Return _pageCurrent
        End Get
        Set(value As Integer)
            _pageCurrent = value
        End Set
    End Property

    Public Property KeyView As Boolean
        Get
            Return _keyView
        End Get
        Set(value As Boolean)
            _keyView = value
        End Set
    End Property

    Public ReadOnly Property InnerPageDimensions() As PageDimensions
        Get
            Return _innerPageDimensions
        End Get
    End Property

    Public Property NumberOfColumns As Integer
        Get
            Return _numberOfColumns
        End Get
        Set(value As Integer)
            _numberOfColumns = value
        End Set
    End Property

    Public Property MyHeader As Header
        Get
            Return _myHeader
        End Get
        Set(value As Header)
            _myHeader = value
        End Set
    End Property

    Public Property MyFooter() As Footer
        Get
            Return _myFooter
        End Get
        Set(ByVal value As Footer)
            _myFooter = value
        End Set
    End Property

    Public Property CurrentTestVersion As Integer
        Get
            Return _testVersion
        End Get
        Set(value As Integer)
            _testVersion = value
        End Set
    End Property

    Public Property SerialNumber As String
        Get
            Return _serialNumber
        End Get
        Set(value As String)
            _serialNumber = value
        End Set
    End Property

#End Region

#Region " Construction / Destruction "


#End Region

#Region " Public Subs & Functions "
    ''' <summary>
    ''' Transforms the document data items (test items) into the document items
    ''' </summary>
    Public Sub BuildView(startEndProgress As Boolean, isThumbnail As Boolean)
        ' A missing collection is replaced with an empty one, so the scans below run over no items
        ' instead of failing.
        If DataItems Is Nothing Then
            DataItems = New TestItemCollection
        End If
        If startEndProgress Then
            RadFormWorkspace.ProgressStart("Please wait while the document pages are formatted.")
        End If
        ' The previous layout items are disposed before a new collection replaces them, and the
        ' forced collection reclaims what they held before new items are created.
        If DocumentItems IsNot Nothing Then
            DocumentItems.Dispose()
            GC.Collect()
        End If

        DocumentItems = New DocumentItemCollection 'new data item collection
        ' Indexing is reset before the loop below renumbers each item.
        DataItems.ResetIndexing()
        'get inner dimensions of page
        Dim myLeft As Integer = ScalingUtilities.ScaleDrawingValue(MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left)
        Dim myTop As Integer = ScalingUtilities.ScaleDrawingValue(MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top)
        Dim myRight As Integer = ScalingUtilities.ScaleDrawingValue(MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right)
        Dim myBottom As Integer = ScalingUtilities.ScaleDrawingValue(MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom)
        InnerPageDimensions.Width = BoundsWidth - myLeft - myRight
        InnerPageDimensions.Height = BoundsHeight - myTop - myBottom
        InnerPageDimensions.Left = myLeft
        InnerPageDimensions.Top = myTop
        'create header and footer
        MyHeader = New Header
        ' The header and footer are built here, before the column height is measured, because
        ' GetInnerColumnHeight subtracts their heights. The footer is placed at the bottom edge of
        ' the inner area.
        MyHeader.Build(InnerPageDimensions.Left, InnerPageDimensions.Top, InnerPageDimensions.Width, MyProperties.MyHeaderProperties, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        MyFooter = New Footer
        MyFooter.Build(InnerPageDimensions.Left, InnerPageDimensions.Top + InnerPageDimensions.Height, InnerPageDimensions.Width, MyProperties.MyFooterProperties, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        ' The layout setting is one less than the column count, so a stored 0 gives one column and
        ' a stored 1 gives two.
        NumberOfColumns = MyProperties.DocumentLayout.Columns + 1
        'variable initializations
        Dim myDocItem As DocumentItem = Nothing
        ' Counts active multiple-choice items, so each one is told whether its position among them
        ' is even.
        Dim MCCounter As Integer = 0
        Dim QNumCounter As Integer = 0
        Dim QNumValue As Integer
        Dim myItemIndex As Integer = 0
        Dim ChoicesMax As Integer = 0
        Dim myQuestionNumberWidth As Decimal
        Dim myMarksTextWidth As Decimal
        Dim myMC As ItemMultipleChoice
        Dim myChoiceCount As Integer
        Dim myLetteringArray() As Char
        Dim myEllipseDiameter As Decimal
        Dim PageWidth As Decimal
        Dim ColumnWidth As Decimal
        Dim ColumnHeight As Decimal
        Dim counter As Decimal
        'find the maximum number of questions
        If DataItems.Count > 0 Then
            ' Finds the highest numeric question number. Numbers marked X (any case, trimmed) and
            ' numbers that are not integers are ignored, so numbers 3, X and 12 give 12, and no
            ' questions give 0.
            For idx As Integer = DataItems.Count - 1 To 0 Step -1
                If DataItems(idx).IsQuestion Then
                    If DataItems(idx).QuestionNumber.Trim.ToUpper <> "X" Then
                        If Integer.TryParse(DataItems(idx).QuestionNumber, QNumValue) Then
                            If QNumValue > QNumCounter Then
                                QNumCounter = QNumValue
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' Every question number gets the width of the largest number, for example "12.", so
        ' numbered items line up. With no numbered questions, the width of "0." is used.
        myQuestionNumberWidth = StringUtilities.GetNonBufferedStringWidth(QNumCounter & ".", MyProperties.DocumentLayout.QuestionNumberingFont)

        'going though the test items we want to capture the maximum marks width
        MyProperties.DocumentLayout.MarksMaxWidth = 0
        ' Only active questions count toward the widest marks value, measured in the marks font.
        ' The width is reset to 0 first so a larger value from an earlier build cannot remain.
        For Each myTestItem As TestItem In DataItems
            If myTestItem.IsQuestion Then
                If myTestItem.IsActive Then
                    myMarksTextWidth = StringUtilities.GetNonBufferedStringWidth(CStr(myTestItem.MarksValue), MyProperties.DocumentLayout.MarksFont)
                    If myMarksTextWidth > MyProperties.DocumentLayout.MarksMaxWidth Then
                        MyProperties.DocumentLayout.MarksMaxWidth = myMarksTextWidth
                    End If
                End If
            End If
        Next
        'add a 2 pixel buffer zone
        MyProperties.DocumentLayout.MarksMaxWidth += ScalingUtilities.ScaleDrawingValue(2)
        'add the marks indent to the marks max width
        MyProperties.DocumentLayout.MarksPadding = MyProperties.DocumentLayout.MarksMaxWidth + ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.MarksIndent)

        ' The marks line is as wide as the widest marks text plus the buffer, without the indent
        ' that MarksPadding adds. AcquireNewColumn copies MarksPadding into columns when marks are
        ' right-aligned.
        MyProperties.DocumentLayout.MarksLineWidth = MyProperties.DocumentLayout.MarksMaxWidth

        'get max number of choices in multiple choice 
        For Each Item As TestItem In DataItems
            ' Only active items whose internal name is exactly this text are counted. The largest
            ' choice count is passed to every multiple-choice item, so each is built knowing the
            ' largest count in the test.
            If Item.MyInternalName = "Multiple Choice" Then
                If Item.IsActive Then
                    myMC = CType(Item, ItemMultipleChoice)
                    myChoiceCount = myMC.Choices.Count
                    If ChoicesMax < myChoiceCount Then
                        ChoicesMax = myChoiceCount
                    End If
                End If
            End If
        Next

        'get the lettering that will be used with multiple choice items
        myLetteringArray = StringUtilities.GetMCLetteringArray(MyProperties.MyQuestionItems.MCLettering)

        ' The bubble diameter is worked out once from the bubble size, the label font and whether
        ' labels sit inside bubbles, and is shared by every multiple-choice item.
        myEllipseDiameter = StringUtilities.GetEllipseDiameter(MyProperties.DocumentLayout.BubbleSize, MyProperties.DocumentLayout.BubbleLabelFont, MyProperties.DocumentLayout.LabelsInBubbles)

        ' Pages is cleared here so that no pages of an earlier build remain. The first-page border
        ' check in GetWorkAreaWidth depends on that count.
        Pages.Clear()
        ' The work width, column width and column height are measured once, after the header and
        ' footer exist and before any page does, and are passed to every item constructor.
        PageWidth = GetWorkAreaWidth()
        ColumnWidth = GetInnerColumnWidth(NumberOfColumns, PageWidth)
        ColumnHeight = GetInnerColumnHeight()

        'create the document items from the given test items and add it to the collection
        For Each myDataItem As TestItem In DataItems
            ' Items are renumbered from 1 in collection order, including inactive and restart
            ' items, so ItemIndex matches each item's position.
            myItemIndex += 1
            If myDataItem.ItemIndex <> myItemIndex Then
                myDataItem.ItemIndex = myItemIndex
            End If
            ' Numbering restart items and inactive items produce no layout item, but they still
            ' take an index and count toward the thumbnail limit.
            If myDataItem.MyInternalName <> "Numbering Restart" Then
                If myDataItem.IsActive Then
                    ' Type names are compared in upper case, so the match ignores case. Table
                    ' types accept names with or without parentheses.
                    Select Case myDataItem.MyInternalName.ToUpperInvariant
                        Case "FILL-IN-THE-BLANKS".ToUpperInvariant
                            ' Question types receive the shared number width; design types such as
                            ' instructions, text blocks, pictures and section titles are built
                            ' without it.
                            myDocItem = New DocumentFillBlank(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "MULTIPLE CHOICE".ToUpperInvariant
                            MCCounter += 1
                            myDocItem = New DocumentMultipleChoice(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth, ChoicesMax, Utilities.IsEvenNumber(MCCounter), myLetteringArray, myEllipseDiameter)
                        Case "TRUE FALSE".ToUpperInvariant
                            myDocItem = New DocumentTrueFalse(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "STATEMENTS".ToUpperInvariant
                            myDocItem = New DocumentStatements(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "CHECKLIST".ToUpperInvariant
                            myDocItem = New DocumentChecklist(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "INSTRUCTIONS".ToUpperInvariant
                            myDocItem = New DocumentInstructions(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "TEXT BLOCK".ToUpperInvariant
                            myDocItem = New DocumentTextBlock(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "TEXT BLOCK WITH BORDER".ToUpperInvariant
                            myDocItem = New DocumentTextBlockBorder(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "SHORT ANSWER".ToUpperInvariant
                            myDocItem = New DocumentShortAnswer(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "TABLE (DESIGN)".ToUpperInvariant, "TABLE DESIGN".ToUpperInvariant
                            myDocItem = New DocumentTableDesign(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "TABLE (QUESTION)".ToUpperInvariant, "TABLE QUESTION".ToUpperInvariant
                            myDocItem = New DocumentTableQuestion(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "DIAGRAM".ToUpperInvariant
                            myDocItem = New DocumentDiagram(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "LONG ANSWER".ToUpperInvariant
                            myDocItem = New DocumentLongAnswer(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "LIST".ToUpperInvariant
                            myDocItem = New DocumentList(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "LIST WITH PROMPTS".ToUpperInvariant
                            myDocItem = New DocumentListWithPrompts(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "MULTI-PART".ToUpperInvariant
                            myDocItem = New DocumentMultiPart(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "ORDER".ToUpperInvariant
                            myDocItem = New DocumentOrder(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "MATCHING".ToUpperInvariant
                            myDocItem = New DocumentMatching(myDataItem, MyProperties, ColumnWidth, ColumnHeight, myQuestionNumberWidth)
                        Case "PICTURE".ToUpperInvariant
                            myDocItem = New DocumentPicture(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "DIVIDER".ToUpperInvariant
                            ' Dividers, vertical spacing and page breaks are built without any
                            ' column size.
                            myDocItem = New DocumentDivider(myDataItem, MyProperties)
                        Case "VERTICAL SPACING".ToUpperInvariant
                            myDocItem = New DocumentSpacing(myDataItem)
                        Case "SECTION TITLE".ToUpperInvariant
                            myDocItem = New DocumentSectionTitle(myDataItem, MyProperties, ColumnWidth, ColumnHeight)
                        Case "PAGE BREAK".ToUpperInvariant
                            myDocItem = New DocumentPageBreak(myDataItem)
                            ' A page break with a positive column count changes the column width
                            ' for every item after it, not only for its own page. Any column count
                            ' other than 1 gives half the work width less padding.
                            If myDocItem.Columns > 0 Then ColumnWidth = GetInnerColumnWidth(myDocItem.Columns, PageWidth)
                        Case "NUMBERING RESTART".ToUpperInvariant
                        ' Continue For also skips DoEvents and the counter below, so items of
                        ' unknown type do not count toward the thumbnail limit.
                        Case Else 'skip unknown item types
                            Continue For
                    End Select
                    ' These settings are copied from the data item after construction, the same
                    ' way for every type.
                    myDocItem.KeepTogether = myDataItem.KeepTogether
                    myDocItem.QuestionNumber = myDataItem.QuestionNumber
                    myDocItem.ItemIndex = myDataItem.ItemIndex
                    DocumentItems.Add(myDocItem)
                End If
            End If
            ' Lets the interface process messages while a long build runs.
            Application.DoEvents()
            counter += 1
            ' A thumbnail stops once the counter passes 20, so a 50-item test lays out only its
            ' first 21 counted items.
            If isThumbnail And counter > 20 Then Exit For
        Next
        ' Layout runs on the collected items first; the totals are then written into headers and
        ' footers, which needs the final page count.
        PageLayout()

        UpdateHeaderFooterTitleGroupTotalPageTags()

        If startEndProgress Then RadFormWorkspace.ProgressClose()
    End Sub

    Private Sub PageLayout()
        Try
            ' Pages are discarded so each layout starts again from the first page.
            Pages.Clear()
            GC.Collect()
            Utilities.PauseForEvents(50)
            'create header and footer
            MyHeader = New Header
            ' The header and footer are rebuilt so AcquireNewPage clones templates made from the
            ' current properties.
            MyHeader.Build(InnerPageDimensions.Left, InnerPageDimensions.Top, InnerPageDimensions.Width, MyProperties.MyHeaderProperties, TestFileName, CStr(CurrentTestVersion), SerialNumber)
            MyFooter = New Footer
            MyFooter.Build(InnerPageDimensions.Left, InnerPageDimensions.Top + InnerPageDimensions.Height, InnerPageDimensions.Width, MyProperties.MyFooterProperties, TestFileName, CStr(CurrentTestVersion), SerialNumber)
            ' Items receive these delegates so they can request the next column, or go back to an
            ' earlier one, while they place their own contents.
            Dim myNewColumnDelegate As New EventArguments.DelegateNewDocumentColumn(AddressOf AcquireNewColumn)
            Dim myPreviousColumnDelegate As New EventArguments.DelegatePreviousDocumentColumn(AddressOf GetPreviousColumn)
            ' Item spacing is scaled once here and added after most items below.
            Dim myItemSpacing As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.ItemSpacing)
            'get initial column
            Dim myColumn As PageColumn = AcquireNewColumn()

            'go through and set each document items location
            'when a new page is requested set the item index and page index to the point where the page is advanced
            'when a new column is requested set the item index and column index to the point where the column is advanced
            'if there is not enough space for the item, request a new column
            Dim myOriginalY As Decimal
            ' The first column is acquired before this loop, so at least one page exists even with
            ' no items, which UpdateHeaderFooterTitleGroupTotalPageTags relies on.
            For Each myItem As DocumentItem In DocumentItems

                ' Text items may split across columns. One taller than a whole column has its
                ' keep-together flag cleared, since no column could hold it whole.
                If Not myItem.IsNonTextItem Then
                    If myItem.Height > myColumn.InnerHeight Then
                        myItem.KeepTogether = False
                    End If

                    ' A kept-together item moves on when its whole height does not fit; any other
                    ' item moves only when its first line does not fit. For example, a 300-high
                    ' item with 50 left moves only if its first line is taller than 50.
                    If myItem.KeepTogether Then
                        'determine if there is room for the entire item within the column
                        If myItem.Height > myColumn.SpaceRemaining Then
                            'get new column
                            myColumn = GetNewColumn(myColumn)
                        End If
                    Else
                        'only the first line height is needed to determine to grab new column
                        'or to go back up into the page marks region
                        If myItem.GetFirstLineHeight > myColumn.SpaceRemaining Then
                            'get new column
                            myColumn = GetNewColumn(myColumn)
                        End If
                    End If
                Else
                    ' Non-text items never split, so they need their full height in the column.
                    If myItem.Height > myColumn.SpaceRemaining Then
                        'get new column
                        myColumn = GetNewColumn(myColumn)
                    End If
                End If

                ' The page index is read before and after placement, so StartingPageIndex and
                ' EndingPageIndex cover the pages an item spans.
                myItem.StartingPageIndex = myColumn.PageIndex

                ' The sub indent is reset so indentation from the previous item does not carry
                ' over.
                myColumn.SubIndent = 0 'reset the sub indent

                myOriginalY = myColumn.CurrentYPosition 'capture the y position for the marks
                'set the location of this item
                myColumn = myItem.SetLocation(myColumn, myNewColumnDelegate, myPreviousColumnDelegate)

                myItem.EndingPageIndex = myColumn.PageIndex

                ' When the marks and numbering block is taller than the item, the next item is
                ' placed below that block, measured from where this item started. For example, a
                ' start of 100, an item height of 20 and a marks height of 30 give 130.
                Dim myMarksHeight = myItem.MarksNumberingHeight
                'if marks region height greater than height of the item then add the difference to the y position
                If myMarksHeight > myItem.Height Then
                    myColumn.CurrentYPosition = myOriginalY
                    myColumn.CurrentYPosition += myMarksHeight
                End If

                ' The spacing after an item depends on its type name, compared in lower case.
                Select Case myItem.MyType.ToLower
                    Case "divider"
                        'vertical spacing after divider only if it uses default spacing
                        If myItem.UseLocalSettings Then
                            If myItem.UseItemSpacing Then
                                myColumn.CurrentYPosition += myItemSpacing
                            End If
                        Else
                            If MyProperties.MyDesignItems.DividerItemSpacing Then
                                myColumn.CurrentYPosition += myItemSpacing
                            End If
                        End If
                    Case "page break", "vertical spacing"
                        'no additional spacing
                    Case Else
                        'add item spacing to position
                        myColumn.CurrentYPosition += myItemSpacing
                End Select
            Next
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new column (and possibly a new page if necessary and returns it
    ''' </summary>
    ''' <param name="column"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNewColumn(ByVal column As PageColumn) As PageColumn
        ' The indents and the x offset from the padded left edge are captured before the new
        ' column replaces the argument. A split item then continues at the same relative x: for
        ' example, x 130 with a padded left of 100 adds 30 to the new column's x.
        Dim myIndent As Decimal = column.Indent
        Dim mySubIndent = column.SubIndent
        Dim myRightNumberIndent As Decimal = column.RightNumberIndent
        Dim myMarksIndent As Decimal = column.MarksLeftIndent
        Dim myCurrentXPosition As Decimal = column.CurrentXPosition - column.PaddedLeft
        column = AcquireNewColumn() 'gets new column and new page if necessary
        column.Indent = myIndent
        column.SubIndent = mySubIndent
        column.RightNumberIndent = myRightNumberIndent
        column.MarksLeftIndent = myMarksIndent
        column.SubColumnPaddedRight = column.PaddedRight 'set the current column sub column padded right and the new one same as current padded right
        column.CurrentXPosition += myCurrentXPosition
        Return column
    End Function

    ''' <summary>
    ''' Takes the next free column on the last page. It starts a new page when there are no pages
    ''' yet or when the last page has no column left, then stamps the column with that page's index.
    ''' </summary>
    Public Function AcquireNewColumn() As PageColumn
        Dim myPage As DocumentPage = Nothing
        Dim myColumn As PageColumn = Nothing

        If Pages.Count = 0 Then
            myPage = AcquireNewPage()
        Else
            'get current page
            myPage = Pages(Pages.Count - 1)
        End If

        myColumn = myPage.Columns.AcquireNextColumn

        If myColumn Is Nothing Then
            myPage = AcquireNewPage()
            myColumn = myPage.Columns.AcquireNextColumn
        End If

        myColumn.PageIndex = myPage.Index

        ' Visible, right-aligned marks reserve padding in every new column; with any other setting
        ' the column keeps its own padding.
        If MyProperties.DocumentLayout.MarksVisible And MyProperties.DocumentLayout.MarksAlignment = AlignmentEnumeration.Right Then
            myColumn.MarksPadding = MyProperties.DocumentLayout.MarksPadding
        End If

        Return myColumn
    End Function

    ''' <summary>
    ''' Works like the parameterless form, except that a page break always starts a new page, whose
    ''' column count can be set through columns.
    ''' </summary>
    Public Function AcquireNewColumn(ByVal pageBreak As Boolean, ByVal columns As Integer) As PageColumn
        Dim myPage As DocumentPage = Nothing
        Dim myColumn As PageColumn = Nothing

        If Pages.Count = 0 Or pageBreak Then
            myPage = AcquireNewPage(pageBreak, columns)
        Else
            'get current page
            myPage = Pages(Pages.Count - 1)
        End If

        myColumn = myPage.Columns.AcquireNextColumn

        If myColumn Is Nothing Then
            ' A page that fills after a page break continues with NumberOfColumns, which
            ' AcquireNewPage(pageBreak, columns) has already set to the break's count.
            myPage = AcquireNewPage()
            myColumn = myPage.Columns.AcquireNextColumn
        End If

        myColumn.PageIndex = myPage.Index

        If MyProperties.DocumentLayout.MarksVisible And MyProperties.DocumentLayout.MarksAlignment = AlignmentEnumeration.Right Then
            myColumn.MarksPadding = MyProperties.DocumentLayout.MarksPadding
        End If

        Return myColumn
    End Function

    ''' <summary>
    ''' Out-of-range indices are clamped to the first or last page and column instead of failing, so
    ''' page 5 in a three-page document gives the third page. At least one page must exist.
    ''' </summary>
    Public Function GetPreviousColumn(ByVal pageIndex As Integer, ByVal columnIndex As Integer) As PageColumn
        Dim myPage As DocumentPage = Nothing
        Dim myColumn As PageColumn = Nothing
        Select Case pageIndex
            Case Is < 0
                pageIndex = 0
            Case Is >= Pages.Count
                pageIndex = Pages.Count - 1
        End Select

        myPage = Pages(pageIndex)

        Select Case columnIndex
            Case Is < 0
                columnIndex = 0
            Case Is >= myPage.Columns.Count
                columnIndex = myPage.Columns.Count - 1
        End Select

        myColumn = myPage.Columns(columnIndex)

        Return myColumn
    End Function

    ''' <summary>
    ''' Creates a new page, adds it to the collection and returns the page created
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AcquireNewPage() As DocumentPage
        Dim myPage As DocumentPage = Nothing
        ' Page numbers are 1-based: the new page's number is the page count before it is added,
        ' plus one.
        Dim pageIndex As Integer = Pages.Count + 1
        Dim pageHeader As Header = Nothing
        Dim pageFooter As Footer = Nothing
        ' A page gets its own clone of the header only from the header's start page on, so a start
        ' page of 2 leaves page 1 without a header; the footer follows the same rule.
        If MyProperties.MyHeaderProperties.Visible Then
            If Not pageIndex < MyProperties.MyHeaderProperties.StartPage Then
                pageHeader = CType(MyHeader.Clone, Header)
            End If
        End If
        If MyProperties.MyFooterProperties.Visible Then
            If Not pageIndex < MyProperties.MyFooterProperties.StartPage Then
                pageFooter = CType(MyFooter.Clone, Footer)
            End If
        End If

        ' The page uses the scaled bounds and the current NumberOfColumns.
        myPage = New DocumentPage(BoundsWidth, BoundsHeight, InnerPageDimensions, MyProperties, pageIndex, NumberOfColumns, pageHeader, pageFooter, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        Pages.Add(myPage)
        Return myPage
    End Function

    Public Function AcquireNewPage(ByVal pageBreak As Boolean, ByVal columns As Integer) As DocumentPage
        Dim myPage As DocumentPage = Nothing
        Dim pageIndex As Integer = Pages.Count + 1
        Dim pageHeader As Header = Nothing
        Dim pageFooter As Footer = Nothing
        Dim myColumn As Integer
        If MyProperties.MyHeaderProperties.Visible Then
            If Not pageIndex < MyProperties.MyHeaderProperties.StartPage Then
                pageHeader = CType(MyHeader.Clone, Header)
            End If
        End If
        If MyProperties.MyFooterProperties.Visible Then
            If Not pageIndex < MyProperties.MyFooterProperties.StartPage Then
                pageFooter = CType(MyFooter.Clone, Footer)
            End If
        End If
        ' A page break with a positive count sets the count for this page and, through
        ' NumberOfColumns, for pages created afterwards; otherwise the current count is used.
        If pageBreak AndAlso columns > 0 Then
            myColumn = columns
            NumberOfColumns = columns
        Else
            myColumn = NumberOfColumns
        End If
        myPage = New DocumentPage(BoundsWidth, BoundsHeight, InnerPageDimensions, MyProperties, Pages.Count + 1, myColumn, pageHeader, pageFooter, TestFileName, CStr(CurrentTestVersion), SerialNumber)
        Pages.Add(myPage)
        Return myPage
    End Function

    Public Function GetWorkAreaWidth() As Decimal
        Dim returnValue As Decimal
        Dim totalPageCount As Integer = Pages.Count
        'calculate column width taking into consideration page border option setting
        Dim marginLeft As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderPadding.PaddingLeft)
        Dim marginRight As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderPadding.PaddingRight)
        ' The border line is counted on both sides. With an inner width of 650, paddings of 10 and
        ' a line width of 1 at unit scale, a bordered page gives 650 - 10 - 10 - 2 = 628.
        Dim marginBorder As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderLineWidth) * 2
        If MyProperties.DocumentLayout.PageBorderVisibility = PageBorderEnumeration.FirstPage AndAlso totalPageCount = 0 Then 'checking this way because the column has not been created yet
            returnValue = InnerPageDimensions.Width - marginLeft - marginRight - marginBorder
        ElseIf MyProperties.DocumentLayout.PageBorderVisibility = PageBorderEnumeration.AllPages Then
            returnValue = InnerPageDimensions.Width - marginLeft - marginRight - marginBorder
        Else
            returnValue = InnerPageDimensions.Width
        End If
        Return returnValue
    End Function

    Public Function GetInnerColumnWidth(ByVal numberOfColumns As Integer, ByVal workAreaWidth As Decimal) As Decimal
        Dim columnWidth As Decimal
        Dim columnPadding As Decimal
        ' Any count other than 1 is treated as two columns: half the width less 12, against the
        ' full width less 4 for one column. At unit scale, 628 gives 624 for one column or 302 for
        ' two.
        If numberOfColumns = 1 Then
            columnWidth = workAreaWidth
            columnPadding = ScalingUtilities.ScaleDrawingValue(4)
        Else
            columnWidth = workAreaWidth / 2
            columnPadding = ScalingUtilities.ScaleDrawingValue(12)
        End If
        Return columnWidth - columnPadding
    End Function

    Public Function GetInnerColumnHeight() As Decimal
        Dim columnHeight As Decimal
        Dim marginTop As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderPadding.PaddingTop)
        Dim marginBottom As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderPadding.PaddingBottom)
        Dim adjustment As Integer = ScalingUtilities.ScaleDrawingValue(16)
        Dim marginBorder As Integer = ScalingUtilities.ScaleDrawingValue(MyProperties.DocumentLayout.PageBorderLineWidth)
        'get column height taking into consideration whether a border is enabled
        columnHeight = InnerPageDimensions.Height - marginTop - marginBottom - adjustment
        ' With the border on all pages, the top padding minus the bottom padding plus the line
        ' width also comes off, so equal paddings of 10 and a line width of 1 take off 1 more.
        If MyProperties.DocumentLayout.PageBorderVisibility = PageBorderEnumeration.AllPages Then
            columnHeight -= (marginTop - marginBottom + marginBorder)
        End If
        'If we have a header or footer then those objects will affect the column height
        If MyHeader IsNot Nothing Then
            ' The header and footer must be built before this is called, as BuildView does;
            ' otherwise their heights are left out.
            columnHeight -= MyHeader.Height
        End If
        If MyFooter IsNot Nothing Then
            columnHeight -= MyFooter.Height
        End If
        Return columnHeight
    End Function

    ''' <summary>
    ''' Updates each page's header and footer total page count
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateHeaderFooterTitleGroupTotalPageTags()
        'this is done when we know the total page count
        If Pages(0).TitleGroup IsNot Nothing Then
            ' Pages(0) is read without a count check, so this needs at least one page, which
            ' PageLayout always creates. The first page's title group and every cloned header and
            ' footer then get the final count, for example 5 after a five-page layout.
            Pages(0).TitleGroup.InsertTotalPageCount(Pages.Count)
        End If
        For x As Integer = 0 To Pages.Count - 1
            If Pages(x).MyHeader IsNot Nothing Then
                Pages(x).MyHeader.InsertTotalPageCount(Pages.Count)
            End If
            If Pages(x).MyFooter IsNot Nothing Then
                Pages(x).MyFooter.InsertTotalPageCount(Pages.Count)
            End If
        Next
    End Sub

    Public Sub Draw(ByVal objGraphics As Graphics)
        If Pages IsNot Nothing Then
            If Pages.Count > 0 Then
                ' Zoom is a percentage, so 70 draws at 0.70, with no offset and not in print mode.
                Dim myDocScale As Decimal = CDec(Zoom * 0.01)
                ' An index past the end, such as after a rebuild with fewer pages, is pulled back
                ' to the last page and kept there.
                If PageCurrent > Pages.Count - 1 Then
                    PageCurrent = Pages.Count - 1
                End If
                Pages(PageCurrent).Draw(objGraphics, myDocScale, KeyView, 0, 0, False)
            End If
        End If
    End Sub

    Friend Function WriteProperties(writer As XmlWriter, extended As Boolean) As XmlWriter
        ' The current printer paper and margins are copied into the properties first, so the
        ' written values match the print document.
        PreparePageSettingsForSave()
        writer = MyProperties.WriteProperties(writer, extended)
        Return writer
    End Function

    Friend Function ReadProperties(iterator As XPathNodeIterator, extended As Boolean, source As Integer) As Boolean
        ' Only the first DocumentOptions child in the given namespace is read. Without one, the
        ' properties stay as they are and the result is still True.
        Dim documentChildNodes As XPathNodeIterator = iterator.Current.SelectChildren("DocumentOptions", "http://www.zallalor.com")
        documentChildNodes.MoveNext()
        If documentChildNodes.Count > 0 Then
            MyProperties.ReadProperties(documentChildNodes, extended, source)
        End If
        Return True
    End Function

    ''' <summary>
    ''' sets the printers paper size and the paper size for various properties
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPrinterAndPageSettings()
        'set paper sizes if a printer is installed
        MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize = AcquirePaperSize()
        'if custom size, set left,top,right,bottom margins
        If MyProperties.PageSettings.PaperName.Trim <> String.Empty Then
            ' Orientation and margins are applied only when a paper name was saved; an empty name
            ' leaves the printer's own settings in place.
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape = MyProperties.PageSettings.Landscape
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left = MyProperties.PageSettings.MarginLeft
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top = MyProperties.PageSettings.MarginTop
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right = MyProperties.PageSettings.MarginRight
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom = MyProperties.PageSettings.MarginBottom
        End If
        Dim width, height As Integer
        Try
            ' If reading the printer's paper size throws, the saved paper width and height are
            ' used instead; the height below follows the same rule.
            width = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Width
        Catch ex As AccessViolationException
            width = MyProperties.PageSettings.PaperWidth
        Catch ex As Printing.InvalidPrinterException
            width = MyProperties.PageSettings.PaperWidth
        End Try

        Try
            height = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Height
        Catch ex As AccessViolationException
            height = MyProperties.PageSettings.PaperHeight
        Catch ex As Printing.InvalidPrinterException
            height = MyProperties.PageSettings.PaperHeight
        End Try

        'set page dimensions
        SetPageDimensions(MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape, width, height)
    End Sub

    ''' <summary>
    ''' Sets the print document paper size based on the paper name from properties
    ''' </summary>
    ''' <remarks></remarks>
    Public Function AcquirePaperSize() As Printing.PaperSize
        Dim myPaperSize As New Printing.PaperSize
        Dim customSettings As Boolean
        Dim resetSize As Boolean
        ' Without a printer, a size named Letter is built from the saved width and height,
        ' whatever the saved name is.
        If Not PrintUtilities.PrinterInstalled Then
            myPaperSize = New Printing.PaperSize("Letter", MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
        Else
            Try
                For Each printerPaperSize As Printing.PaperSize In MyPrintDocument.PrinterSettings.PaperSizes
                    ' A printer size matches when its Kind name equals the trimmed saved name. A
                    ' match whose dimensions differ from the saved ones is replaced below.
                    If printerPaperSize.Kind.ToString = MyProperties.PageSettings.PaperName.Trim Then
                        myPaperSize = printerPaperSize
                        customSettings = True
                        If printerPaperSize.Width <> MyProperties.PageSettings.PaperWidth Or printerPaperSize.Height <> MyProperties.PageSettings.PaperHeight Then
                            resetSize = True
                        End If
                        Exit For
                    End If
                Next
            Catch ex As Printing.InvalidPrinterException
                'do nothing
            Catch ex As AccessViolationException
                'do nothing
            End Try

            ' With no match, or with a match whose dimensions differ, the result is a new size
            ' with the saved name and dimensions, so the returned size always has the saved width
            ' and height.
            If Not customSettings Then
                myPaperSize = New Printing.PaperSize(MyProperties.PageSettings.PaperName, MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
            End If
            If resetSize Then
                myPaperSize = New Printing.PaperSize(MyProperties.PageSettings.PaperName, MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
            End If
        End If
        Return myPaperSize
    End Function

    ''' <summary>
    ''' Displays the page setup dialog
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PageSetup() As DialogResult
        Dim dgResult As DialogResult
        ' Without an installed or reachable printer, a warning is shown and Cancel is returned
        ' without opening the dialog.
        If Not PrintUtilities.PrinterInstalled Then
            Utilities.ShowWarningMessage("Printer cannot be located.")
            dgResult = System.Windows.Forms.DialogResult.Cancel
            Return dgResult
        End If
        If Not PrintUtilities.IsValidPrinter(MyPrintDocument.PrinterSettings.PrinterName) Then
            Utilities.ShowWarningMessage("Printer cannot be accessed.")
            dgResult = DialogResult.Cancel
            Return dgResult
        End If

        Using objDialog As PageSetupDialog = New PageSetupDialog
            ' The document's page settings are taken from the printer defaults so the dialog opens
            ' on them.
            MyPrintDocument.DefaultPageSettings = MyPrintDocument.PrinterSettings.DefaultPageSettings
            objDialog.Document = MyPrintDocument
            ' In metric regions outside Mono, the margins are converted before the dialog opens;
            ' on cancel, the reverse conversion below puts them back.
            If RegionInfo.CurrentRegion.IsMetric AndAlso Type.GetType("Mono.Runtime") Is Nothing Then ' Mono's dialog converts the margins itself
                'Convert hundredths to thousands
                objDialog.PageSettings.Margins = Printing.PrinterUnitConvert.Convert(objDialog.PageSettings.Margins, Printing.PrinterUnit.ThousandthsOfAnInch, Printing.PrinterUnit.HundredthsOfAMillimeter)
            End If
            ' The paper is captured before the dialog runs so the check after OK can restore it.
            Dim paper As Printing.PaperSize = objDialog.PageSettings.PaperSize
            Try
                If objDialog.ShowDialog(RadFormWorkspace) = DialogResult.OK Then
                    ' Mono's dialog gives back the printer's paper of the same name even where no other size is chosen
                    If objDialog.PageSettings.PaperSize.PaperName = paper.PaperName Then objDialog.PageSettings.PaperSize = paper
                    ' On OK, the accepted settings are copied to the workspace and the properties,
                    ' and the bounds are recalculated.
                    UpdatePageSettings()
                    dgResult = DialogResult.OK
                    Return DialogResult.OK
                Else
                    If RegionInfo.CurrentRegion.IsMetric AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
                        'conver thousands back to hundredths
                        objDialog.PageSettings.Margins = Printing.PrinterUnitConvert.Convert(objDialog.PageSettings.Margins, Printing.PrinterUnit.HundredthsOfAMillimeter, Printing.PrinterUnit.ThousandthsOfAnInch)
                    End If
                    dgResult = DialogResult.Cancel
                    Return DialogResult.Cancel
                End If

            Catch ex As Printing.InvalidPrinterException
                ' A printer that fails while the dialog runs gives a warning and a result of
                ' Cancel.
                Utilities.ShowWarningMessage("Printer is invalid or not installed. At least one valid printer must be installed to access the page setup.")
                dgResult = DialogResult.Cancel
                Return DialogResult.Cancel
            End Try

        End Using
    End Function

    Public Sub UpdatePageSettings()
        ' The workspace receives Utilities.DeepClone of the printer settings. Orientation, paper
        ' size and paper source are then set on it one at a time, each guarded against printer
        ' errors.
        RadFormWorkspace.CurrentDocumentPrinterSettings = CType(Utilities.DeepClone(MyPrintDocument.PrinterSettings), Printing.PrinterSettings)
        Dim width, height As Integer
        Try
            RadFormWorkspace.CurrentDocumentPrinterSettings.DefaultPageSettings.Landscape = MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape
        Catch ex As Printing.InvalidPrinterException
            'do nothing
        End Try

        Try
            RadFormWorkspace.CurrentDocumentPrinterSettings.DefaultPageSettings.PaperSize = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize
            ' If the paper size cannot be read, width and height stay 0, and SetPageDimensions
            ' then falls back to 850 by 1100.
            width = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Width
            height = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Height
        Catch ex As Printing.InvalidPrinterException
            Utilities.ShowErrorMessage("Page size settings for the current printer could not be accessed.")
        End Try

        Try
            RadFormWorkspace.CurrentDocumentPrinterSettings.DefaultPageSettings.PaperSource = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSource
        Catch ex As Printing.InvalidPrinterException
            'do nothing
        End Try

        'set page dimensions
        SetPageDimensions(MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape, width, height)
        ' The accepted orientation and margins are stored in the properties so they are saved with
        ' the document.
        MyProperties.PageSettings.Landscape = MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape
        MyProperties.PageSettings.MarginLeft = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left
        MyProperties.PageSettings.MarginTop = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top
        MyProperties.PageSettings.MarginRight = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right
        MyProperties.PageSettings.MarginBottom = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom
    End Sub

    Private Sub PreparePageSettingsForSave()
        ' Without a printer nothing is copied, so the previously saved paper, orientation and
        ' margins remain.
        If Not PrintUtilities.PrinterInstalled Then
            Exit Sub
        End If

        Try
            'Prepare page settings
            MyProperties.PageSettings.PaperName = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Kind.ToString
            MyProperties.PageSettings.PaperWidth = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Width
            MyProperties.PageSettings.PaperHeight = MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize.Height
        Catch ex As Printing.InvalidPrinterException

        Catch ex As Win32Exception

        Catch ex As AccessViolationException

        End Try

        MyProperties.PageSettings.Landscape = MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape
        MyProperties.PageSettings.MarginLeft = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left
        MyProperties.PageSettings.MarginTop = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top
        MyProperties.PageSettings.MarginRight = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right
        MyProperties.PageSettings.MarginBottom = MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom
    End Sub

    Private Sub SetPageDimensions(ByVal landscape As Boolean, ByVal width As Integer, ByVal height As Integer)
        'just in case something is null or incorrect
        If width < 200 Then width = 850
        If height < 200 Then height = 1100

        ' Paper sizes are given in portrait, so landscape swaps them: 850 by 1100 becomes bounds
        ' 1100 wide and 850 high.
        If landscape Then
            BoundsWidth = height
            BoundsHeight = width
        Else
            BoundsWidth = width
            BoundsHeight = height
        End If
    End Sub

    Public Sub PrintWorksheets(ByVal worksheets As Int16)
        If worksheets > 0 Then
            ' The end is the 1-based ToPage or the page count, used as an exclusive bound on the
            ' zero-based index. So FromPage 2 and ToPage 4 print indices 1 to 3, which are pages 2
            ' to 4.
            If PrintCustomPageRange Then
                m_printToPage = MyPrintDocument.PrinterSettings.ToPage
            Else
                m_printToPage = Pages.Count()
            End If
            ' Worksheets are drawn without key view, and the copy count goes to the printer
            ' settings.
            m_printKey = False
            MyPrintDocument.PrinterSettings.Copies = worksheets
            m_printPageCount = MyPrintDocument.PrinterSettings.FromPage - 1
            Try
                ' Print raises PrintPage once per page until the handler clears HasMorePages. A
                ' Win32 printing error is reported to the user instead of being passed on.
                MyPrintDocument.Print()
            Catch ex As Win32Exception
                Utilities.ShowErrorMessage(My.Resources.Resources.MessagePrintError)
            End Try
        End If
    End Sub

    Public Sub PrintAnswerKeys(ByVal answerKeys As Int16)
        If answerKeys > 0 Then
            If PrintCustomPageRange Then
                m_printToPage = MyPrintDocument.PrinterSettings.ToPage
            Else
                m_printToPage = Pages.Count()
            End If
            ' Same as PrintWorksheets, except that pages are drawn in key view.
            m_printKey = True
            MyPrintDocument.PrinterSettings.Copies = answerKeys
            m_printPageCount = MyPrintDocument.PrinterSettings.FromPage - 1
            Try
                MyPrintDocument.Print()
            Catch ex As Win32Exception
                Utilities.ShowErrorMessage(My.Resources.Resources.MessagePrintError)
            End Try
        End If
    End Sub

    Private Sub MyPrintDocumentPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        ' The margins are read before the graphics are prepared and are passed as the drawing
        ' offset, at scale 1 and in print mode.
        Dim myLeft As Integer = e.PageSettings.Margins.Left
        Dim myTop As Integer = e.PageSettings.Margins.Top
        'Print the entire page to the size of the margins of the page.
        PrintUtilities.PreparePrinterGraphics(e, MyPrintDocument)
        Try
            ' An index past the last page ends the job and resets the counter instead of failing.
            Pages(m_printPageCount).Draw(e.Graphics, 1, m_printKey, myLeft, myTop, True)
            Application.DoEvents()
        Catch ex As ArgumentOutOfRangeException
            e.HasMorePages = False
            m_printPageCount = 0
            Exit Sub
        End Try

        'look for odd or even pages
        If PrintEvenOrOddPages Then
            ' Stepping by two from the start page prints every other page, so index 0 with a bound
            ' of 5 prints pages 1, 3 and 5.
            m_printPageCount += 2
        Else
            m_printPageCount += 1
        End If
        'de page shoud be printed
        If m_printPageCount < m_printToPage Then
            ' More pages follow while the next index is below the bound; otherwise the counter
            ' goes back to 0 for the next job.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            m_printPageCount = 0
        End If
    End Sub

#End Region


#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Owned objects are disposed only on a first call made with disposing true. The flag is
        ' set after any call, so every later call does nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If MyPrintDocument IsNot Nothing Then
                    MyPrintDocument.Dispose()
                End If
                If _innerPageDimensions IsNot Nothing Then
                    _innerPageDimensions.Dispose()
                End If
                If _documentItems IsNot Nothing Then
                    _documentItems.Dispose()
                End If
                If _myDocProperties IsNot Nothing Then
                    _myDocProperties.Dispose()
                End If
                If _pages IsNot Nothing Then
                    _pages.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Finalization is suppressed because cleanup has already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
