Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The answer key: the test's items laid out as Document lays them out, from the document's
''' settings (handed over through MyProperties.TransferDocumentProperties and
''' TransferPrintDocument), with every answer shown. It is always drawn and printed as a key.
''' </summary>
Public Class SolutionDocument
    Inherits PagedDocument

    Public ReadOnly Property MyProperties As New SolutionProperties
    Friend Property SolutionItems As New DocumentItemCollection

    Public Sub New()
        ' Set once here, so every build and print of this document is treated as a key view.
        KeyView = True
    End Sub

    Protected Overrides ReadOnly Property PageSettings As MyPageSettings
        Get
            Return MyProperties.PageSettings
        End Get
    End Property

    Protected Overrides ReadOnly Property HeaderSettings As HeaderProperties
        Get
            Return MyProperties.MyHeaderProperties
        End Get
    End Property

    Protected Overrides ReadOnly Property FooterSettings As FooterProperties
        Get
            Return MyProperties.MyFooterProperties
        End Get
    End Property

    Protected Overrides Function NewPage(pageNumber As Integer, numberOfColumns As Integer, header As Header, footer As Footer) As SolutionPage
        ' Each page also gets the test's file name, the current test version as text, and the
        ' serial number.
        Return New SolutionPage(BoundsWidth, BoundsHeight, InnerPageDimensions, MyProperties, pageNumber, numberOfColumns, header, footer, TestFileName, CStr(CurrentTestVersion), SerialNumber)
    End Function

    ''' <summary>
    ''' Right-aligned visible marks take their room at the right of every column.
    ''' </summary>
    Protected Overrides Sub PrepareColumn(column As PageColumn)
        ' When marks are hidden or not right-aligned, the column's MarksPadding is left as it is.
        If MyProperties.SolutionLayout.MarksVisible AndAlso MyProperties.SolutionLayout.MarksAlignment = AlignmentEnumeration.Right Then
            column.MarksPadding = MyProperties.SolutionLayout.MarksPadding
        End If
    End Sub

    ''' <summary>
    ''' Takes the document's printer, paper and margins, and the page size from them.
    ''' </summary>
    Public Sub TransferPrintDocument(printDocument As Printing.PrintDocument)
        ' The printer settings are copied by Clone, so later changes made for the key do not alter
        ' the document's own print settings.
        MyPrintDocument.PrinterSettings = CType(printDocument.PrinterSettings.Clone, Printing.PrinterSettings)
        ' Mono's Clone gives the default printer with its own paper, so the printer and page are set again.
        MyPrintDocument.PrinterSettings.PrinterName = printDocument.PrinterSettings.PrinterName
        With printDocument.PrinterSettings.DefaultPageSettings
            MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize = .PaperSize
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape = .Landscape
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins = CType(.Margins.Clone, Printing.Margins)
        End With
        MyPrintDocument.DefaultPageSettings = CType(printDocument.DefaultPageSettings.Clone, Printing.PageSettings)
        ' The page dimensions are recomputed from the new settings. BuildView reads
        ' InnerPageDimensions, so this must run before it.
        UpdatePageDimensions()
    End Sub

    ''' <summary>
    ''' Builds the answer-key items from DataItems and lays them out on pages. Item types that are
    ''' not used on the answer key are left out. A thumbnail covers only the first 21 items.
    ''' </summary>
    Public Sub BuildView(startEndProgress As Boolean, isThumbnail As Boolean)
        If startEndProgress Then RadFormWorkspace.ProgressStart("Please wait while the answer key pages are formatted.")
        ' The previous build's items are disposed before being replaced, since they hold pictures
        ' and labels.
        SolutionItems.Dispose()
        SolutionItems = New DocumentItemCollection
        DataItems.ResetIndexing()
        Dim columnHeight As Decimal = StartLayout()
        Dim layout As DocumentLayoutProperties = MyProperties.SolutionLayout
        ' The layout setting is one less than the column count: a setting of 0 gives 1 column.
        NumberOfColumns = layout.Columns + 1

        'the widest question number, the widest marks and the most choices set shared widths
        Dim highestNumber, number, maxChoices, multipleChoiceCount As Integer
        ' The width is reset because the loop below only ever grows it with Math.Max; otherwise a
        ' previous build's width would carry over.
        layout.MarksMaxWidth = 0
        For Each item As TestItem In DataItems
            ' Inactive questions still count toward the widest number. Numbers that do not parse
            ' as integers are skipped, and if none parse, highestNumber stays 0 and "0." is
            ' measured.
            If item.IsQuestion AndAlso Integer.TryParse(item.QuestionNumber, number) AndAlso number > highestNumber Then highestNumber = number
            If item.IsQuestion AndAlso item.IsActive Then layout.MarksMaxWidth = Math.Max(layout.MarksMaxWidth, StringUtilities.GetNonBufferedStringWidth(CStr(item.MarksValue), layout.MarksFont))
            If item.IsActive AndAlso TypeOf item Is ItemMultipleChoice Then maxChoices = Math.Max(maxChoices, CType(item, ItemMultipleChoice).Choices.Count)
        Next
        ' Worked example: widest marks text 10, and scaled values of 2 for the gap and 5 for
        ' MarksIndent. Then MarksMaxWidth becomes 12, MarksPadding 17, and MarksLineWidth 12.
        layout.MarksMaxWidth += ScalingUtilities.ScaleDrawingValue(2)
        layout.MarksPadding = layout.MarksMaxWidth + ScalingUtilities.ScaleDrawingValue(layout.MarksIndent)
        layout.MarksLineWidth = layout.MarksMaxWidth
        Dim numberWidth As Decimal = StringUtilities.GetNonBufferedStringWidth(highestNumber & ".", layout.QuestionNumberingFont)
        Dim letters() As Char = StringUtilities.GetMCLetteringArray(MyProperties.MyQuestionItems.MCLettering)
        Dim ellipseDiameter As Decimal = StringUtilities.GetEllipseDiameter(layout.BubbleSize, layout.BubbleLabelFont, layout.LabelsInBubbles)
        ' This width applies to items until a page break with its own column count changes it.
        Dim columnWidth As Decimal = ColumnWidthFor(NumberOfColumns)

        Dim counter As Integer
        For Each dataItem As TestItem In DataItems
            ' counter counts every data item, including inactive and skipped ones. A thumbnail
            ' therefore stops after the 21st data item, not after 21 placed items.
            counter += 1
            If isThumbnail AndAlso counter > 21 Then Exit For
            If Not dataItem.IsActive Then Continue For
            Dim solutionItem As DocumentItem
            ' The comparison is case-insensitive, and both spellings of each table type are
            ' accepted.
            Select Case dataItem.MyInternalName.ToUpperInvariant
                Case "FILL-IN-THE-BLANKS"
                    solutionItem = New SolutionFillBlank(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "MULTIPLE CHOICE"
                    ' Only multiple-choice items that are built are counted. Each one receives
                    ' whether it is the 2nd, 4th, 6th and so on of them.
                    multipleChoiceCount += 1
                    solutionItem = New SolutionMultipleChoice(dataItem, MyProperties, columnWidth, columnHeight, numberWidth, maxChoices, Utilities.IsEvenNumber(multipleChoiceCount), letters, ellipseDiameter)
                Case "TRUE FALSE"
                    solutionItem = New SolutionTrueFalse(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "STATEMENTS"
                    solutionItem = New SolutionStatements(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "CHECKLIST"
                    solutionItem = New SolutionChecklist(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "SHORT ANSWER"
                    solutionItem = New SolutionShortAnswer(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "LONG ANSWER"
                    solutionItem = New SolutionLongAnswer(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "DIAGRAM"
                    solutionItem = New SolutionDiagram(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "LIST"
                    solutionItem = New SolutionList(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "LIST WITH PROMPTS"
                    solutionItem = New SolutionListWithPrompts(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "MULTI-PART"
                    solutionItem = New SolutionMultiPart(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "ORDER"
                    solutionItem = New SolutionOrder(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "MATCHING"
                    solutionItem = New SolutionMatching(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "TABLE (QUESTION)", "TABLE QUESTION"
                    solutionItem = New SolutionTableQuestion(dataItem, MyProperties, columnWidth, columnHeight, numberWidth)
                Case "TABLE (DESIGN)", "TABLE DESIGN"
                    solutionItem = New SolutionTableDesign(dataItem, MyProperties, columnWidth, columnHeight)
                Case "INSTRUCTIONS"
                    solutionItem = New SolutionInstructions(dataItem, MyProperties, columnWidth, columnHeight)
                Case "TEXT BLOCK"
                    solutionItem = New SolutionTextBlock(dataItem, MyProperties, columnWidth, columnHeight)
                Case "TEXT BLOCK WITH BORDER"
                    solutionItem = New SolutionTextBlockBorder(dataItem, MyProperties, columnWidth, columnHeight)
                Case "PICTURE"
                    solutionItem = New SolutionPicture(dataItem, MyProperties, columnWidth, columnHeight)
                Case "VERTICAL SPACING"
                    solutionItem = New DocumentSpacing(dataItem)
                Case "PAGE BREAK"
                    solutionItem = New SolutionPageBreak(dataItem)
                    ' A page break with a column count sets the width for every later item. A
                    ' count of 0 keeps the current width.
                    If solutionItem.Columns > 0 Then columnWidth = ColumnWidthFor(solutionItem.Columns)
                Case Else 'section titles and dividers are for the test document and answer sheet only
                    Continue For
            End Select
            ' These are copied after construction. PageLayout may later clear KeepTogether on an
            ' item that is too tall.
            solutionItem.KeepTogether = dataItem.KeepTogether
            solutionItem.QuestionNumber = dataItem.QuestionNumber
            solutionItem.ItemIndex = dataItem.ItemIndex
            SolutionItems.Add(solutionItem)
        Next
        ' Layout runs only once every item is built and measured. The item spacing is scaled here,
        ' while the divider flag is passed as it stands.
        PageLayout(SolutionItems, AddressOf AcquireNewColumn, AddressOf GetPreviousColumn, ScalingUtilities.ScaleDrawingValue(layout.ItemSpacing), MyProperties.MyDesignItems.DividerItemSpacing)
        ' The total-page tags are updated after layout, when the number of pages is known.
        UpdateHeaderFooterTitleGroupTotalPageTags()
        If startEndProgress Then RadFormWorkspace.ProgressClose()
    End Sub

    ''' <summary>
    ''' As in Document: one column takes the work width less 4, more columns half of it less 12.
    ''' </summary>
    Private Function ColumnWidthFor(columns As Integer) As Decimal
        ' Worked example: an inner width of 500 with no page border gives one column 500 - s(4)
        ' and two columns 250 - s(12), where s is ScaleDrawingValue. Any count other than 1 uses
        ' half the width.
        Dim width As Decimal = InnerPageDimensions.Width
        ' With a page border, the border's left and right padding and its line on both sides are
        ' taken off the width first.
        If MyProperties.SolutionLayout.PageBorderVisibility <> PageBorderEnumeration.None Then
            With MyProperties.SolutionLayout
                width -= ScalingUtilities.ScaleDrawingValue(.PageBorderPadding.PaddingLeft + .PageBorderPadding.PaddingRight) + 2 * ScalingUtilities.ScaleDrawingValue(.PageBorderLineWidth)
            End With
        End If
        If columns = 1 Then Return width - ScalingUtilities.ScaleDrawingValue(4)
        Return width / 2 - ScalingUtilities.ScaleDrawingValue(12)
    End Function

    ''' <summary>
    ''' The layout rules of Document.PageLayout: a kept-together item needs its whole height in the
    ''' column, another item only its first line, and an item taller than a whole column may split;
    ''' item spacing follows every item but page breaks and vertical spacing (dividers by their
    ''' setting).
    ''' </summary>
    Friend Shared Sub PageLayout(items As DocumentItemCollection, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn,
                                 itemSpacing As Decimal, dividerItemSpacing As Boolean)
        Dim column As PageColumn = newColumnDelegate.Invoke(False, 0)
        For Each item As DocumentItem In items
            ' Non-text items cannot split, so they need their whole height in the column.
            If item.IsNonTextItem Then
                If item.Height > column.SpaceRemaining Then column = DocumentItem.GetNewColumn(column, newColumnDelegate, False)
            Else
                ' An item taller than a whole column could never fit whole, so it is allowed to
                ' split. This change stays on the item.
                If item.Height > column.InnerHeight Then item.KeepTogether = False
                ' Worked example: an item 300 high with a first line of 20 and 100 left in the
                ' column. If kept together, it moves to a new column; otherwise it starts here.
                If If(item.KeepTogether, item.Height, item.GetFirstLineHeight) > column.SpaceRemaining Then column = DocumentItem.GetNewColumn(column, newColumnDelegate, False)
            End If
            item.StartingPageIndex = column.PageIndex
            ' SubIndent is cleared so that one item's sub-indent does not shift the next.
            column.SubIndent = 0
            ' The top is recorded before placement so the column can be advanced at least by the
            ' marks and numbering height.
            Dim top As Decimal = column.CurrentYPosition
            column = item.SetLocation(column, newColumnDelegate, previousColumnDelegate)
            item.EndingPageIndex = column.PageIndex
            If item.MarksNumberingHeight > item.Height Then column.CurrentYPosition = top + item.MarksNumberingHeight
            ' MyType is compared in lower case against the types the items set.
            Select Case item.MyType.ToLower
                Case "divider"
                    ' A divider with local settings follows its own UseItemSpacing; other dividers
                    ' follow the document's dividerItemSpacing.
                    If If(item.UseLocalSettings, item.UseItemSpacing, dividerItemSpacing) Then column.CurrentYPosition += itemSpacing
                ' No item spacing is added after page breaks or vertical spacing.
                Case "page break", "vertical spacing"
                Case Else
                    column.CurrentYPosition += itemSpacing
            End Select
        Next
    End Sub

    Friend Function WriteProperties(writer As XmlWriter, extended As Boolean) As XmlWriter
        ' The page settings are prepared before the properties are written, so what is saved
        ' matches the current print setup.
        PreparePageSettingsForSave()
        Return MyProperties.WriteProperties(writer, extended)
    End Function

    ''' <summary>
    ''' Reads the SolutionOptions node when there is one. Always returns True.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator, extended As Boolean) As Boolean
        Dim optionsNodes As XPathNodeIterator = iterator.Current.SelectChildren("SolutionOptions", "http://www.zallalor.com")
        ' Only the first SolutionOptions child is read. Without one, the properties keep their
        ' current values.
        If optionsNodes.MoveNext() Then MyProperties.ReadProperties(optionsNodes, extended)
        Return True
    End Function

    ''' <summary>
    ''' Prints the answer key in copies.
    ''' </summary>
    Public Sub PrintSolutions(copies As Int16)
        PrintPages(copies, True)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            ' The items and properties are disposed before the base class is.
            SolutionItems.Dispose()
            MyProperties.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
