Imports System.IO
Imports System.Reflection
Imports Telerik.WinControls.Enumerations

''' <summary>
''' The readers and writers share the program's rich text box and settings, so these tests run alone.
''' </summary>
<Xunit.CollectionDefinition("Import and export", DisableParallelization:=True)>
Public Class ImportExportCollection
End Class

''' <summary>
''' Each test writes a small file to the temp folder and runs the method the dialog's OK button
''' runs once the file is chosen (the file dialogs are the only part left out), or writes the test's
''' items with the export method the OK button runs and reads the file back.
''' </summary>
<Xunit.Collection("Import and export")>
Public Class ImportExportTests

#Region " Helpers "

    ''' <summary>
    ''' Joins the lines with CRLF and ends with one more CRLF, so Lines("a", "b") gives "a" &amp;
    ''' vbCrLf &amp; "b" &amp; vbCrLf. The export assertions compare whole files against this shape,
    ''' so the trailing line break is part of what they expect.
    ''' </summary>
    Private Shared Function Lines(ParamArray text() As String) As String
        Return String.Join(vbCrLf, text) & vbCrLf
    End Function

    Private Shared Function TempFile(text As String, Optional extension As String = ".txt") As String
        ' The GUID in "N" form (32 hex digits, no hyphens) gives each call its own file, so no two
        ' tests share a path. The extension lets a test hand a reader a ".dat" file instead of
        ' ".txt".
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "ImportExport_" & Guid.NewGuid.ToString("N") & extension)
        File.WriteAllText(path, text)
        Return path
    End Function

    Private Shared Sub Run(form As Object, method As String, ParamArray args() As Object)
        ' Looks the method up by name on the form's runtime type, including non-public instance
        ' methods, so the tests can call the workers the dialogs run after a file is chosen. A
        ' misspelt name makes GetMethod return Nothing and the call fail. An exception thrown
        ' inside the method comes out wrapped in a TargetInvocationException.
        form.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Sub

    ''' <summary>Runs one of FormImport's readers on the text and returns what it imported.</summary>
    Private Shared Function Import(reader As String, text As String, Optional extension As String = ".txt") As TestItemCollection
        ' Each import gets a fresh form, so items from one test never carry into the next.
        Using form As New FormImport
            Run(form, reader, TempFile(text, extension))
            ' TestItems is read inside the Using block, before the form is disposed.
            Return form.TestItems
        End Using
    End Function

    ''' <summary>Runs one of FormExport's writers on the items and returns the file's text.</summary>
    Private Shared Function Export(writer As String, ParamArray items() As TestItem) As String
        ' Copies the ParamArray into the collection type that the FormExport constructor takes.
        ' The order is kept, so the written questions follow the argument order.
        Dim testItems As New TestItemCollection
        For Each item As TestItem In items
            testItems.Add(item)
        Next
        ' The writer gets an existing, empty temp file to write to.
        Dim path As String = TempFile(String.Empty)
        Using form As New FormExport(testItems)
            Run(form, writer, path)
        End Using
        ' The file is read only after the Using block has ended and the form has been disposed.
        Return File.ReadAllText(path)
    End Function

    Private Shared Function MultipleChoice(question As String, ParamArray choices() As String) As ItemMultipleChoice
        ' A leading "*" marks a correct choice.
        Dim item As New ItemMultipleChoice With {.TextString1 = question}
        For Each choice As String In choices
            ' TrimStart removes every leading "*", so "**x" becomes "x". StartsWith sets the key,
            ' so MultipleChoice("Capital?", "Rome", "*Paris") gives Rome with key False and Paris
            ' with key True.
            item.Choices.Add(New ChoiceItem With {.TextString = choice.TrimStart("*"c), .SelectedKey = choice.StartsWith("*")})
        Next
        Return item
    End Function

    Private Shared Function TrueFalse(question As String, isTrue As Boolean) As ItemTrueFalse
        Dim item As New ItemTrueFalse With {.TextString1 = question}
        ' Sets the two choices the new item already has rather than adding any. TrueFalse("Sky is
        ' green.", False) gives keys {False, True}, the shape the assertions use for a false
        ' statement.
        item.Choices(0).SelectedKey = isTrue
        item.Choices(1).SelectedKey = Not isTrue
        Return item
    End Function

    ''' <summary>Pairs left(k) with right(k), the right entries in the same order.</summary>
    Private Shared Function Matching(question As String, pairs As Integer) As ItemMatching
        Dim item As New ItemMatching With {.TextString1 = question}
        ' For pairs = 3 this gives L1..L3, R1..R3 and match indexes "1".."3", which are one-based.
        ' Pairs therefore reads back "L1=R1", "L2=R2", "L3=R3".
        For k As Integer = 1 To pairs
            item.LeftMatchItems.Add(New ChoiceItem With {.TextString = "L" & k})
            item.RightMatchItems.Add(New ChoiceItem With {.TextString = "R" & k})
            item.MatchIndexes.Add(New MatchIndex With {.Index = CStr(k)})
            ' ItemIndexes is filled with the same one-based numbers as MatchIndexes.
            item.ItemIndexes.Add(New MatchValue With {.Value = CStr(k)})
        Next
        Return item
    End Function

    ''' <summary>The right entry each left entry is matched with, as "left=right".</summary>
    Private Shared Function Pairs(item As TestItem) As String()
        ' Any item that is not an ItemMatching fails this cast with an InvalidCastException.
        Dim matching = CType(item, ItemMatching)
        ' Index is a one-based number stored as text, hence the "- 1". A left entry at 0 whose
        ' index is "2" pairs with RightMatchItems(1). A non-numeric index makes CInt throw.
        Return Enumerable.Range(0, matching.LeftMatchItems.Count).Select(Function(i) matching.LeftMatchItems(i).TextString & "=" & matching.RightMatchItems(CInt(matching.MatchIndexes(i).Index) - 1).TextString).ToArray
    End Function

    Private Shared Function Keys(item As TestItem) As Boolean()
        ' True/false items are checked first. Any other item is treated as an ItemMultipleChoice,
        ' and any other type fails the cast.
        If TypeOf item Is ItemTrueFalse Then Return CType(item, ItemTrueFalse).Choices.Select(Function(c) c.SelectedKey).ToArray
        Return CType(item, ItemMultipleChoice).Choices.Select(Function(c) c.SelectedKey).ToArray
    End Function

    Private Shared Function Texts(item As TestItem) As String()
        ' Trim keeps spaces that a reader leaves around a choice from failing the comparison.
        Return CType(item, ItemMultipleChoice).Choices.Select(Function(c) c.TextString.Trim).ToArray
    End Function

#End Region

#Region " Import "

    <Fact>
    Public Sub AikenImportsChoicesTheAnswerLetterAndTrueFalseAndSkipsEssays()
        ' Blank lines separate three Aiken blocks. The leading "1. " is dropped from the question,
        ' and "ANSWER: B" keys the second choice. A block with no choices and "ANSWER: TRUE"
        ' becomes a true/false item. The last block's answer is neither a letter nor TRUE/FALSE,
        ' so no item comes from it and the count is 2.
        Dim items = Import("ReadLinesAiken", Lines(
            "1. What is the capital of France?", "A. Rome", "B. Paris", "C. Madrid", "ANSWER: B", "",
            "The sky is blue.", "ANSWER: TRUE", "",
            "Write about Rome.", "ANSWER: Anything you like"))

        Assert.Equal(2, items.Count)
        Assert.Equal("What is the capital of France?", items(0).TextString1)
        Assert.Equal({"Rome", "Paris", "Madrid"}, Texts(items(0)))
        Assert.Equal({False, True, False}, Keys(items(0)))
        Assert.IsType(Of ItemTrueFalse)(items(1))
        Assert.Equal({True, False}, Keys(items(1)))
    End Sub

    <Fact>
    Public Sub ModifiedAikenTakesTheStarredChoiceSkipsShortLabelsAndTakesOffLetters()
        ' "Q1" is a short label line and is skipped rather than taken as the question. The "*"
        ' before a letter marks the key, and "A. "-style letters are removed from the choice text.
        ' A block whose starred choices read True and False becomes an ItemTrueFalse.
        Dim items = Import("ReadLinesModifiedAiken", Lines(
            "Q1", "Which number is even?", "A. 3", "*B. 4", "C. 5", "",
            "Grass is green.", "*A. True", "B. False"))

        Assert.Equal(2, items.Count)
        Assert.Equal("Which number is even?", items(0).TextString1)
        Assert.Equal({"3", "4", "5"}, Texts(items(0)))
        Assert.Equal({False, True, False}, Keys(items(0)))
        Assert.IsType(Of ItemTrueFalse)(items(1))
        Assert.Equal({True, False}, Keys(items(1)))
    End Sub

    <Fact>
    Public Sub BlackboardDelimitedReadsEveryTypeAndSkipsUnknownRows()
        ' One record per line, tab-separated, with the type code in the first field. The "XYZ" row
        ' is dropped, so eleven rows give ten items. For MC and MA, each choice is followed by
        ' "correct" or "incorrect". TF carries its answer as the third field.
        Dim items = Import("ImportDataDelimitedBlackboard", Lines(
            "MC" & vbTab & "Capital?" & vbTab & "Rome" & vbTab & "incorrect" & vbTab & "Paris" & vbTab & "correct",
            "TF" & vbTab & "Sky is green." & vbTab & "false",
            "XYZ" & vbTab & "An unknown type is skipped",
            "MA" & vbTab & "Primes?" & vbTab & "2" & vbTab & "correct" & vbTab & "4" & vbTab & "incorrect",
            "ORD" & vbTab & "Count up." & vbTab & "one" & vbTab & "two" & vbTab & "three",
            "MAT" & vbTab & "Sounds?" & vbTab & "Dog" & vbTab & "Bark" & vbTab & "Cat" & vbTab & "Meow",
            "LST" & vbTab & "Colours?" & vbTab & "red" & vbTab & "blue",
            "SR" & vbTab & "Short?" & vbTab & "answer",
            "ESS" & vbTab & "Essay?" & vbTab & "model",
            "FIB" & vbTab & "The capital of France is [1]." & vbTab & "Paris",
            "FIB_PLUS" & vbTab & "City [1], river [2]" & vbTab & "1" & vbTab & "Paris" & vbTab & "2" & vbTab & "Seine"))

        ' The list shows how the codes map: MA becomes Statements, and both FIB and FIB_PLUS
        ' become Fill-in-the-Blanks.
        Assert.Equal({"Multiple Choice", "True False", "Statements", "Order", "Matching", "List", "Short Answer", "Long Answer", "Fill-in-the-Blanks", "Fill-in-the-Blanks"},
                     items.Select(Function(i) i.MyInternalName).ToArray)
        Assert.Equal({False, True}, Keys(items(0)))
        ' TF with "false" keys the second, False, choice.
        Assert.Equal({False, True}, Keys(items(1)))
        ' "2 correct" gives IsFalse False, and "4 incorrect" gives IsFalse True.
        Assert.Equal({False, True}, CType(items(2), ItemStatements).StatementItems.Select(Function(s) s.IsFalse).ToArray)
        Dim order = CType(items(3), ItemOrder)
        ' OrderItems hold each entry's position as text. Sorting the indexes 0..2 by that position
        ' and reading ListItems gives the entries in their set order. The check passes only if the
        ' positions put one, two, three in sequence.
        Assert.Equal({"one", "two", "three"}, Enumerable.Range(0, 3).OrderBy(Function(i) CInt(order.OrderItems(i).TextString)).Select(Function(i) order.ListItems(i).TextString).ToArray)
        Assert.Equal({"Dog=Bark", "Cat=Meow"}, Pairs(items(4)))
        Assert.Equal({"red", "blue"}, CType(items(5), ItemList).ListItems.Select(Function(l) l.TextString).ToArray)
        Assert.Equal("answer", items(6).TextString2)
        Assert.Equal("model", items(7).TextString2)
        Assert.Equal({"Paris"}, CType(items(8), ItemFillBlank).Words.Select(Function(w) w.WordText).ToArray)
        ' A single FIB blank is written into the question as "[1]" followed by underscores, the
        ' same "[n]____" form the GIFT test matches.
        Assert.Contains("[1]____", items(8).TextString1)
        ' FIB_PLUS alternates a blank number with its word, so "1 Paris 2 Seine" gives two words
        ' in blank order.
        Assert.Equal({"Paris", "Seine"}, CType(items(9), ItemFillBlank).Words.Select(Function(w) w.WordText).ToArray)
    End Sub

    <Fact>
    Public Sub RespondusReadsPointsTypesAndStarredChoicesAndSkipsUnknownTypes()
        ' "Points: 2" applies only to the question that follows; item 3 gets 1 (see the assertion
        ' below). Without a Type line, starred choices make a multiple-choice item, or a
        ' true/false item when the choices are True and False. "Type: MT" reads "left = right"
        ' choices as pairs. "Type: E" takes its "a." line as the model answer. "Type: XX" is
        ' skipped, leaving 4 items.
        Dim items = Import("ReadLinesStandardRS", Lines(
            "Points: 2", "1. What is 2+2?", "", "a. 3", "*b. 4", "",
            "2. The sky is blue.", "", "*a. True", "b. False", "",
            "Type: MT", "3. Match the sounds.", "", "a. Dog = Bark", "b. Cat = Meow", "",
            "Type: E", "4. Describe Rome.", "", "a. A city.", "",
            "Type: XX", "5. An unknown type.", "", "a. skipped"))

        Assert.Equal(4, items.Count)
        Assert.Equal("What is 2+2?", items(0).TextString1)
        Assert.Equal(2D, items(0).MarksValue)
        Assert.Equal({"3", "4"}, Texts(items(0)))
        Assert.Equal({False, True}, Keys(items(0)))
        Assert.IsType(Of ItemTrueFalse)(items(1))
        Assert.Equal({True, False}, Keys(items(1)))
        Assert.Equal({"Dog=Bark", "Cat=Meow"}, Pairs(items(2)))
        Assert.Equal(1D, items(2).MarksValue)
        Assert.IsType(Of ItemLongAnswer)(items(3))
        Assert.Equal("A city.", items(3).TextString2)
    End Sub

    <Fact>
    Public Sub GiftReadsEachQuestionTypeFromItsAnswerBlock()
        ' Each question starts with "::title::". In the braces, "~" is a wrong choice and "=" a
        ' right one. "{FALSE}" makes a true/false item, and "->" makes matching pairs. Inline
        ' "{=word}" answers inside the sentence make a fill-in-the-blanks item. "%50%" gives a
        ' choice a partial weight.
        Dim items = Import("ReadLinesGIFT", Lines(
            "::Q1::", "What is 2+2?", "{", "~3", "=4", "}", "",
            "::Q2::", "The sun is cold.", "{FALSE}", "",
            "::Q3::", "Match the sounds.", "{", "=Dog -> Bark", "=Cat -> Meow", "}", "",
            "::Q4::", "The capital of Côte d'Ivoire is {=Yamoussoukro} and the capital of Japan is {=Tōkyō}.", "",
            "::Q5::", "Pick the primes.", "{", "~%50%2", "~%50%3", "~4", "}"))

        Assert.Equal({"Multiple Choice", "True False", "Matching", "Fill-in-the-Blanks", "Multiple Choice"}, items.Select(Function(i) i.MyInternalName).ToArray)
        Assert.Equal({"3", "4"}, Texts(items(0)))
        Assert.Equal({False, True}, Keys(items(0)))
        Assert.Equal({False, True}, Keys(items(1)))
        Assert.Equal({"Dog=Bark", "Cat=Meow"}, Pairs(items(2)))
        Assert.Equal({"Yamoussoukro", "Tōkyō"}, CType(items(3), ItemFillBlank).Words.Select(Function(w) w.WordText).ToArray)
        ' Each inline answer becomes "[n]" followed by one or more underscores in the question,
        ' numbered in order. TrimEnd ignores trailing whitespace, and the non-ASCII letters must
        ' come through unchanged.
        Assert.Matches("^The capital of Côte d'Ivoire is \[1\]_+ and the capital of Japan is \[2\]_+\.$", items(3).TextString1.TrimEnd())
        ' The answer text keeps each word right after its "[n]" mark.
        Assert.Equal("The capital of Côte d'Ivoire is [1]Yamoussoukro and the capital of Japan is [2]Tōkyō.", items(3).TextString2.TrimEnd())
        Assert.Equal({"2", "3", "4"}, Texts(items(4)))
        ' Choices with a "%50%" weight count as keys; "~4" with no weight does not.
        Assert.Equal({True, True, False}, Keys(items(4)))
    End Sub

    <Fact>
    Public Sub GiftTitleAndQuestionOnOneLineKeepTheQuestionAndItsAnswers()
        ' Title, question and answer block all on one line: the question text must still be
        ' separated from the braces, and both choices read.
        Dim items = Import("ReadLinesGIFT", Lines("::Q1:: Capital of France? {=Paris ~Rome}"))
        Assert.Equal("Capital of France?", items.Single.TextString1.Trim)
        Assert.Equal({"Paris", "Rome"}, Texts(items(0)))
        Assert.Equal({True, False}, Keys(items(0)))
    End Sub

    <Fact>
    Public Sub ImportedFillInTheBlanksExportToGiftWithTheirBlankWords()
        Dim gift = Import("ReadLinesGIFT", Lines("::Q1::", "Paris is the capital of {=France}."))
        Dim blackboard = Import("ImportDataDelimitedBlackboard", Lines("FIB_PLUS" & vbTab & "City [1], river [2]" & vbTab & "1" & vbTab & "Paris" & vbTab & "2" & vbTab & "Seine"))
        ' Items from two different readers are written in one file. The blank words must be put
        ' back where the "[n]" marks were.
        Dim text As String = Export("ExportDataGift", gift(0), blackboard(0))
        Assert.Contains("Paris is the capital of {=France}.", text)
        ' The FIB_PLUS words return as inline "{=word}" answers at blanks [1] and [2].
        Assert.Contains("City {=Paris}, river {=Seine}", text)
    End Sub

    <Fact>
    Public Sub GiftWithCommentsSplitsOnCommentsAndDropsEmptySegments()
        ' "//" comment lines divide the input. The comment standing alone yields an empty segment
        ' that produces no item, so only two come back. The title is joined straight to the
        ' question with no space.
        Dim items = Import("ReadLinesGIFT", Lines(
            "// first", "::Q1::Capital of France?{=Paris ~Rome}",
            "// a comment alone",
            "// second", "::Q2::Water is wet.{TRUE}"))

        Assert.Equal(2, items.Count)
        Assert.Equal("Capital of France?", items(0).TextString1)
        Assert.Equal({"Paris", "Rome"}, Texts(items(0)))
        Assert.Equal({True, False}, Keys(items(0)))
        Assert.Equal({True, False}, Keys(items(1)))
    End Sub

    <Fact>
    Public Sub BlackboardDataReadsChoicesNotesAndPointsAndSkipsOtherTypes()
        ' answer builds one response_label with the given ident and choice text.
        Dim answer As Func(Of String, String, String) = Function(ident, text) "<flow_label><response_label ident=""" & ident & """><flow_mat><material><mat_extension><mat_formattedtext>" & text & "</mat_formattedtext></mat_extension></material></flow_mat></response_label></flow_label>"
        ' item opens an item with its question type, keywords, maximum score and HTML-escaped
        ' paragraph body. rest closes the presentation and, for choice items, adds the response
        ' block.
        Dim item As Func(Of String, String, String, String) = Function(type, body, rest) "<item><itemmetadata><bbmd_questiontype>" & type & "</bbmd_questiontype><bbmd_keywords>note</bbmd_keywords><qmd_absolutescore_max>3</qmd_absolutescore_max></itemmetadata>" &
            "<presentation><flow class=""Block""><flow class=""QUESTION_BLOCK""><material><mat_extension><mat_formattedtext>&lt;p&gt;" & body & "&lt;/p&gt;</mat_formattedtext></mat_extension></material></flow>" & rest
        ' correct closes the item with a condition whose varequal value names the right answer.
        Dim correct As Func(Of String, String) = Function(value) "<resprocessing><respcondition title=""correct""><conditionvar><varequal>" & value & "</varequal></conditionvar></respcondition></resprocessing></item>"

        ' The essay item closes itself with a solution and takes no correct(). The "Fill in the
        ' Blank" item is the type this reader skips, so four items give three.
        Dim items = Import("ReadBlackboardData", "<?xml version=""1.0"" encoding=""UTF-8""?><questestinterop><assessment><section>" &
            item("Multiple Choice", "Capital?", "<flow class=""RESPONSE_BLOCK""><response_lid><render_choice>" & answer("a1", "Rome") & answer("a2", "Paris") & "</render_choice></response_lid></flow></flow></presentation>") & correct("a2") &
            item("True/False", "Sky is green.", "</flow></presentation>") & correct("false") &
            item("Fill in the Blank", "Skipped", "</flow></presentation>") & correct("x") &
            item("Essay", "Describe Rome.", "</flow></presentation><itemfeedback ident=""solution""><solution>A city.</solution></itemfeedback></item>") &
            "</section></assessment></questestinterop>", ".dat")

        Assert.Equal({"Multiple Choice", "True False", "Long Answer"}, items.Select(Function(i) i.MyInternalName).ToArray)
        Assert.Equal("Capital?", items(0).TextString1)
        Assert.Equal({"Rome", "Paris"}, Texts(items(0)))
        ' correct("a2") keys the choice whose ident is a2, which is Paris.
        Assert.Equal({False, True}, Keys(items(0)))
        ' correct("false") on a True/False item keys the False choice.
        Assert.Equal({False, True}, Keys(items(1)))
        Assert.Equal("A city.", items(2).TextString2)
        ' bbmd_keywords become each item's Notes and qmd_absolutescore_max its MarksValue, for
        ' every imported type.
        Assert.All(items, Sub(i) Assert.Equal("note", i.Notes))
        Assert.All(items, Sub(i) Assert.Equal(3D, i.MarksValue))
    End Sub

    <Fact>
    Public Sub DelimitedMultipleChoiceWizardReadsQuotedFieldsAndTheAnswerLetter()
        ' The quoted first field keeps its comma as one field. The empty C field adds no choice,
        ' leaving Rome and Paris. "too short,x" has too few fields and gives no item. "?" is no
        ' answer letter, so the last row's three choices all have key False.
        Dim path As String = TempFile(Lines(
            "Question,A,B,C,Answer",
            """Capital of France, in Europe?"",Rome,Paris,,B",
            "too short,x",
            "What is 2+2?,3,4,5,?"))
        Using wizard As New FormImportWizard
            ' Index 2 of the delimiter list has to be the comma for this data to split as
            ' asserted.
            wizard.ComboBoxDelimiter.SelectedIndex = 2
            ' With headings checked, the "Question,A,B,C,Answer" row is skipped and not read as a
            ' question.
            wizard.CheckBoxHeadings.Checked = True
            wizard.ImportDataDelimitedMC(path)

            Assert.Equal(2, wizard.TestItems.Count)
            Assert.Equal("Capital of France, in Europe?", wizard.TestItems(0).TextString1)
            Assert.Equal({"Rome", "Paris"}, Texts(wizard.TestItems(0)))
            Assert.Equal({False, True}, Keys(wizard.TestItems(0)))
            Assert.Equal({False, False, False}, Keys(wizard.TestItems(1)))
        End Using
    End Sub

#End Region

#Region " Export "

    <Fact>
    Public Sub AikenAndModifiedAikenWriteChoicesAndKeysAndSkipOtherTypes()
        ' The inactive question and the short answer are both left out of the Aiken exports, so
        ' only two questions are expected.
        Dim inactive = MultipleChoice("Inactive?", "*x", "y")
        inactive.IsActive = False
        Dim items() As TestItem = {MultipleChoice("Capital?", "Rome", "*Paris"), TrueFalse("Sky is green.", False), inactive, New ItemShortAnswer With {.TextString1 = "Short?"}}

        ' A true/false item is written as "A. True" and "B. False" with an ANSWER letter. Every
        ' question ends with a blank line.
        Assert.Equal(Lines("Capital?", "A. Rome", "B. Paris", "ANSWER: B", "", "Sky is green.", "A. True", "B. False", "ANSWER: B", ""), Export("ExportDataAiken", items))
        Dim modified As String = Export("ExportDataAikenModified", items)
        ' The modified form marks the key with "*" before its letter and writes no ANSWER line.
        Assert.Equal(Lines("Capital?", "A. Rome", "*B. Paris", "", "Sky is green.", "A. True", "*B. False", ""), modified)

        ' Read back by the importers: the same questions and keys.
        Dim back = Import("ReadLinesAiken", Export("ExportDataAiken", items))
        Assert.Equal({False, True}, Keys(back(0)))
        Assert.Equal({False, True}, Keys(back(1)))
        Dim modifiedBack = Import("ReadLinesModifiedAiken", modified)
        Assert.Equal({False, True}, Keys(modifiedBack(0)))
        Assert.Equal({"Rome", "Paris"}, Texts(modifiedBack(0)))
    End Sub

    <Fact>
    Public Sub GiftWritesWeightsTrueFalseAndEveryMatchingPair()
        ' Eleven pairs push the count into two digits, which checks that every pair is written,
        ' L10 and L11 included.
        Dim text As String = Export("ExportDataGift",
            MultipleChoice("Capital?", "Rome", "*Paris"), MultipleChoice("Primes?", "*2", "*3", "4"),
            TrueFalse("Sky is green.", False), Matching("Match.", 11))

        ' Titles are numbered from 1 in four digits by position. A single key is written with "=".
        ' Two keys out of three give each one "%50%", that is 100 split over 2 keys, and the wrong
        ' choice stays plain "~".
        Assert.StartsWith(Lines("::Q0001::", "Capital?", "{", "~Rome", "=Paris", "}", "", "::Q0002::", "Primes?", "{", "~%50%2", "~%50%3", "~4", "}", "",
                                "::Q0003::", "Sky is green.", "{FALSE}", "", "::Q0004::", "Match.", "{", "=L1 -> R1"), text)
        Assert.Contains(Lines("=L10 -> R10", "=L11 -> R11", "}"), text)

        Dim back = Import("ReadLinesGIFT", text)
        Assert.Equal({False, True}, Keys(back(0)))
        Assert.Equal({True, True, False}, Keys(back(1)))
        Assert.Equal({False, True}, Keys(back(2)))
        ' The reader may return pairs in any order, so they are sorted by their left number.
        ' "L10=R10".Split("="c)(0) is "L10", and Substring(1) gives "10", so the order is numeric;
        ' a text sort would put L10 before L2.
        Assert.Equal(Enumerable.Range(1, 11).Select(Function(k) "L" & k & "=R" & k).ToArray, Pairs(back(3)).OrderBy(Function(p) CInt(p.Split("="c)(0).Substring(1))).ToArray)
    End Sub

    <Fact>
    Public Sub RespondusWritesPointsTypesAndStarsAndReadsBack()
        ' MarksValue 2 shows up as "Points: 2", while the other items write "Points: 1".
        Dim shortAnswer As New ItemShortAnswer With {.TextString1 = "Short?", .TextString2 = "answer", .MarksValue = 2}
        Dim text As String = Export("ExportDataStandard", MultipleChoice("Capital?", "Rome", "*Paris"), TrueFalse("Sky is green.", False), Matching("Match.", 2), shortAnswer)

        ' Every question gets a Points line. A Type line appears only for matching (MT) and short
        ' answer (S). Questions are numbered "1." upward, and choices are lettered "a.", "b." with
        ' "*" on the key. Pairs are written "L1 = R1", and the short answer's text is its "a."
        ' line.
        Assert.Equal(Lines("Points: 1", "1. Capital?", "", "a. Rome", "*b. Paris", "",
                           "Points: 1", "2. Sky is green.", "", "a. True", "*b. False", "",
                           "Points: 1", "Type: MT", "3. Match.", "", "a. L1 = R1", "b. L2 = R2", "",
                           "Points: 2", "Type: S", "4. Short?", "", "a. answer", ""), text)

        Dim back = Import("ReadLinesStandardRS", text)
        Assert.Equal({"Multiple Choice", "True False", "Matching", "Short Answer"}, back.Select(Function(i) i.MyInternalName).ToArray)
        Assert.Equal({False, True}, Keys(back(0)))
        Assert.Equal({False, True}, Keys(back(1)))
        Assert.Equal({"L1=R1", "L2=R2"}, Pairs(back(2)))
        Assert.Equal("answer", back(3).TextString2)
        ' The Points line is read back into MarksValue.
        Assert.Equal(2D, back(3).MarksValue)
    End Sub

    <Fact>
    Public Sub BlackboardDelimitedWritesOneRecordPerQuestionAndReadsBack()
        ' The statement "4" is false and "2" is not, so the export must write them as "incorrect"
        ' and "correct".
        Dim statements As New ItemStatements With {.TextString1 = "Primes?"}
        statements.StatementItems.Add(New StatementItem With {.TextString = "2", .IsFalse = False})
        statements.StatementItems.Add(New StatementItem With {.TextString = "4", .IsFalse = True})
        ' Eleven matching pairs are written into a single record, together with one item of each
        ' other kind.
        Dim text As String = Export("ExportDataDelimited", MultipleChoice("Capital?", "Rome", "*Paris"), TrueFalse("Sky is green.", False), statements, Matching("Match.", 11),
                                    New ItemLongAnswer With {.TextString1 = "Essay?", .TextString2 = "model"})
        ' RemoveEmptyEntries drops the empty string after the final CRLF, so five items give five
        ' records.
        Dim records() As String = text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        Assert.Equal(5, records.Length)
        Assert.Equal(String.Join(vbTab, "MC", "Capital?", "Rome", "incorrect", "Paris", "correct"), records(0))
        ' TF is written with "FALSE" in capitals, while the import test reads lower-case "false",
        ' so the reader has to accept both.
        Assert.Equal(String.Join(vbTab, "TF", "Sky is green.", "FALSE"), records(1))
        Assert.Equal(String.Join(vbTab, "MA", "Primes?", "2", "correct", "4", "incorrect"), records(2))
        ' Only the end of the matching record is checked: its last fields must be the tenth and
        ' eleventh pairs, in order.
        Assert.EndsWith(String.Join(vbTab, "L10", "R10", "L11", "R11"), records(3))
        Assert.Equal(String.Join(vbTab, "ESS", "Essay?", "model"), records(4))

        ' The exported text is fed back to the reader, with the same keys expected on the way in.
        Dim back = Import("ImportDataDelimitedBlackboard", text)
        Assert.Equal({False, True}, Keys(back(0)))
        Assert.Equal({False, True}, Keys(back(1)))
        ' The import reads at most twelve pairs (fields 2 to 25), so all eleven come back.
        Assert.Equal(11, Pairs(back(3)).Length)
        Assert.Contains("L10=R10", Pairs(back(3)))
    End Sub

    <Fact>
    Public Sub DesignDataWizardWritesTheChosenFieldsWithTheChosenDelimiter()
        Dim inactive = MultipleChoice("Second?", "x")
        inactive.IsActive = False
        Dim testItems As New TestItemCollection From {MultipleChoice("Capital, of France?", "*Paris"), inactive}
        Dim path As String = TempFile(String.Empty)
        Using wizard As New FormExportWizardDelimited(testItems)
            ' Runs the Load handler with the wizard as its own sender, so the field list and
            ' delimiter list are filled first.
            Run(wizard, "FormExportWizardDelimited_Load", wizard, EventArgs.Empty)
            ' Clears every field, so only the three checked below are written.
            Run(wizard, "CheckAll", ToggleState.Off) ' whatever the settings had saved
            For Each field As Integer In {0, 4, 14} ' Is Active, Item Type, Question/Text
                wizard.RadCheckedListBox1.Items(field).CheckState = ToggleState.On
            Next
            wizard.RadDropDownList1.SelectedIndex = 3 ' Semi Colon
            ' The private writer runs through Run with the temp path, as the wizard does once the
            ' file is chosen.
            Run(wizard, "ExportDataDelimited", path)
        End Using

        ' The header row names the fields in list order, and every field is followed by the
        ' delimiter, the last one included. The inactive item is still written, with its flag
        ' given as GetYesNoFromBoolean(False). The comma in the question needs no quoting because
        ' the delimiter is a semicolon.
        Assert.Equal(Lines("Is Active;Item Type;Question/Text;",
                           StringUtilities.GetYesNoFromBoolean(True) & ";Multiple Choice;Capital, of France?;",
                           StringUtilities.GetYesNoFromBoolean(False) & ";Multiple Choice;Second?;"), File.ReadAllText(path))
    End Sub

#End Region

End Class
