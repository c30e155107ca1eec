Imports System.Text
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Items written and read back through their own WriteProperties and ReadProperties, older-format
''' items read through the legacy readers, and a broken item refused.
''' </summary>
Public Class ItemsTests

    ''' <summary>
    ''' The namespace of the Test element. GetItemElement looks TestData up in it, and the
    ''' broken-item XML declares it as its default namespace.
    ''' </summary>
    Private Const TestNamespace As String = "http://www.zallalor.com"

    ''' <summary>
    ''' Each kind is written under the element name TestDoc dispatches on, and a new item of the same
    ''' type reading that element writes exactly the same XML again, so every field came back.
    ''' </summary>
    <Theory>
    <InlineData("MultipleChoice")> <InlineData("TrueFalse")> <InlineData("Statements")> <InlineData("Checklist")>
    <InlineData("Instructions")> <InlineData("TextBlock")> <InlineData("TextBlockBorder")> <InlineData("ShortAnswer")>
    <InlineData("List")> <InlineData("ListWithPrompts")> <InlineData("Order")> <InlineData("Matching")>
    <InlineData("MultiPart")> <InlineData("Picture")> <InlineData("Divider")> <InlineData("SectionTitle")>
    <InlineData("LongAnswer")> <InlineData("FillBlanks")> <InlineData("Diagram")> <InlineData("Table")>
    <InlineData("TableQuestion")> <InlineData("Spacing")> <InlineData("BeginGroup")> <InlineData("EndGroup")>
    <InlineData("PageBreak")> <InlineData("NumberingRestart")>
    Public Sub EveryKindReadsBackWhatItWrote(kind As String)
        ' The element name written must equal kind, since that is the name the item is dispatched
        ' on when read.
        Dim original As TestItem = MakeItem(kind)
        Dim xml As String = WriteItem(original)
        Dim element As XPathNodeIterator = GetItemElement(xml)
        Assert.Equal(kind, element.Current.LocalName)

        ' The copy is a fresh instance of the same runtime type made with its parameterless
        ' constructor. It starts from defaults and can only match if ReadProperties restores every
        ' field.
        Dim copy As TestItem = CType(Activator.CreateInstance(original.GetType()), TestItem)
        copy.ReadProperties(element)

        ' Comparing the whole indented XML as a string checks every written field, and the order
        ' they are written in, in one step.
        Assert.Equal(xml, WriteItem(copy))
        Assert.Equal(original.TextString1, copy.TextString1)
        Assert.Equal(original.MarksValue, copy.MarksValue)
        Assert.Equal(original.GetAllTextStrings(), copy.GetAllTextStrings())
    End Sub

    <Fact>
    Public Sub OlderFormatItemsReadThroughLegacyReaders()
        ' Older files keep each item as attributes: a spaced type name, Text, Marks, IsActive, and
        ' Choice elements with Text and Key.
        Dim fragment As String = "<TestData>" &
            "<Item Type=""Instructions"" Text=""Read every question."" IsActive=""false"" />" &
            "<Item Type=""Multiple Choice"" Text=""2 + 2 = ?"" Marks=""2"" IsActive=""true"">" &
            "<Choices><Choice Text=""3"" Key=""false"" /><Choice Text=""4"" Key=""true"" /></Choices></Item>" &
            "</TestData>"
        ' The font and colour passed to the legacy readers are needed to build RTF from the plain
        ' text. The assertion that TextRtf1 is not empty checks that this happened.
        Using legacyFont As New Font(FontFamily.GenericSansSerif, 10)
            Dim instructions As New ItemInstructions
            instructions.OpenLegacyV2(GetLegacyItem(fragment, 0), legacyFont, Color.Black)
            Assert.Equal("Read every question.", instructions.TextString1)
            Assert.NotEqual(String.Empty, instructions.TextRtf1)
            ' The IsActive attribute "false" has to be read, not left at its default.
            Assert.False(instructions.IsActive)

            Dim multipleChoice As New ItemMultipleChoice
            multipleChoice.OpenLegacyV2(GetLegacyItem(fragment, 1), legacyFont, Color.Black)
            Assert.Equal("2 + 2 = ?", multipleChoice.TextString1)
            Assert.Equal(2D, multipleChoice.MarksValue)
            Assert.Equal({"3", "4"}, multipleChoice.Choices.Select(Function(c) c.TextString).ToArray())
            ' Key="true" on the second Choice sets that choice's SelectedKey.
            Assert.True(multipleChoice.Choices(1).SelectedKey)
        End Using
    End Sub

    ''' <summary>
    ''' An oldest-format True/False item whose options are blank, positioned as TestDoc's V1 reader
    ''' positions it (on its TypeName attribute), loads with the default choices.
    ''' </summary>
    <Fact>
    Public Sub OldestTrueFalseWithBlankOptionsGetsDefaultChoices()
        ' The oldest format has a numeric Type, TypeName and CorrectOption. Option 0 carries the
        ' question body (see TextString1 below), while options 1 and 2 are blank.
        Dim v1 As XPathNodeIterator = GetLegacyItem("<TestData><Item Type=""2"" TypeName=""True False"" CorrectOption=""1""><Options>" &
            "<Option Id=""0"" Body=""Sky is blue?"" /><Option Id=""1"" Body="""" /><Option Id=""2"" Body="""" /></Options></Item></TestData>", 0)
        ' These two moves put Current on the second attribute, TypeName. Clone then hands the
        ' reader an iterator at that same position.
        v1.Current.MoveToFirstAttribute()
        v1.Current.MoveToNextAttribute()
        Using legacyFont As New Font(FontFamily.GenericSansSerif, 10)
            Dim trueFalse As New ItemTrueFalse
            trueFalse.OpenLegacyV1(v1.Clone(), legacyFont, Color.Black)
            Assert.Equal("Sky is blue?", trueFalse.TextString1)
            ' Even with blank options the item still holds exactly two choices.
            Assert.Equal(2, trueFalse.Choices.Count)
        End Using
    End Sub

    ''' <summary>
    ''' An older item whose active flag is neither True nor False throws; a current item with marks
    ''' that are no number keeps the marks it had.
    ''' </summary>
    <Fact>
    Public Sub BrokenItemIsRefused()
        Dim broken As XPathNodeIterator = GetLegacyItem("<TestData><Item Type=""Instructions"" Text=""x"" IsActive=""perhaps"" /></TestData>", 0)
        Using legacyFont As New Font(FontFamily.GenericSansSerif, 10)
            ' "perhaps" is neither True nor False, and the test requires a FormatException rather
            ' than a default.
            Assert.Throws(Of FormatException)(Sub()
                                                  Dim legacyItem As New ItemInstructions
                                                  legacyItem.OpenLegacyV2(broken, legacyFont, Color.Black)
                                              End Sub)
        End Using

        Dim item As New ItemSpacing
        ' MarksValue "lots" is no number, yet the Height that follows is still read, so one bad
        ' field does not stop the rest.
        item.ReadProperties(GetItemElement("<Test xmlns=""" & TestNamespace & """><TestData><Spacing><MarksValue>lots</MarksValue><Height>80</Height></Spacing></TestData></Test>"))
        ' A new ItemSpacing starts with MarksValue 1, and that value is kept.
        Assert.Equal(1D, item.MarksValue)
        Assert.Equal(80, item.Height)
    End Sub

    ''' <summary>
    ''' Replace All, run as the design view runs it after PreSearch, changes the matching cells of a
    ''' design table and a table question, and leaves a cell holding plain text only as it is.
    ''' </summary>
    <Fact>
    Public Sub TableReplaceAllReachesItsCellsAndKeepsTextOnlyCells()
        Dim design = CType(MakeItem("Table"), ItemTableDesign)
        ' A second cell with plain text and no Rtf, in column c2 of the same row.
        design.Cells.Add(New TableDataCell With {.Text = "Plain", .RowIdentifier = "r1", .ColumnIdentifier = "c2"})
        ' PreSearch has to report a match before ReplaceAll runs.
        Assert.True(design.PreSearch("Cell", RichTextBoxFinds.None))
        ' The count is 1: the "Cell" cell is replaced, and the Rtf-less cell is passed over
        ' without error.
        Assert.Equal(1, design.ReplaceAll("Cell", "Box", RichTextBoxFinds.None))
        ' TrimEnd allows for trailing whitespace in the cell text after the replacement.
        Assert.Equal({"Box", "Plain"}, design.Cells.Select(Function(c) c.Text.TrimEnd()).ToArray)
        ' The table question is built with the same single "Cell" cell and gives one replacement.
        Assert.Equal(1, MakeItem("TableQuestion").ReplaceAll("Cell", "Box", RichTextBoxFinds.None))
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Each kind gets values that differ from its defaults where possible, so a field lost in the
    ''' round trip changes the XML.
    ''' </summary>
    Private Shared Function MakeItem(kind As String) As TestItem
        Dim item As TestItem
        Select Case kind
            Case "MultipleChoice"
                Dim mc As New ItemMultipleChoice With {.NumberOfActiveItems = 4, .NumberOfChoicesColumns = 3}
                mc.Choices.Add(Entry("Paris", True))
                mc.Choices.Add(Entry("Rome"))
                ' An image on a choice puts image data into the round trip.
                mc.Choices(1).Image = New Bitmap(4, 4)
                item = mc
            Case "TrueFalse"
                item = New ItemTrueFalse
            Case "Statements"
                Dim st As New ItemStatements With {.NumberOfActiveItems = 5}
                st.StatementItems.Add(New StatementItem With {.TextString = "Water is wet", .TextRtf = "{\rtf1 Water is wet}"})
                st.StatementItems.Add(New StatementItem With {.TextString = "Fire is cold", .IsFalse = True})
                item = st
            Case "Checklist"
                Dim cl As New ItemChecklist With {.NumberOfActiveItems = 5}
                cl.ChecklistItems.Add(New ChecklistItem With {.TextString = "Oak", .IsChecked = True})
                cl.ChecklistItems.Add(New ChecklistItem With {.TextString = "Brick"})
                item = cl
            Case "Instructions"
                item = New ItemInstructions With {.KeepTogether = False}
            Case "TextBlock"
                item = New ItemTextBlock
            Case "TextBlockBorder"
                Dim tb As New ItemTextBlockBorder With {.UseLocalSettings = True}
                tb.Border.LineWidth = 3
                tb.Padding.PaddingTop = 9
                item = tb
            Case "ShortAnswer"
                item = New ItemShortAnswer With {.TextString2 = "42", .ExtraLines = 2}
            Case "List"
                Dim li As New ItemList With {.NumberOfActiveItems = 5}
                li.ListItems.Add(Entry("Red"))
                li.ListItems.Add(Entry("Blue"))
                item = li
            Case "ListWithPrompts"
                Dim lp As New ItemListWithPrompts With {.NumberOfActiveItems = 5}
                lp.PromptItems.Add(Entry("France"))
                lp.ListItems.Add(Entry("Paris"))
                item = lp
            Case "Order"
                Dim od As New ItemOrder With {.NumberOfActiveItems = 5}
                od.ListItems.Add(Entry("Dawn"))
                od.ListItems.Add(Entry("Dusk"))
                od.OrderItems.Add(Entry("1"))
                od.OrderItems.Add(Entry("2"))
                item = od
            Case "Matching"
                Dim ma As New ItemMatching With {.NumberOfActiveItems = 5}
                For Each pair As String() In {New String() {"Dog", "Bark"}, New String() {"Cat", "Meow"}, New String() {"Cow", "Moo"}}
                    ma.LeftMatchItems.Add(Entry(pair(0)))
                    ma.RightMatchItems.Add(Entry(pair(1)))
                    ' Count + 1 numbers the pairs "1", "2", "3" as they are added.
                    ma.MatchIndexes.Add(New MatchIndex With {.Index = (ma.MatchIndexes.Count + 1).ToString})
                Next
                ' Randomize runs before writing, so the copy has to reproduce whatever order it
                ' leaves.
                ma.Randomize()
                item = ma
            Case "MultiPart"
                Dim mp As New ItemMultiPart
                mp.MultiPartItems.Add(New MultiPartItem With {.TextQuestionString = "Part a", .TextAnswerString = "a", .ExtraLines = 1, .Marks = 0.5D})
                item = mp
            Case "Picture"
                item = New ItemPicture With {.PictureImage = New Bitmap(6, 6)}
            Case "Divider"
                item = New ItemDivider With {.LineWidth = 3, .MyColor = Color.Red}
            Case "SectionTitle"
                item = New ItemSectionTitle With {.UseLocalSettings = True}
            Case "LongAnswer"
                item = New ItemLongAnswer With {.TextString2 = "An answer", .ExtraLines = 4}
            Case "FillBlanks"
                Dim fb As New ItemFillBlank With {.TextString2 = "The capital is Paris."}
                fb.Words.Add(New WordItem With {.WordText = "Paris", .WordRtf = "{\rtf1 Paris}", .WordPosition = 3})
                item = fb
            Case "Diagram"
                item = New ItemDiagram
            Case "Table"
                Dim td As New ItemTableDesign
                AddTable(td.Columns, td.Rows, td.Cells)
                item = td
            Case "TableQuestion"
                Dim tq As New ItemTableQuestion
                AddTable(tq.Columns, tq.Rows, tq.Cells)
                tq.Cells(0).IsAnswer = True
                tq.Cells(0).AnswerNumber = 1
                item = tq
            Case "Spacing"
                item = New ItemSpacing With {.Height = 120}
            Case "BeginGroup"
                item = New ItemBeginGroup With {.NoRandomizeQuestions = True}
            Case "EndGroup"
                item = New ItemEndGroup
            Case "PageBreak"
                item = New ItemPageBreak With {.Columns = 2}
            ' Any other kind, that is "NumberingRestart", becomes an ItemNumbering.
            Case Else
                item = New ItemNumbering
        End Select
        ' These fields are set for every kind after its own setup. The fractional MarksValue 2.5
        ' checks that the decimal survives being written and read.
        item.TextString1 = kind & " text"
        item.TextRtf1 = "{\rtf1 " & kind & "}"
        item.Notes = "Note on " & kind
        item.Level = "Level 2"
        item.MarksValue = 2.5D
        item.ItemGuid = Guid.NewGuid.ToString
        Return item
    End Function

    Private Shared Function Entry(text As String, Optional isKey As Boolean = False) As ChoiceItem
        ' Gives every entry both plain and RTF text, so both have to come back.
        Return New ChoiceItem With {.TextString = text, .TextRtf = "{\rtf1 " & text & "}", .SelectedKey = isKey}
    End Function

    ''' <summary>
    ''' One column and one row, with a single cell joined to them through the "r1" and "c1"
    ''' identifiers.
    ''' </summary>
    Private Shared Sub AddTable(columns As TCollection(Of TableDataColumn), rows As TCollection(Of TableDataRow), cells As TCollection(Of TableDataCell))
        columns.Add(New TableDataColumn With {.Name = "Column 1", .PercentWidth = 60, .Identifier = "c1"})
        rows.Add(New TableDataRow With {.Name = "Row 1", .Height = 40, .Identifier = "r1", .BackgroundColor = Color.Yellow})
        cells.Add(New TableDataCell With {.Text = "Cell", .Rtf = "{\rtf1 Cell}", .RowIdentifier = "r1", .ColumnIdentifier = "c1"})
    End Sub

    ''' <summary>
    ''' The item inside Test and TestData, as TestDoc.SaveData writes it.
    ''' </summary>
    Private Shared Function WriteItem(item As TestItem) As String
        Dim text As New StringBuilder
        ' Indent is on, so the string comparison in the round trip also covers layout.
        Using writer As XmlWriter = XmlWriter.Create(text, New XmlWriterSettings With {.Indent = True})
            writer.WriteStartElement("Test", TestNamespace)
            writer.WriteStartElement("TestData")
            ' The item writes its own element as the only child of TestData.
            item.WriteProperties(writer)
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        Return text.ToString
    End Function

    ''' <summary>
    ''' An iterator on the first item element of TestData, as TestDoc.ReadTestItems hands it on.
    ''' </summary>
    Private Shared Function GetItemElement(xml As String) As XPathNodeIterator
        Dim document As New XmlDocument
        document.LoadXml(xml)
        ' SelectDescendants with matchSelf True finds the first TestData in TestNamespace.
        Dim testData As XPathNodeIterator = document.CreateNavigator.SelectDescendants("TestData", TestNamespace, True)
        testData.MoveNext()
        ' Moving to the first element child puts Current on the item itself.
        Dim items As XPathNodeIterator = testData.Current.SelectChildren(XPathNodeType.Element)
        items.MoveNext()
        ' Clone returns an iterator fixed on that element, whose Current the caller reads
        ' directly.
        Return items.Clone
    End Function

    ''' <summary>
    ''' The children of the index-th item of an older TestData, as TestDoc's V2 readers hand them on.
    ''' </summary>
    Private Shared Function GetLegacyItem(xml As String, index As Integer) As XPathNodeIterator
        Dim document As New XmlDocument
        document.LoadXml(xml)
        ' Older files carry no namespace, so TestData is looked up with an empty one.
        Dim items As XPathNodeIterator = document.CreateNavigator.SelectDescendants("TestData", String.Empty, True)
        items.MoveNext()
        items = items.Current.SelectChildren(XPathNodeType.Element)
        ' The loop moves index + 1 times, so index 0 lands on the first item.
        For i As Integer = 0 To index
            items.MoveNext()
        Next
        ' Returns an iterator over that item's element children that has not been moved yet.
        Return items.Current.SelectChildren(XPathNodeType.Element)
    End Function

#End Region

End Class
