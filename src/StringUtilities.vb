Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' Text helpers: element lettering and numbering, tags in headers and title groups, search and
''' replace, character classes, and string measurement. Measured widths and heights are in current
''' drawing units: measured at 96 DPI, then multiplied by CurrentDrawingScaleFactor.
''' </summary>
Public Module StringUtilities

    Private ReadOnly m_measureBitmap As Bitmap = CreateMeasureBitmap()
    Private ReadOnly m_measureGraphics As Graphics = Graphics.FromImage(m_measureBitmap)

    Private Function CreateMeasureBitmap() As Bitmap
        Dim result As New Bitmap(1, 1)
        result.SetResolution(96, 96)
        Return result
    End Function

#Region "  Lettering and numbering  "

    ''' <summary>
    ''' 1 gives A, 26 gives Z; past Z the letter repeats: 27 gives AA, 28 BB, 53 AAA. Zero or less
    ''' gives String.Empty.
    ''' </summary>
    Public Function GetLetterForNumber(ByVal number As Integer, ByVal lowerCase As Boolean) As String
        If number < 1 Then Return String.Empty
        Dim letter As Char = ChrW(AscW("A"c) + (number - 1) Mod 26)
        Dim result As New String(letter, (number - 1) \ 26 + 1)
        If lowerCase Then result = result.ToLowerInvariant
        Return result
    End Function

    ''' <summary>
    ''' The zero-based position of a single letter in the alphabet, in either case: "A" gives 0 and
    ''' "c" gives 2. Anything else gives -1.
    ''' </summary>
    Public Function GetNumberForLetter(ByVal letter As String) As Integer
        If letter Is Nothing Then Return -1
        Dim text As String = letter.Trim.ToUpperInvariant
        If text.Length <> 1 OrElse text(0) < "A"c OrElse text(0) > "Z"c Then Return -1
        Return AscW(text(0)) - AscW("A"c)
    End Function

    ''' <summary>
    ''' The number in the style (A, a or 1) with the format's suffix: "A", "A." or "A)".
    ''' </summary>
    Public Function GetElementLetteringFromNumber(ByVal number As Integer, ByVal numberingStyle As NumberingStyleEnumeration, ByVal numberingFormat As NumberingFormatEnumeration) As String
        Dim result As String
        Select Case numberingStyle
            Case NumberingStyleEnumeration.Uppercase
                result = GetLetterForNumber(number, False)
            Case NumberingStyleEnumeration.Lowercase
                result = GetLetterForNumber(number, True)
            Case Else
                result = number.ToString(CultureInfo.InvariantCulture)
        End Select
        Return result & GetNumberingSuffix(numberingFormat)
    End Function

    Private Function GetNumberingSuffix(ByVal numberingFormat As NumberingFormatEnumeration) As String
        Select Case numberingFormat
            Case NumberingFormatEnumeration.Period
                Return "."
            Case NumberingFormatEnumeration.Parentheses
                Return ")"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' The lettering of 1 to count, in order.
    ''' </summary>
    Public Function GetElementLetteringArray(ByVal count As Integer, ByVal numberingStyle As NumberingStyleEnumeration, ByVal numberingFormat As NumberingFormatEnumeration) As ArrayList
        Dim result As New ArrayList
        For number As Integer = 1 To count
            result.Add(GetElementLetteringFromNumber(number, numberingStyle, numberingFormat))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Each match index as the number it holds ("3").
    ''' </summary>
    Public Function GetElementNumericArrayFromMatchIndexes(ByVal matchIndexes As IEnumerable(Of MatchIndex)) As ArrayList
        Dim result As New ArrayList
        For Each myMatchIndex As MatchIndex In matchIndexes
            result.Add(CStr(myMatchIndex.Index).Trim)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Each match index in the numbering style: 3 gives "C" or "c". An index that is no number is
    ''' kept as it is.
    ''' </summary>
    Public Function GetElementLetteringArrayFromMatchIndexes(ByVal matchIndexes As IEnumerable(Of MatchIndex), ByVal numberingStyle As NumberingStyleEnumeration, ByVal numberingFormat As NumberingFormatEnumeration) As ArrayList
        Dim result As New ArrayList
        For Each myMatchIndex As MatchIndex In matchIndexes
            Dim text As String = CStr(myMatchIndex.Index).Trim
            Dim number As Integer
            If Integer.TryParse(text, number) Then
                result.Add(GetElementLetteringFromNumber(number, numberingStyle, numberingFormat))
            Else
                result.Add(text)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' The letters multiple choice labels are taken from. Alternate lettering leaves out I and O,
    ''' which are easily read as the digits 1 and 0.
    ''' </summary>
    Public Function GetMCLetteringArray(ByVal lettering As MultipleChoiceLetteringFormatEnumeration) As Char()
        Dim letters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If lettering = MultipleChoiceLetteringFormatEnumeration.Alternate Then letters = letters.Replace("I", String.Empty).Replace("O", String.Empty)
        Return letters.ToCharArray
    End Function

    ''' <summary>
    ''' The label of a multiple choice element. With alternate numbering, even-numbered questions
    ''' continue after the largest choice count: with 4 choices, odd questions use A to D (1 to 4)
    ''' and even ones E to H (5 to 8). Letters come from arrayLetters while it has enough.
    ''' </summary>
    Public Function GetMCElementNumbering(ByVal number As Integer, ByVal alternateNumbering As Boolean, ByVal numberingStyle As NumberingStyleEnumeration, ByVal maxItems As Integer, ByVal isEvenNumber As Boolean, ByVal arrayLetters() As Char, ByVal numberingFormat As NumberingFormatEnumeration) As String
        If alternateNumbering AndAlso isEvenNumber Then number += maxItems
        If numberingStyle = NumberingStyleEnumeration.Numeric OrElse arrayLetters Is Nothing OrElse number < 1 OrElse number > arrayLetters.Length Then
            Return GetElementLetteringFromNumber(number, numberingStyle, numberingFormat)
        End If
        Dim letter As String = arrayLetters(number - 1)
        If numberingStyle = NumberingStyleEnumeration.Lowercase Then letter = letter.ToLowerInvariant
        Return letter & GetNumberingSuffix(numberingFormat)
    End Function

    ''' <summary>
    ''' Marks without decimals when whole (10), otherwise with up to two (10.5).
    ''' </summary>
    Public Function GetFormattedMarksValue(ByVal marks As Decimal) As String
        Return marks.ToString("0.##", CultureInfo.CurrentCulture)
    End Function

    Public Function GetYesNoFromBoolean(ByVal value As Boolean) As String
        Return If(value, "Yes", "No")
    End Function

