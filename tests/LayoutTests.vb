''' <summary>
''' The printed test, the answer sheet and the answer key built from the same few items. The layout
''' shares the program's settings and measuring boxes, so these tests run alone.
''' </summary>
<Xunit.CollectionDefinition("Layout", DisableParallelization:=True)>
Public Class LayoutCollection
End Class

''' <summary>
''' Each test builds its items fresh from the helpers below, lays them out with BuildView on a
''' Document, AnswerSheetDocument or SolutionDocument, and then inspects pages, columns, particles
''' and labels to check where the layout put things.
''' </summary>
<Xunit.Collection("Layout")>
Public Class LayoutTests

#Region " Helpers "

    ''' <summary>
    ''' The correct argument is a zero-based index into choices, and only that choice gets
    ''' SelectedKey, so MultipleChoice(1, 2, "red", "green", "blue") keys "blue". An index outside
    ''' the list leaves every choice unkeyed. Every item made here is worth one mark.
    ''' </summary>
    Private Shared Function MultipleChoice(number As Integer, correct As Integer, ParamArray choices() As String) As ItemMultipleChoice
        Dim item As New ItemMultipleChoice With {.TextString1 = "Question " & number, .QuestionNumber = CStr(number), .MarksValue = 1}
        For i As Integer = 0 To choices.Length - 1
            item.Choices.Add(New ChoiceItem With {.TextString = choices(i), .SelectedKey = (i = correct)})
        Next
        Return item
    End Function

    ''' <summary>
    ''' Sets the first two entries of the item's Choices list, which therefore must already exist.
    ''' The first entry is keyed when isTrue and the second otherwise, so TrueFalse(2, False) keys
    ''' the second choice.
    ''' </summary>
    Private Shared Function TrueFalse(number As Integer, isTrue As Boolean) As ItemTrueFalse
        Dim item As New ItemTrueFalse With {.TextString1 = "Statement " & number, .QuestionNumber = CStr(number)}
        item.Choices(0).SelectedKey = isTrue
        item.Choices(1).SelectedKey = Not isTrue
        Return item
    End Function

    ''' <summary>
    ''' The extraLines argument grows the item in whole answer lines, which the page-break test uses
    ''' to measure and size items. The keepTogether argument is passed straight through to the item.
    ''' </summary>
    Private Shared Function ShortAnswer(number As Integer, extraLines As Integer, keepTogether As Boolean) As ItemShortAnswer
        Return New ItemShortAnswer With {.TextString1 = "Explain " & number, .TextString2 = "Answer " & number, .QuestionNumber = CStr(number),
                                         .ExtraLines = extraLines, .KeepTogether = keepTogether}
    End Function

    ''' <summary>Instructions, two multiple-choice questions, a true/false and a short answer.</summary>
    Private Shared Function MixedItems() As TestItemCollection
        ' Five items, but the instructions are not a question, so the layouts number four
        ' questions "1." to "4.". The keys are the third choice for question 1, the second choice
        ' (false) for question 2 and the first choice for question 3.
        Return New TestItemCollection From {New ItemInstructions With {.TextString1 = "Answer every question."},
            MultipleChoice(1, 2, "red", "green", "blue"), TrueFalse(2, False), MultipleChoice(3, 0, "one", "two"), ShortAnswer(4, 2, True)}
    End Function

    ''' <summary>
    ''' The column count is set before the items are assigned and BuildView runs, so the layout is
    ''' built with it. The built Document is returned undisposed, and callers hold it in Using
    ''' blocks.
    ''' </summary>
    Private Shared Function BuildDocument(items As TestItemCollection, Optional columns As DocumentColumnEnumeration = DocumentColumnEnumeration.One) As Document
        Dim result As New Document
        result.MyProperties.DocumentLayout.Columns = columns
        result.DataItems = items
        result.BuildView(False, False)
        Return result
    End Function

    ''' <summary>The page, column and top of a particle: its place in reading order.</summary>
    Private Shared Function Place(pages As IEnumerable(Of SolutionPage), particle As MyLabel) As Tuple(Of Integer, Integer, Decimal)
        ' Scans every page and then every column for the particle and returns its page index,
        ' column index and top. Returns Nothing when no column holds it, which the reading-order
        ' test checks before comparing places.
        For Each page As SolutionPage In pages
            For Each column As PageColumn In page.Columns
                If column.Particles.Contains(particle) Then Return Tuple.Create(page.Index, column.Index, particle.Top)
            Next
        Next
        Return Nothing
    End Function

