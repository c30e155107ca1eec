Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The answer sheet: one answer entry per question of the test (bubbles, blanks and answer lines
''' numbered as the test numbers its questions) laid out on pages of Columns + 1 columns. Drawn as
''' a key, the answers are filled in.
''' </summary>
Public Class AnswerSheetDocument
    Inherits PagedDocument

    ''' <summary>
    ''' Holds every answer sheet setting. The page, header and footer overrides below read from it,
    ''' and BuildView writes the worked-out marks widths back into its layout.
    ''' </summary>
    Public ReadOnly Property Properties As New AnswerSheetProperties
    ''' <summary>
    ''' BuildView disposes this collection and replaces it on every run, and Dispose releases it
    ''' too, so it owns the entries and their drawing parts.
    ''' </summary>
    Friend Property AnswerSheetItems As New AnswerSheetItemCollection

    ''' <summary>
    ''' The base paging code reaches the page, header and footer settings through these three
    ''' overrides, all taken from Properties, so the next layout picks up any change made there.
    ''' </summary>
    Protected Overrides ReadOnly Property PageSettings As MyPageSettings
        Get
            Return Properties.PageSettings
        End Get
    End Property

    Protected Overrides ReadOnly Property HeaderSettings As HeaderProperties
        Get
            Return Properties.MyHeaderProperties
        End Get
    End Property

    Protected Overrides ReadOnly Property FooterSettings As FooterProperties
        Get
            Return Properties.MyFooterProperties
        End Get
    End Property

    Protected Overrides Function NewPage(pageNumber As Integer, numberOfColumns As Integer, header As Header, footer As Footer) As SolutionPage
        ' Each page is given the test file name, the current test version as text and the serial
        ' number, besides its size, column count, header and footer.
        Return New DocumentPage(BoundsWidth, BoundsHeight, InnerPageDimensions, Properties, pageNumber, numberOfColumns, header, footer, TestFileName, CStr(CurrentTestVersion), SerialNumber)
    End Function

    ''' <summary>
    ''' Builds an answer entry for each active item that has one and lays them out: an entry that
    ''' is kept together needs its whole height in the column, another its first line; an entry
    ''' taller than a whole column may split.
    ''' </summary>
    Public Sub BuildView()
        ' The previous entries own labels, lines and pictures, so they are released before the
        ' collection is replaced.
        AnswerSheetItems.Dispose()
        AnswerSheetItems = New AnswerSheetItemCollection
        ' This runs before either loop, and entries later copy each item's ItemIndex.
        DataItems.ResetIndexing()
        StartLayout()
        Dim layout As AnswerSheetLayoutProperties = Properties.AnswerSheetLayout
        NumberOfColumns = layout.Columns + 1
        ' Each column gets an equal share of the inner width, less a gap of 4 scaled units for a
        ' single column or 20 for several. For example, an inner width of 700 over 2 columns gives
        ' 350 less the scaled 20.
        Dim columnWidth As Decimal = InnerPageDimensions.Width / NumberOfColumns - ScalingUtilities.ScaleDrawingValue(If(NumberOfColumns = 1, 4, 20))

        Dim highestNumber, number, maxChoices, multipleChoiceCount As Integer
        ' MarksMaxWidth stays on the layout between builds and grows by Math.Max below, so it must
        ' start again from zero.
        layout.MarksMaxWidth = 0
        For Each item As TestItem In DataItems
            ' Only question numbers that parse as integers count here, and inactive questions
            ' count too. The highest number then sets the numbering width that every entry shares.
            If item.IsQuestion AndAlso Integer.TryParse(item.QuestionNumber, number) AndAlso number > highestNumber Then highestNumber = number
            If item.IsQuestion AndAlso item.IsActive Then layout.MarksMaxWidth = Math.Max(layout.MarksMaxWidth, StringUtilities.GetNonBufferedStringWidth(CStr(item.MarksValue), layout.MarksFont))
            ' All multiple-choice entries receive the largest choice count found among the active
            ' ones, so their bubbles line up in the same columns.
            If item.IsActive AndAlso TypeOf item Is ItemMultipleChoice Then maxChoices = Math.Max(maxChoices, CType(item, ItemMultipleChoice).Choices.Count)
        Next
        ' Two scaled units of slack are added to the widest marks text. The padding then adds the
        ' scaled MarksIndent, so a widest width of 14 gives 16, plus the indent.
        layout.MarksMaxWidth += ScalingUtilities.ScaleDrawingValue(2)
        layout.MarksPadding = layout.MarksMaxWidth + ScalingUtilities.ScaleDrawingValue(layout.MarksIndent)
        layout.MarksLineWidth = layout.MarksMaxWidth
        ' The width is measured on the highest number with a period, for example "12.". If no
        ' question number parses, highestNumber stays 0 and "0." is measured.
        Dim numberWidth As Decimal = StringUtilities.GetNonBufferedStringWidth(highestNumber & ".", layout.QuestionNumberingFont)
        Dim letters() As Char = StringUtilities.GetMCLetteringArray(Properties.QuestionItems.MultipleChoice.Lettering)

        For Each dataItem As TestItem In DataItems
            ' Inactive items get no entry and take no space.
            If Not dataItem.IsActive Then Continue For
            Dim answerItem As AnswerSheetItem
            ' The entry type follows the item's internal name, upper-cased with the invariant
            ' culture so that casing does not matter. Any other name falls to Case Else and gets
            ' no entry.
            Select Case dataItem.MyInternalName.ToUpperInvariant
                Case "MULTIPLE CHOICE"
                    multipleChoiceCount += 1
                    ' Only multiple-choice entries advance this count, so the flag alternates
                    ' between them: the first is odd, the second even, and so on.
                    answerItem = New AnswerSheetMultipleChoice(dataItem, Properties, columnWidth, numberWidth, maxChoices, Utilities.IsEvenNumber(multipleChoiceCount), letters)
                Case "TRUE FALSE"
                    answerItem = New AnswerSheetTrueFalse(dataItem, Properties, columnWidth, numberWidth)
                Case "FILL-IN-THE-BLANKS"
                    answerItem = New AnswerSheetFillBlank(dataItem, Properties, columnWidth, numberWidth)
                Case "STATEMENTS"
                    answerItem = New AnswerSheetStatements(dataItem, Properties, columnWidth, numberWidth)
                Case "CHECKLIST"
                    answerItem = New AnswerSheetChecklist(dataItem, Properties, columnWidth, numberWidth)
                Case "SHORT ANSWER"
                    answerItem = New AnswerSheetShortAnswer(dataItem, Properties, columnWidth, numberWidth)
                Case "LONG ANSWER"
                    answerItem = New AnswerSheetLongAnswer(dataItem, Properties, columnWidth, numberWidth)
                ' Both spellings of the table name build the same entry.
                Case "TABLE (QUESTION)", "TABLE QUESTION"
                    answerItem = New AnswerSheetTableQuestion(dataItem, Properties, columnWidth, numberWidth)
                Case "LIST"
                    answerItem = New AnswerSheetList(dataItem, Properties, columnWidth, numberWidth)
                Case "LIST WITH PROMPTS"
                    answerItem = New AnswerSheetListWithPrompts(dataItem, Properties, columnWidth, numberWidth)
                Case "MULTI-PART"
                    answerItem = New AnswerSheetMultiPart(dataItem, Properties, columnWidth, numberWidth)
                Case "ORDER"
                    answerItem = New AnswerSheetOrder(dataItem, Properties, columnWidth, numberWidth)
                Case "MATCHING"
                    answerItem = New AnswerSheetMatching(dataItem, Properties, columnWidth, numberWidth)
                Case "SECTION TITLE"
                    ' A section title is built without the numbering width.
                    answerItem = New AnswerSheetSectionTitle(dataItem, Properties, columnWidth)
                Case Else
                    Continue For
            End Select
            answerItem.Index = dataItem.ItemIndex
            AnswerSheetItems.Add(answerItem)
        Next

        Dim itemSpacing As Decimal = ScalingUtilities.ScaleDrawingValue(layout.ItemSpacing)
        ' Entries that split across columns call back through this delegate, so every new column
        ' comes from the same AcquireNewColumn.
        Dim newColumnDelegate As New DelegateNewAnswerSheetColumn(AddressOf AcquireNewColumn)
        Dim column As PageColumn = AcquireNewColumn()
        For Each answerItem As AnswerSheetItem In AnswerSheetItems
            ' An entry taller than a whole empty column could never be kept together, so
            ' KeepTogether is cleared. KeepTogetherOverride keeps it set anyway.
            If answerItem.Height > column.InnerHeight AndAlso Not answerItem.KeepTogetherOverride Then answerItem.KeepTogether = False
            ' Only the space the entry needs to start here is checked. With 100 units left, an
            ' entry of height 150 that is kept together opens a new column. If it may split and
            ' its first line is 20, it starts here instead.
            If If(answerItem.KeepTogether, answerItem.Height, answerItem.GetFirstLineHeight) > column.SpaceRemaining Then column = AcquireNewColumn()
            ' SetLocation returns the column where the entry ended, which can be a later one when
            ' it split. Spacing is then added in that column.
            column = answerItem.SetLocation(column, newColumnDelegate)
            column.CurrentYPosition += itemSpacing
        Next
        ' The tags are updated only after every entry is placed, because only then is the page
        ' count known.
        UpdateHeaderFooterTitleGroupTotalPageTags()
    End Sub

    Friend Function WriteProperties(writer As XmlWriter, extended As Boolean) As XmlWriter
        ' Page settings are prepared before they are written with the rest of the properties.
        PreparePageSettingsForSave()
        Return Properties.WriteProperties(writer, extended)
    End Function

    ''' <summary>
    ''' Reads the AnswerSheetOptions node when there is one. Always returns True.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator, extended As Boolean) As Boolean
        ' Only the first AnswerSheetOptions child is read. When there is none, the current
        ' properties stay unchanged.
        Dim optionsNodes As XPathNodeIterator = iterator.Current.SelectChildren("AnswerSheetOptions", "http://www.zallalor.com")
        If optionsNodes.MoveNext() Then Properties.ReadProperties(optionsNodes, extended)
        Return True
    End Function

    Public Sub PrintWorksheets(copies As Int16)
        ' These two methods differ only in the flag passed to PrintPages: False here, True for the
        ' answer keys.
        PrintPages(copies, False)
    End Sub

    Public Sub PrintAnswerKeys(copies As Int16)
        PrintPages(copies, True)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Entries and properties are released only on an explicit Dispose, and the base class is
        ' disposed last.
        If disposing Then
            AnswerSheetItems.Dispose()
            Properties.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
