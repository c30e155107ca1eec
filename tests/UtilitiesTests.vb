Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The scale factors are global, so the tests that change them run alone.
''' </summary>
<Xunit.CollectionDefinition("Global scale factors", DisableParallelization:=True)>
Public Class GlobalScaleFactorsCollection
End Class

''' <summary>
''' This class joins the collection because ScalingThenCounterScalingGivesTheValueBack changes the
''' global scale factors.
''' </summary>
<Xunit.Collection("Global scale factors")>
Public Class UtilitiesTests

    ''' <summary>
    ''' Writing and reading use the same namespace; with a different one, SelectChildren would find
    ''' no element.
    ''' </summary>
    Private Const TestNamespace As String = "http://www.zallalor.com"

    <Fact>
    Public Sub PropertiesWrittenByReflectionReadBackTheSame()
        ' Field1 holds characters that XML must escape, Field3 is empty, FieldColor has an alpha
        ' of 200, and the font size is fractional. HasFileTag is True but must not be written.
        Dim original As New HeaderProperties With {
            .Visible = False, .StartPage = 1, .Padding = 42, .PictureAlign = AlignmentEnumerationB.Right,
            .Field1 = "Quiz <1> & ""more""", .Field3 = String.Empty, .FieldColor = Color.FromArgb(200, 10, 20, 30),
            .LineColor = Color.Red, .LineWidth = 7, .HasFileTag = True,
            .FieldFont = New Font(FontFamily.GenericSerif, 15.5F, FontStyle.Bold Or FontStyle.Italic),
            .MyImage = New Bitmap(12, 7)}

        Dim xml As New StringBuilder
        ' The writer is disposed before xml.ToString is read, so everything it wrote has reached
        ' the StringBuilder.
        Using writer As XmlWriter = XmlWriter.Create(xml)
            writer.WriteStartElement("DocumentOptions", TestNamespace)
            original.WriteProperties(writer, "DocumentHeader")
            writer.WriteEndElement()
        End Using
        Assert.DoesNotContain("HasFileTag", xml.ToString)

        ' MoveNext positions the iterator on the DocumentOptions element, which ReadProperties
        ' needs; before that the iterator has no current element.
        Dim iterator As XPathNodeIterator = New XPathDocument(New StringReader(xml.ToString)).CreateNavigator.SelectChildren("DocumentOptions", TestNamespace)
        iterator.MoveNext()
        Dim copy As New HeaderProperties
        copy.ReadProperties(iterator, "DocumentHeader")

        Assert.False(copy.Visible)
        Assert.Equal(1, copy.StartPage)
        Assert.Equal(42, copy.Padding)
        Assert.Equal(AlignmentEnumerationB.Right, copy.PictureAlign)
        Assert.Equal(original.Field1, copy.Field1)
        Assert.Equal(String.Empty, copy.Field3)
        Assert.Equal(original.FieldColor, copy.FieldColor)
        Assert.Equal(Color.Red, copy.LineColor)
        Assert.Equal(7, copy.LineWidth)
        ' HasFileTag was never written, so the copy keeps its default.
        Assert.False(copy.HasFileTag)
        Assert.Equal(original.FieldFont.Name, copy.FieldFont.Name)
        Assert.Equal(15.5F, copy.FieldFont.Size)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, copy.FieldFont.Style)
        Assert.Equal(New Size(12, 7), copy.MyImage.Size)
    End Sub

    ''' <summary>
    ''' Past 26 the letter repeats instead of counting in base 26: 27 gives A twice, and 54 = 2×26 +
    ''' 2 gives b three times. The format adds ".", ")" or nothing.
    ''' </summary>
    <Theory>
    <InlineData(1, NumberingStyleEnumeration.Uppercase, NumberingFormatEnumeration.None, "A")>
    <InlineData(3, NumberingStyleEnumeration.Lowercase, NumberingFormatEnumeration.Period, "c.")>
    <InlineData(26, NumberingStyleEnumeration.Uppercase, NumberingFormatEnumeration.Parentheses, "Z)")>
    <InlineData(27, NumberingStyleEnumeration.Uppercase, NumberingFormatEnumeration.None, "AA")>
    <InlineData(54, NumberingStyleEnumeration.Lowercase, NumberingFormatEnumeration.None, "bbb")>
    <InlineData(12, NumberingStyleEnumeration.Numeric, NumberingFormatEnumeration.Period, "12.")>
    Public Sub ElementsAreLetteredByStyleAndFormat(number As Integer, style As NumberingStyleEnumeration, format As NumberingFormatEnumeration, expected As String)
        Assert.Equal(expected, StringUtilities.GetElementLetteringFromNumber(number, style, format))
    End Sub

    <Fact>
    Public Sub LettersAndNumbersConvertBothWays()
        ' GetNumberForLetter is zero-based, ignores case, and gives -1 for empty input.
        ' GetLetterForNumber is one-based, so 5 comes back as 4.
        Assert.Equal(0, StringUtilities.GetNumberForLetter("A"))
        Assert.Equal(2, StringUtilities.GetNumberForLetter("c"))
        Assert.Equal(-1, StringUtilities.GetNumberForLetter(String.Empty))
        Assert.Equal(4, StringUtilities.GetNumberForLetter(StringUtilities.GetLetterForNumber(5, False)))
    End Sub

    <Fact>
    Public Sub AlternateMultipleChoiceNumberingContinuesOnEvenQuestions()
        Dim letters() As Char = StringUtilities.GetMCLetteringArray(MultipleChoiceLetteringFormatEnumeration.Normal)
        ' Index 2 continues past the 4 choices before it to the sixth element, f or 6, only when
        ' the second and fifth arguments are both True; either one False gives plain B.
        Assert.Equal("B.", StringUtilities.GetMCElementNumbering(2, True, NumberingStyleEnumeration.Uppercase, 4, False, letters, NumberingFormatEnumeration.Period))
        Assert.Equal("f", StringUtilities.GetMCElementNumbering(2, True, NumberingStyleEnumeration.Lowercase, 4, True, letters, NumberingFormatEnumeration.None))
        Assert.Equal("6", StringUtilities.GetMCElementNumbering(2, True, NumberingStyleEnumeration.Numeric, 4, True, letters, NumberingFormatEnumeration.None))
        Assert.Equal("B", StringUtilities.GetMCElementNumbering(2, False, NumberingStyleEnumeration.Uppercase, 4, True, letters, NumberingFormatEnumeration.None))
        ' Alternate lettering leaves out I and O.
        Dim alternate() As Char = StringUtilities.GetMCLetteringArray(MultipleChoiceLetteringFormatEnumeration.Alternate)
        Assert.Equal("J", StringUtilities.GetMCElementNumbering(9, False, NumberingStyleEnumeration.Uppercase, 4, False, alternate, NumberingFormatEnumeration.None))
    End Sub

    <Fact>
    Public Sub ColumnLayoutNumbersRunDownTheColumns()
        Dim indexes As New List(Of ItemIndexProperties)
        For i As Integer = 0 To 4
            indexes.Add(New ItemIndexProperties(i, i + 1))
        Next
        ' With five items in two columns, the first column holds 1, 2, 3 and the second holds 4,
        ' 5. Read across rows, that gives 1, 4, 2, 5, 3. One column keeps the order.
        Dim reordered = Utilities.GetReorderedItemIndexesForColumns(indexes, 2)
        Assert.Equal({1, 4, 2, 5, 3}, reordered.Select(Function(item) item.Number).ToArray())
        Assert.Equal({1, 2, 3, 4, 5}, Utilities.GetReorderedItemIndexesForColumns(indexes, 1).Select(Function(item) item.Number).ToArray())
    End Sub

    <Theory>
    <InlineData(1.25)>
    <InlineData(1.5)>
    <InlineData(2.0)>
    Public Sub ScalingThenCounterScalingGivesTheValueBack(factor As Double)
        ' The four factors are saved here and restored in Finally, so a failing assertion does not
        ' leave later tests scaled.
        Dim saved() As Decimal = {MyGlobalVariables.CurrentDrawingScaleFactor, MyGlobalVariables.CurrentDrawingCounterScaleFactor,
                                  MyGlobalVariables.CurrentInterfaceScaleFactor, MyGlobalVariables.CurrentInterfaceCounterScaleFactor}
        Try
            MyGlobalVariables.CurrentDrawingScaleFactor = CDec(factor)
            ' For 1.5 the counter factor, 1/1.5, is not exact, yet every value from 0 to 500 must
            ' still come back after scaling and counter-scaling.
            MyGlobalVariables.CurrentDrawingCounterScaleFactor = 1 / CDec(factor)
            MyGlobalVariables.CurrentInterfaceScaleFactor = CDec(factor)
            MyGlobalVariables.CurrentInterfaceCounterScaleFactor = 1 / CDec(factor)
            For value As Integer = 0 To 500
                Assert.Equal(value, ScalingUtilities.CounterScaleDrawingValue(ScalingUtilities.ScaleDrawingValue(value)))
                Assert.Equal(value, ScalingUtilities.CounterScaleInterfaceValue(ScalingUtilities.ScaleInterfaceValue(value)))
            Next
            ' For a factor of 1.5, 100 scales to 150.
            Assert.Equal(CInt(100 * factor), ScalingUtilities.ScaleDrawingValue(100))
        Finally
            MyGlobalVariables.CurrentDrawingScaleFactor = saved(0)
            MyGlobalVariables.CurrentDrawingCounterScaleFactor = saved(1)
            MyGlobalVariables.CurrentInterfaceScaleFactor = saved(2)
            MyGlobalVariables.CurrentInterfaceCounterScaleFactor = saved(3)
        End Try
    End Sub

End Class