#End Region

#Region "  Tags  "

    ''' <summary>
    ''' Replaces the date tag in every label with today's date in the format: "d" gives 06/06/2018
    ''' and "D" June 6, 2018 (in the current culture).
    ''' </summary>
    Public Sub InsertDate(ByVal dateFormat As String, ByVal tag As String, ByVal labels As LabelCollection)
        Dim today As String = Date.Now.ToString(dateFormat, CultureInfo.CurrentCulture)
        For Each label As MyLabel In labels
            If label.Text.Contains(tag) Then label.Text = label.Text.Replace(tag, today)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the tag (case matters: &lt;d&gt; is not &lt;D&gt;) in every label. The title group
    ''' measures its labels afterwards.
    ''' </summary>
    Public Sub TitleGroupInsertTagValue(ByVal tag As String, ByVal value As String, ByVal labels As LabelCollection)
        For Each label As MyLabel In labels
            If label.Text.Contains(tag) Then label.Text = label.Text.Replace(tag, value)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the tag in every label, and sets each label that held it across the band's width
    ''' from its left, where its alignment places the new text.
    ''' </summary>
    Public Sub HeaderFooterInsertTagValue(ByVal tag As String, ByVal value As String, ByVal labels As LabelCollection, ByVal width As Decimal, ByVal left As Decimal)
        For Each label As MyLabel In labels
            If label.Text.Contains(tag) Then
                label.Text = label.Text.Replace(tag, value)
                label.Left = left
                label.Width = width
            End If
        Next
    End Sub

    Public Function HasVersionTag(ByVal labels As LabelCollection) As Boolean
        Return HasTag("<v>", labels)
    End Function

    Public Function HasFileTag(ByVal labels As LabelCollection) As Boolean
        Return HasTag("<f>", labels)
    End Function

    Public Function HasSerialNumberTag(ByVal labels As LabelCollection) As Boolean
        Return HasTag("<sn>", labels)
    End Function

    Private Function HasTag(ByVal tag As String, ByVal labels As LabelCollection) As Boolean
        Return labels.Any(Function(label) label.Text.Contains(tag))
    End Function