#End Region

    <Fact>
    Public Sub DocumentNumbersItsQuestionsInReadingOrderOnTwoColumnPages()
        ' All five items fit on a single two-column page.
        Using document As Document = BuildDocument(MixedItems(), DocumentColumnEnumeration.Two)
            Assert.Equal(1, document.Pages.Count)
            Assert.Equal(2, document.Pages(0).Columns.Count)
            Assert.Equal(5, document.DocumentItems.Count)
            Dim questions = document.DocumentItems.Where(Function(item) item.IsQuestion).ToList
            Assert.Equal({"1.", "2.", "3.", "4."}, questions.Select(Function(item) item.NumberLabel.Text).ToArray)
            Dim places = questions.Select(Function(item) Place(document.Pages, item.NumberLabel)).ToList
            Assert.All(places, Sub(p) Assert.NotNull(p))
            ' Sorting the places by page, then column, then top must leave the list in question
            ' order. For example, if question 2 sat in column 1 and question 3 in column 0, the
            ' sort would put question 3 first and the lists would differ.
            Assert.Equal(places.OrderBy(Function(p) p.Item1).ThenBy(Function(p) p.Item2).ThenBy(Function(p) p.Item3).ToList, places)
        End Using
    End Sub

    <Fact>
    Public Sub QuestionMixingFontsOnALineIsLaidOutAsTallAsItsLargestWord()
        ' In RTF, \fs counts half-points. This question sets "Big" at 24 points and the rest at
        ' 12, while the first item uses plain text throughout, so the mixed line must make its
        ' item taller.
        Dim mixed As ItemMultipleChoice = MultipleChoice(2, 0, "red", "green")
        mixed.TextString1 = "Big and small"
        mixed.TextRtf1 = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}\pard\f0\fs48\b Big\fs24\b0  and small\par}"
        Using document As Document = BuildDocument(New TestItemCollection From {MultipleChoice(1, 0, "red", "green"), mixed})
            Assert.True(document.DocumentItems(1).Height > document.DocumentItems(0).Height)
        End Using
    End Sub

    <Fact>
    Public Sub QuestionOfThreeParagraphsIsLaidOutWithALineForEach()
        Dim item As ItemTrueFalse = TrueFalse(1, True)
        ' Each \par ends a paragraph, so the question should lay out as three rich text lines.
        item.TextString1 = "Alpha line one" & vbLf & "Bravo line two" & vbLf & "Charlie line three"
        item.TextRtf1 = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}\pard\f0\fs24 Alpha line one\par Bravo line two\par Charlie line three\par}"
        Using document As Document = BuildDocument(New TestItemCollection From {item})
            Dim lines = document.DocumentItems(0).RichLabels("question").RichTextLines.Cast(Of MyRichTextLine)
            ' A line's text may keep the line feed that ended its paragraph, so it is trimmed
            ' before comparing.
            Assert.Equal({"Alpha line one", "Bravo line two", "Charlie line three"}, lines.Select(Function(line) line.Text.TrimEnd(ChrW(10))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub CharactersOfALineWithABoldWordAreDrawnLeftToRight()
        'each word in its own colour, the third one bold: the inks of the words must follow one another
        Dim colours() As Color = {Color.Red, Color.Lime, Color.Blue, Color.Magenta, Color.Cyan}
        ' In the colour table, the ";" right after \colortbl is entry 0. Entries 1 to 5 follow the
        ' colours array, so \cfk paints a word in colours(k - 1).
        Dim item As ItemTrueFalse = TrueFalse(1, True)
        item.TextString1 = "Find the area of this"
        item.TextRtf1 = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}{\colortbl ;" & String.Join("", colours.Select(Function(c) $"\red{c.R}\green{c.G}\blue{c.B};")) &
            "}\pard\f0\fs48\cf1 Find \cf2 the \cf3\b area\b0  \cf4 of \cf5 this\par}"
        ' The bitmap is 1600 pixels wide, leaving room for the whole 24-point line. The Graphics
        ' object draws onto it and is disposed with it.
        Using document As Document = BuildDocument(New TestItemCollection From {item}), picture As New Bitmap(1600, 100), drawing As Graphics = Graphics.FromImage(picture)
            Dim line As MyRichTextLine = document.DocumentItems(0).RichLabels("question").RichTextLines(0)
            drawing.Clear(Color.White)
            ' NoClip lets glyph parts outside the layout rectangle be drawn, so every word's ink
            ' reaches the bitmap.
            line.Draw(drawing, 1D, 0, CInt(line.Top) - 20, New StringFormat With {.FormatFlags = StringFormatFlags.NoClip}, False, False)
            ' Each firstX entry starts at Integer.MaxValue so that Math.Min keeps the first hit.
            ' Because x runs left to right in the outer loop, lastX ends at the rightmost column
            ' where each colour appears.
            Dim firstX() As Integer = Enumerable.Repeat(Integer.MaxValue, 5).ToArray, lastX(4) As Integer
            For x As Integer = 0 To picture.Width - 1
                For y As Integer = 0 To picture.Height - 1
                    Dim pixel As Color = picture.GetPixel(x, y)
                    ' A pixel belongs to a word only when its summed RGB distance from that word's
                    ' colour is under 60. White, at distance 510 from red, and blended edge pixels
                    ' match no entry, so FindIndex gives -1.
                    Dim word As Integer = Array.FindIndex(colours, Function(c) Math.Abs(CInt(pixel.R) - c.R) + Math.Abs(CInt(pixel.G) - c.G) + Math.Abs(CInt(pixel.B) - c.B) < 60)
                    If word >= 0 Then
                        firstX(word) = Math.Min(firstX(word), x)
                        lastX(word) = x
                    End If
                Next
            Next
            ' Each word's last inked column must lie left of the next word's first. If the bold
            ' "area" were drawn shifted, its ink would overlap a neighbour and the check would
            ' fail.
            For word As Integer = 0 To 3
                Assert.True(lastX(word) < firstX(word + 1), $"word {word + 1} ends at {lastX(word)}, word {word + 2} starts at {firstX(word + 1)}")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub KeptTogetherItemMovesToTheNextPageAndLongItemSplits()
        'measure one extra answer line, then size two kept-together items at 60% of a column each
        Dim perLine, baseHeight, columnHeight As Decimal
        ' The first item has no extra lines and the second has ten, so their height difference
        ' divided by 10 is the height of one answer line.
        Using document As Document = BuildDocument(New TestItemCollection From {ShortAnswer(1, 0, True), ShortAnswer(2, 10, True)})
            baseHeight = document.DocumentItems(0).Height
            perLine = (document.DocumentItems(1).Height - baseHeight) / 10
            columnHeight = document.Pages(0).Columns(0).InnerHeight
        End Using
        ' Enough lines to make each item at least 60% of a column, so two cannot share one. For
        ' instance, a column of 900, a base of 60 and 20 per line give ceiling((540 - 60) / 20) =
        ' 24 lines.
        Dim lines As Integer = CInt(Math.Ceiling((columnHeight * 0.6D - baseHeight) / perLine))
        Using document As Document = BuildDocument(New TestItemCollection From {ShortAnswer(1, lines, True), ShortAnswer(2, lines, True)})
            ' With one column per page, the second item cannot fit under the first and goes to a
            ' second page.
            Assert.Equal(2, document.Pages.Count)
            Assert.Equal(0, document.DocumentItems(0).StartingPageIndex)
            Assert.Equal(1, document.DocumentItems(1).StartingPageIndex)
            ' The second item starts and ends on page index 1, so it moved whole rather than
            ' splitting.
            Assert.Equal(1, document.DocumentItems(1).EndingPageIndex)
        End Using
        'an item taller than a whole column runs on into the next one even when kept together
        Using document As Document = BuildDocument(New TestItemCollection From {ShortAnswer(1, lines * 3, True)})
            ' Three times the line count is roughly 1.8 column heights of answer lines, more than
            ' one column holds, so the item must split.
            Assert.True(document.DocumentItems(0).EndingPageIndex > document.DocumentItems(0).StartingPageIndex)
            ' The last page holds the end of the item, so no empty page follows it.
            Assert.Equal(document.DocumentItems(0).EndingPageIndex + 1, document.Pages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ItemThatFillsTheRestOfAColumnStaysInIt()
        'a second spacing as tall as what the first one leaves of the column fits under it
        Dim columnHeight As Decimal
        ' A default spacing is enough to read the column's inner height.
        Using document As Document = BuildDocument(New TestItemCollection From {New ItemSpacing})
            columnHeight = document.Pages(0).Columns(0).InnerHeight
        End Using
        ' Flooring the height keeps 100 plus the remainder at or under the column height. The
        ' second spacing therefore fits exactly, and a layout that moved it on would fail the
        ' check below.
        Using document As Document = BuildDocument(New TestItemCollection From {New ItemSpacing With {.Height = 100}, New ItemSpacing With {.Height = CInt(Math.Floor(columnHeight)) - 100}})
            Assert.Equal(0, document.DocumentItems(1).StartingPageIndex)
        End Using
    End Sub

    <Fact>
    Public Sub FirstPageBorderTurnedOnNarrowsTheFirstPageWhenBuiltAgain()
        ' One Document is built three times, so each BuildView must pick up the changed border
        ' setting.
        Using document As Document = BuildDocument(New TestItemCollection From {ShortAnswer(1, 0, False)})
            document.MyProperties.DocumentLayout.PageBorderVisibility = PageBorderEnumeration.AllPages
            document.BuildView(False, False)
            Dim borderedWidth As Decimal = document.DocumentItems(0).InnerColumnWidth
            ' The only item is on the first page, so first-page borders must narrow it exactly as
            ' borders on all pages did.
            document.MyProperties.DocumentLayout.PageBorderVisibility = PageBorderEnumeration.FirstPage
            document.BuildView(False, False)
            Assert.Equal(borderedWidth, document.DocumentItems(0).InnerColumnWidth)
        End Using
    End Sub

    <Fact>
    Public Sub TitleGroupFillsItsTagsInTheTitleAndInstructions()
        Using properties As New TitleGroupProperties With {.TitleText = "Quiz <f>", .InstructionsText = "Worth <m> marks", .TotalMarks = "10"}, group As New TitleGroup
            ' The title text's <f> is filled from the file name argument and the instructions' <m>
            ' from TotalMarks.
            group.Build(0, 0, 600, properties, "quiz.tst", "A", "1")
            ' The labels are private, so they are read through reflection. The title and
            ' instructions are expected at positions 6 and 7 of the collection.
            Dim labels = CType(GetType(TitleGroup).GetField("m_labels", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(group), LabelCollection)
            Assert.Equal({"Quiz quiz.tst", "Worth 10 marks"}, {labels(6).Text, labels(7).Text})
        End Using
    End Sub

    <Fact>
    Public Sub AnswerSheetPlacesTheAnswerTextBesideItsPicture()
        Dim shortAnswerItem As ItemShortAnswer = ShortAnswer(1, 0, True)
        shortAnswerItem.AnswerPictureImage = New Bitmap(40, 40)
        ' One picture goes left of its answer text and the other right of it, covering both
        ' placements.
        shortAnswerItem.AnswerPictureAlignment = "Left of Text"
        Dim longAnswerItem As New ItemLongAnswer With {.TextString1 = "Describe 2", .TextString2 = "Answer 2", .QuestionNumber = "2",
                                                       .AnswerPictureImage = New Bitmap(40, 40), .AnswerPictureAlignment = "Right of Text"}
        Using answerSheet As New AnswerSheetDocument
            answerSheet.DataItems = New TestItemCollection From {shortAnswerItem, longAnswerItem}
            answerSheet.BuildView()
            ' Collects every particle of every column on every page, so the check below finds each
            ' answer line wherever it was placed.
            Dim placed = answerSheet.Pages.SelectMany(Function(page) page.Columns.Cast(Of PageColumn)).SelectMany(Function(column) column.Particles.Cast(Of Object)).ToList
            ' Each item's first answer line must appear among the placed particles, one result per
            ' item.
            Assert.Equal({True, True}, answerSheet.AnswerSheetItems.Select(Function(item) placed.Contains(item.RichAnswerLabel.RichTextLines(0))).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub AnswerSheetItemOfSeveralRowsIsAsTallAsTheRoomItTakes()
        'twenty-six choices make rows of bubbles: the next item starts one item spacing below this one's height
        Dim letters() As String = "abcdefghijklmnopqrstuvwxyz".Select(Function(c) CStr(c)).ToArray
        Using answerSheet As New AnswerSheetDocument
            ' Twenty-six choices make several rows of bubbles for each item.
            answerSheet.DataItems = New TestItemCollection From {MultipleChoice(1, 0, letters), MultipleChoice(2, 0, letters)}
            answerSheet.BuildView()
            Dim items = answerSheet.AnswerSheetItems
            ' The step between the two number labels must equal the first item's full height plus
            ' the layout's item spacing, so every row of bubbles is counted in that height.
            Assert.Equal(items(1).NumberLabel.Top - items(0).NumberLabel.Top, items(0).Height + answerSheet.Properties.AnswerSheetLayout.ItemSpacing)
        End Using
    End Sub

    <Fact>
    Public Sub AnswerSheetHasOneRowPerQuestionNumberedAsTheDocument()
        Dim items As TestItemCollection = MixedItems()
        Using document As Document = BuildDocument(items), answerSheet As New AnswerSheetDocument
            ' The document's settings are copied before building, so the answer sheet numbers
            ' questions the same way.
            answerSheet.Properties.UpdateFromDocument(document.MyProperties)
            answerSheet.DataItems = items
            answerSheet.BuildView()
            Dim documentNumbers = document.DocumentItems.Where(Function(item) item.IsQuestion).Select(Function(item) item.NumberLabel.Text).ToArray
            ' Only question items are compared, because the answer sheet has no row for the
            ' instructions.
            Assert.Equal(documentNumbers, answerSheet.AnswerSheetItems.Select(Function(item) item.NumberLabel.Text).ToArray)
            Assert.True(answerSheet.Pages.Count >= 1)
        End Using
    End Sub

    <Fact>
    Public Sub SolutionFillsTheBubbleOfEachCorrectAnswer()
        Dim items As TestItemCollection = MixedItems()
        Using document As Document = BuildDocument(items), solution As New SolutionDocument
            ' The solution takes the document's print document and properties before its items and
            ' build, so it lays out with the same page setup.
            solution.TransferPrintDocument(document.MyPrintDocument)
            solution.MyProperties.TransferDocumentProperties(document.MyProperties)
            solution.DataItems = items
            solution.BuildView(False, False)
            Assert.True(solution.KeyView)
            ' Questions without bubble elements, such as short answer 4, are dropped, leaving
            ' three. The cast treats every remaining element, the true/false one included, as a
            ' multiple-choice element.
            Dim filled = solution.SolutionItems.Where(Function(item) item.IsQuestion AndAlso item.Elements.Count > 0).
                Select(Function(item) item.Elements.Cast(Of SolutionMultipleChoiceElement).Select(Function(element) element.Ellipse.Filled).ToArray).ToList
            'question 1: the third choice, question 2 (true/false): false, question 3: the first choice
            Assert.Equal(3, filled.Count)
            Assert.Equal({False, False, True}, filled(0))
            Assert.Equal({False, True}, filled(1))
            Assert.Equal({True, False}, filled(2))
        End Using
    End Sub

    <Fact>
    Public Sub SolutionFillsTheFirstBubbleOfATrueStatementAndTheSecondOfAFalseOne()
        Dim statements As New ItemStatements With {.TextString1 = "Which are prime?", .QuestionNumber = "1"}
        ' IsFalse is the second value: "Two" is a true statement and "Four" a false one.
        For Each statement As Tuple(Of String, Boolean) In {Tuple.Create("Two", False), Tuple.Create("Four", True)}
            statements.StatementItems.Add(New StatementItem With {.TextString = statement.Item1, .IsFalse = statement.Item2})
        Next
        Dim items As New TestItemCollection From {statements}
        Using document As Document = BuildDocument(items), solution As New SolutionDocument
            solution.TransferPrintDocument(document.MyPrintDocument)
            solution.MyProperties.TransferDocumentProperties(document.MyProperties)
            solution.DataItems = items
            solution.BuildView(False, False)
            ' Each statement gives a pair of fills for its two bubbles, true first and false
            ' second.
            Dim bubbles = solution.SolutionItems(0).Elements.OfType(Of SolutionStatementElement).Select(Function(element) {element.Ellipse1.Filled, element.Ellipse2.Filled}).ToList
            Assert.Equal({({True, False}), ({False, True})}, bubbles)
        End Using
    End Sub

    <Fact>
    Public Sub SolutionFillsEachBlankWithItsWordInTheKeyColor()
        Dim blank As New ItemFillBlank With {.TextString1 = "The sun [1]_____ in the east.", .QuestionNumber = "1"}
        ' The RichTextBox turns plain text into RTF for the question and for the word.
        Using box As New RichTextBox
            box.Text = blank.TextString1
            blank.TextRtf1 = box.Rtf
            box.Text = "rises"
            blank.Words.Add(New WordItem With {.WordText = "rises", .WordRtf = box.Rtf})
        End Using
        Dim items As New TestItemCollection From {blank}
        Using document As Document = BuildDocument(items), solution As New SolutionDocument, box As New RichTextBox
            solution.TransferPrintDocument(document.MyPrintDocument)
            solution.MyProperties.TransferDocumentProperties(document.MyProperties)
            solution.DataItems = items
            solution.BuildView(False, False)
            Dim line As MyRichTextLine = solution.SolutionItems(0).RichLabels("question").RichTextLines(0)
            ' The solution replaces the underscores after the "[1]" marker with the word.
            Assert.Equal("The sun [1]rises in the east.", line.Text)
            box.Rtf = line.Rtf
            ' "The sun [1]" is 11 characters long, so characters 11 to 15 are "rises" and must be
            ' in the key colour.
            box.Select(11, 5)
            Assert.Equal(solution.MyProperties.SolutionLayout.KeyTextColor.ToArgb, box.SelectionColor.ToArgb)
            ' Characters 4 to 6 are "sun", question text that must keep a colour other than the
            ' key colour.
            box.Select(4, 3)
            Assert.NotEqual(solution.MyProperties.SolutionLayout.KeyTextColor.ToArgb, box.SelectionColor.ToArgb)
        End Using
    End Sub

End Class