#End Region

#Region "  Text  "

    ''' <summary>
    ''' Each line break (CR LF, CR or LF) and tab becomes one space, so the text stays on one line.
    ''' </summary>
    Public Function StripNewLinesAndTabs(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Return text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
    End Function

    ''' <summary>
    ''' Removes the underscores that draw blanks in the text.
    ''' </summary>
    Public Function StripUnderscores(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Return text.Replace("_", String.Empty)
    End Function

    ''' <summary>
    ''' Whether the plain text holds the search value, honouring MatchCase and WholeWord.
    ''' </summary>
    Public Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds, ByVal text As String) As Boolean
        If String.IsNullOrEmpty(searchValue) OrElse String.IsNullOrEmpty(text) Then Return False
        Dim comparison As StringComparison = If((searchOptions And RichTextBoxFinds.MatchCase) = RichTextBoxFinds.MatchCase,
                                                 StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase)
        Dim wholeWord As Boolean = (searchOptions And RichTextBoxFinds.WholeWord) = RichTextBoxFinds.WholeWord

        Dim index As Integer = text.IndexOf(searchValue, comparison)
        Do While index >= 0
            If Not wholeWord OrElse IsWholeWord(text, index, searchValue.Length) Then Return True
            If index + 1 >= text.Length Then Exit Do
            index = text.IndexOf(searchValue, index + 1, comparison)
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Whether the length characters at index make a whole word: no word character just before
    ''' or just after them.
    ''' </summary>
    Private Function IsWholeWord(ByVal text As String, ByVal index As Integer, ByVal length As Integer) As Boolean
        Dim endIndex As Integer = index + length
        Return (index = 0 OrElse Not IsWordCharacter(text.Substring(index - 1, 1))) AndAlso
               (endIndex >= text.Length OrElse Not IsWordCharacter(text.Substring(endIndex, 1)))
    End Function

    ''' <summary>
    ''' Replaces every match in the rich text, keeping its formatting, and returns the new RTF, its
    ''' plain text and the number of replacements. RTF that cannot be read is returned unchanged.
    ''' </summary>
    Public Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds, ByVal rtf As String) As ReplacementInfo
        Dim result As New ReplacementInfo With {.RtfString = rtf}
        Using box As New RichTextBox
            Try
                MonoRichTextBox.SetRtf(box, rtf)
            Catch ex As ArgumentException
                Return result
            End Try
            If Not String.IsNullOrEmpty(searchValue) Then
                Dim position As Integer
                Dim wholeWord As Boolean = (searchOptions And RichTextBoxFinds.WholeWord) = RichTextBoxFinds.WholeWord
                Do While position < box.TextLength
                    ' Whole words are checked here as PreSearch checks them: Mono's Find takes only
                    ' spaces, tabs and brackets as the ends of a word.
                    Dim found As Integer = box.Find(searchValue, position, searchOptions And Not RichTextBoxFinds.WholeWord)
                    If found < 0 Then Exit Do
                    If wholeWord AndAlso Not IsWholeWord(box.Text, found, searchValue.Length) Then
                        position = found + 1
                        Continue Do
                    End If
                    box.Select(found, searchValue.Length)
                    box.SelectedText = replaceValue
                    result.NumberOfReplacements += 1
                    position = found + replaceValue.Length
                Loop
            End If
            result.RtfString = MonoRichTextBox.GetRtf(box)
            result.Text = box.Text
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Compares question numbers for the grid: numbers by value, other text after them by text,
    ''' and empty cells first. Descending reverses the order.
    ''' </summary>
    Public Function SortCompare(ByVal value1 As Object, ByVal value2 As Object, ByVal direction As ListSortDirection) As Integer
        Dim text1 As String = If(value1 Is Nothing, String.Empty, value1.ToString.Trim)
        Dim text2 As String = If(value2 Is Nothing, String.Empty, value2.ToString.Trim)
        Dim number1, number2 As Decimal
        Dim isNumber1 As Boolean = Decimal.TryParse(text1, number1)
        Dim isNumber2 As Boolean = Decimal.TryParse(text2, number2)

        Dim result As Integer
        If text1 = String.Empty OrElse text2 = String.Empty Then
            result = (text1 <> String.Empty).CompareTo(text2 <> String.Empty)
        ElseIf isNumber1 AndAlso isNumber2 Then
            result = number1.CompareTo(number2)
        ElseIf isNumber1 <> isNumber2 Then
            result = If(isNumber1, -1, 1)
        Else
            result = String.Compare(text1, text2, StringComparison.CurrentCultureIgnoreCase)
        End If
        If direction = ListSortDirection.Descending Then result = -result
        Return result
    End Function

#End Region

#Region "  Characters  "

    ''' <summary>
    ''' A letter, a digit or a mark joined to a letter.
    ''' </summary>
    Public Function IsWordCharacter(ByVal character As String) As Boolean
        If String.IsNullOrEmpty(character) Then Return False
        Return Char.IsLetterOrDigit(character, 0) OrElse IsCharacterNonSpacing(character) OrElse IsCharacterCombining(character)
    End Function

    Public Function IsApostrophe(ByVal character As String) As Boolean
        Return character = "'" OrElse character = ChrW(&H2019) OrElse character = ChrW(&H2018)
    End Function

    ''' <summary>
    ''' A mark drawn over or under the character before it without taking room (a combining
    ''' diacritic).
    ''' </summary>
    Public Function IsCharacterNonSpacing(ByVal character As String) As Boolean
        Return GetCategory(character) = UnicodeCategory.NonSpacingMark
    End Function

    ''' <summary>
    ''' A mark that combines with the character before it but takes room of its own.
    ''' </summary>
    Public Function IsCharacterCombining(ByVal character As String) As Boolean
        Dim category As UnicodeCategory = GetCategory(character)
        Return category = UnicodeCategory.SpacingCombiningMark OrElse category = UnicodeCategory.EnclosingMark
    End Function

    ''' <summary>
    ''' A spacing mark, which overlaps the character before it, so the positions after it are drawn
    ''' a little closer.
    ''' </summary>
    Public Function IsCharacterCombiningWithReduction(ByVal character As String) As Boolean
        Return GetCategory(character) = UnicodeCategory.SpacingCombiningMark
    End Function

    Private Function GetCategory(ByVal character As String) As UnicodeCategory
        If String.IsNullOrEmpty(character) Then Return UnicodeCategory.OtherNotAssigned
        Return Char.GetUnicodeCategory(character, 0)
    End Function

#End Region

#Region "  Alignment  "

    Public Function GetSystemTextAlignmentFromEnumeration(ByVal alignment As TableAlignmentEnumeration) As HorizontalAlignment
        Select Case alignment
            Case TableAlignmentEnumeration.Center
                Return HorizontalAlignment.Center
            Case TableAlignmentEnumeration.Right
                Return HorizontalAlignment.Right
            Case Else
                Return HorizontalAlignment.Left
        End Select
    End Function

    Public Function GetTableAlignmentEnumerationFromSystemAlignment(ByVal alignment As HorizontalAlignment) As TableAlignmentEnumeration
        Select Case alignment
            Case HorizontalAlignment.Center
                Return TableAlignmentEnumeration.Center
            Case HorizontalAlignment.Right
                Return TableAlignmentEnumeration.Right
            Case Else
                Return TableAlignmentEnumeration.Left
        End Select
    End Function

#End Region

#Region "  Measuring  "

    ''' <summary>
    ''' The width of the glyphs alone, without the padding GDI+ adds around a string and without
    ''' trailing spaces, rounded up.
    ''' </summary>
    Public Function GetNonBufferedStringWidth(ByVal text As String, ByVal myFont As Font) As Integer
        Return CInt(Math.Ceiling(GetNonBufferedStringWidthAsDecimal(text, myFont)))
    End Function

    Public Function GetNonBufferedStringWidthAsDecimal(ByVal text As String, ByVal myFont As Font) As Decimal
        Return MeasureWidth(text, myFont, StringFormat.GenericTypographic)
    End Function

    ''' <summary>
    ''' The typographic width including trailing spaces, so a word keeps the space after it.
    ''' </summary>
    Public Function GetBufferedStringWidthSlim(ByVal text As String, ByVal myFont As Font) As Decimal
        Using format As StringFormat = CType(StringFormat.GenericTypographic.Clone, StringFormat)
            format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Return MeasureWidth(text, myFont, format)
        End Using
    End Function

    ''' <summary>
    ''' The width with the padding GDI+ adds on both sides of a string.
    ''' </summary>
    Public Function GetBufferedStringWidthWide(ByVal text As String, ByVal myFont As Font) As Decimal
        Return MeasureWidth(text, myFont, StringFormat.GenericDefault)
    End Function

    ''' <summary>
    ''' The height of one line of the font, whatever the text.
    ''' </summary>
    Public Function GetSingleLineStringHeight(ByVal text As String, ByVal myFont As Font) As Decimal
        SyncLock m_measureGraphics
            Return CDec(myFont.GetHeight(m_measureGraphics)) * MyGlobalVariables.CurrentDrawingScaleFactor
        End SyncLock
    End Function

    ''' <summary>
    ''' The height of the text wrapped at the width (in drawing units).
    ''' </summary>
    Public Function GetMultiLineStringHeight(ByVal text As String, ByVal myFont As Font, ByVal width As Decimal) As Decimal
        Dim layoutWidth As Integer = Math.Max(1, CInt(width / MyGlobalVariables.CurrentDrawingScaleFactor))
        SyncLock m_measureGraphics
            Return CDec(m_measureGraphics.MeasureString(text, myFont, layoutWidth).Height) * MyGlobalVariables.CurrentDrawingScaleFactor
        End SyncLock
    End Function

    Private Function MeasureWidth(ByVal text As String, ByVal myFont As Font, ByVal format As StringFormat) As Decimal
        If String.IsNullOrEmpty(text) Then Return 0
        SyncLock m_measureGraphics
            Return CDec(m_measureGraphics.MeasureString(text, myFont, PointF.Empty, format).Width) * MyGlobalVariables.CurrentDrawingScaleFactor
        End SyncLock
    End Function

    ''' <summary>
    ''' The bubble diameter: the bubble size in drawing units, made large enough for its label when
    ''' labels are drawn inside the bubbles.
    ''' </summary>
    Public Function GetEllipseDiameter(ByVal bubbleSize As Integer, ByVal labelFont As Font, ByVal labelsInBubbles As Boolean) As Decimal
        Dim diameter As Decimal = ScalingUtilities.ScaleDrawingValue(CDec(bubbleSize))
        If labelsInBubbles Then
            diameter = Math.Max(diameter, GetSingleLineStringHeight("W", labelFont))
            diameter = Math.Max(diameter, GetBufferedStringWidthWide("W", labelFont))
        End If
        Return diameter
    End Function

#End Region

End Module
