' Holds the per-question-type layout settings (multiple choice, true/false, statements, matching,
' list, multi-part, checklist, list prompts, order, short and long answer, table and fill blanks)
' and shows them in a property grid by category, display name and description. Numeric settings
' carry a range attribute for the editor. The constructor seeds the word bank font and color from
' the application's default fonts. WriteProperties and ReadProperties store everything inside one
' QuestionItems element: first the general properties through a shared utility, then the word
' bank's own properties, read back in that same order. Dispose releases the word bank font that
' this object cloned.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.Enumerations

''' <summary>
''' Each instance owns a cloned Font through FBWordBank, so it should be disposed when no longer
''' needed.
''' </summary>
Public Class DocumentQuestionItemProperties
    Implements IDisposable

#Region "    Public Properties"

    ''' <summary>
    ''' The multiple-choice defaults are two columns in a row layout, with images to the left of the
    ''' text.
    ''' </summary>
    <Browsable(True), Category("Multiple Choice"), DisplayName("Columns"), Description("Specifies the number of columns the choices are displayed in.")>
    Public Property MCColumns As SixColumnEnumeration = SixColumnEnumeration.Two

    <Browsable(True), Category("Multiple Choice"), DisplayName("Layout"), Description("Specifies the layout orientation of the choices.")>
    Public Property MCElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("Multiple Choice"), DisplayName("Choices Image Alignment"), Description("Sets the alignment of images associated with the choices.")>
    Public Property MCElementImageAlignment As ElementImageLayoutEnumeration = ElementImageLayoutEnumeration.LeftofText

    <Browsable(True), Category("Multiple Choice"), DisplayName("Alternate Numbering"), Description("Determines whether the choice numbering is alternated between odd and even choices.")>
    Public Property MCAlternateNumbering As Boolean

    <Browsable(True), Category("Multiple Choice"), DisplayName("Lettering Format"), Description("Specifies the lettering format for the choice numbering when a letter style is selected. Does not apply if the numeric numbering style is selected.")>
    Public Property MCLettering As MultipleChoiceLetteringFormatEnumeration = MultipleChoiceLetteringFormatEnumeration.Normal

    ''' <summary>
    ''' This property is no longer visible and only used for legacy serialization of answer circle visibility when loading
    ''' </summary>
    <Browsable(False), XmlElement, Description("Determines whether the choice bubbles (circles) are shown on the document.")>
    Public Property MCAnswerCirclesVisible As Boolean = True

    ''' <summary>
    ''' Only the exact, case-sensitive strings "1 Column" and "2 Columns" are mapped. Any other
    ''' text, such as "3 Columns", leaves MCColumns at its current value.
    ''' </summary>
    Public Sub MC_LegacyValueToColumns(value As String)
        Select Case value
            Case "1 Column"
                Me.MCColumns = SixColumnEnumeration.One
            Case "2 Columns"
                Me.MCColumns = SixColumnEnumeration.Two
        End Select

    End Sub

    ''' <summary>
    ''' True/false uses the document column enumeration, unlike the six- and four-column
    ''' enumerations used by the other groups. Its default is one column.
    ''' </summary>
    <Browsable(True), Category("True False"), DisplayName("Columns"), Description("Specifies the number of columns the true false choices are displayed in.")>
    Public Property TFColumns As DocumentColumnEnumeration = DocumentColumnEnumeration.One
    ''' <summary>
    ''' This mirrors MC_LegacyValueToColumns and targets TFColumns. Strings it does not recognise
    ''' leave the current value untouched.
    ''' </summary>
    Public Sub TFLegacyValueToColumns(value As String)
        Select Case value
            Case "1 Column"
                Me.TFColumns = DocumentColumnEnumeration.One
            Case "2 Columns"
                Me.TFColumns = DocumentColumnEnumeration.Two
        End Select
    End Sub

    <Browsable(True), Category("Statements"), DisplayName("Columns"), Description("Specifies the number of columns the statements are displayed in.")>
    Public Property STColumns As FourColumnEnumeration = FourColumnEnumeration.One

    <Browsable(True), Category("Statements"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property STElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("Statements"), DisplayName("Header True"), Description("Determine the text for the true answers header.")>
    Public Property STHeader1 As String = "T"

    <Browsable(True), Category("Statements"), DisplayName("Header False"), Description("Determine the text for the false answers header.")>
    Public Property STHeader2 As String = "F"

    ''' <summary>
    ''' The range attribute only guides the editor. This auto-property does no clamping, so code can
    ''' store values outside 0 to 20.
    ''' </summary>
    <Browsable(True), Category("Statements"), DisplayName("Header Spacing"), Description("Specifies the horizontal spacing between the headers or, if the headers are not present, the spacing between the bubbles . Range 0 to 20."), RadRange(0, 20)>
    Public Property STHeaderSpacing As Integer = 10

    <Browsable(True), Category("Matching"), DisplayName("Columns"), Description("Specifies the number of columns the matching elements are displayed in.")>
    Public Property MAColumns As FourColumnEnumeration = FourColumnEnumeration.One

    <Browsable(True), Category("Matching"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property MAElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("Matching"), DisplayName("Items Image Alignment"), Description("Sets the alignment of images associated with the items.")>
    Public Property MAElementImageAlignment As ElementImageLayoutEnumeration = ElementImageLayoutEnumeration.LeftofText

    <Browsable(True), Category("Matching"), DisplayName("Matching Numbering Style"), Description("Specifies the secondary numbering style for the match elements.")>
    Public Property MASecondaryNumberingStyleDMA As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase

    ''' <summary>
    ''' The percentage goes to the left part, and the right part gets the remainder. The default of
    ''' 50 splits the element evenly, while 30 would give 30% and 70%.
    ''' </summary>
    <Browsable(True), Category("Matching"), DisplayName("Column Width Percent"), Description("Sets the width of the left match element part as a percentage of the whole match element. The second part is sized accordingly. Valid range is 20% to 80%."), RadRange(20, 80)>
    Public Property MAColumnWidth As Integer = 50

    <Browsable(True), Category("List"), DisplayName("Columns"), Description("Specifies the number of columns the list items are displayed in.")>
    Public Property LIColumns As SixColumnEnumeration = SixColumnEnumeration.One

    <Browsable(True), Category("List"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property LIElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("List"), DisplayName("Extend Answer Lines"), Description("If checked, the length of the answer lines is always extended to the width of the column. If unchecked, the length of the answer lines matches the length of the longest list item.")>
    Public Property LIExtendLines As Boolean = True

    <Browsable(True), Category("Multi-Part"), DisplayName("Show Marks for Each Part"), Description("If checked, the possible marks assigned for each part of the question will be shown if Show Marks is also enabled in the Layout options.")>
    Public Property MPShowPartMarks As Boolean = True

    <Browsable(True), Category("Multi-Part"), DisplayName("Hide Answers and Lines"), Description("If checked, the answer will not be shown on the test document key and lines for the answer will not be shown on the test document. Only the question will be displayed.")>
    Public Property MPHideAnswer As Boolean

    ''' <summary>
    ''' The unit is hundredths of an inch, so the maximum of 50 adds half an inch between answer
    ''' lines. The default of 0 adds nothing.
    ''' </summary>
    <Browsable(True), Category("Multi-Part"), DisplayName("Answer Text Line Spacing"), Description("Sets additional spacing between the answer text lines in hundredths of an inch. Range 0 to 50."), RadRange(0, 50)>
    Public Property MPAnswerLineSpacing As Integer

    <Browsable(True), Category("Checklist"), DisplayName("Columns"), Description("Specifies the number of columns the checklist items are displayed in.")>
    Public Property CLColumns As SixColumnEnumeration = SixColumnEnumeration.One

    <Browsable(True), Category("Checklist"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property CLElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("List Prompts"), DisplayName("Columns"), Description("Specifies the number of columns the list items are displayed in.")>
    Public Property LPColumns As FourColumnEnumeration = FourColumnEnumeration.One

    <Browsable(True), Category("List Prompts"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property LPElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    ''' <summary>
    ''' Unlike matching, list prompts start at 25, which leaves 75% for the right column.
    ''' </summary>
    <Browsable(True), Category("List Prompts"), DisplayName("Column Width Percent"), Description("Sets the width of the left column as a percentage of the whole. The right column is sized accordingly. Valid range is 20% to 80%."), RadRange(20, 80)>
    Public Property LPColumnWidth As Integer = 25

    <Browsable(True), Category("List Prompts"), DisplayName("Prompt Order"), Description("Specifies the order the prompt and answer are displayed in: prompt precedes answer or answer precedes prompt.")>
    Public Property LPPromptOrder As PromptOrderEnumeration = PromptOrderEnumeration.Prompt

    <Browsable(True), Category("Order"), DisplayName("Columns"), Description("Specifies the number of columns the order items are displayed in.")>
    Public Property ORColumns As FourColumnEnumeration = FourColumnEnumeration.One

    <Browsable(True), Category("Order"), DisplayName("Layout"), Description("Specifies the layout orientation of the question elements.")>
    Public Property ORElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row

    <Browsable(True), Category("Order"), DisplayName("Items Image Alignment"), Description("Sets the alignment of images associated with the items.")>
    Public Property ORElementImageAlignment As ElementImageLayoutEnumeration = ElementImageLayoutEnumeration.LeftofText

    <Browsable(True), Category("Short Answer"), DisplayName("Hide Answers and Lines"), Description("If checked, the answer will not be shown on the test document key and lines for the answer will not be shown on the test document. Any image assigned to the answer will also not be shown. Only the question will be displayed.")>
    Public Property SAHideAnswer As Boolean

    <Browsable(True), Category("Short Answer"), DisplayName("Answer Text Line Spacing"), Description("Sets additional spacing between the answer text lines in hundredths of an inch. Range 0 to 50."), RadRange(0, 50)>
    Public Property SAAnswerLineSpacing As Integer

    <Browsable(True), Category("Table"), DisplayName("Allow Numbering"), Description("If checked, document numbering will be included for answers in the table.")>
    Public Property TQAllowNumbering As Boolean

    ''' <summary>
    ''' Table padding defaults to 4. Like the other ranges, the limit of 0 to 50 is enforced only by
    ''' the editor attribute.
    ''' </summary>
    <Browsable(True), Category("Table"), DisplayName("Padding"), Description("Sets padding between text and cell border. Range 0 to 50."), RadRange(0, 50)>
    Public Property TQPadding As Integer = 4

    <Browsable(True), Category("Table"), DisplayName("Auto-size Rows"), Description("If checked, rows will be automatically sized based on the contents in the row cells.")>
    Public Property TQAutoSizeRows As Boolean

    ''' <summary>
    ''' This is a System.Drawing.Color value type, so every instance starts with its own DimGray
    ''' copy.
    ''' </summary>
    <Browsable(True), Category("Table"), DisplayName("Table Line Color"), Description("Sets the color used to draw the table lines. Press the ellipsis button to display the color selection dialog.")>
    Public Property TQTableLineColor As System.Drawing.Color = Color.DimGray

    <Browsable(True), Category("Long Answer"), DisplayName("Hide Answers and Lines"), Description("If checked, the answer will not be shown on the test document key and lines for the answer will not be shown on the test document. Any image assigned to the answer will also not be shown. Only the question will be displayed.")>
    Public Property LAHideAnswer As Boolean

    <Browsable(True), Category("Long Answer"), DisplayName("Answer Text Line Spacing"), Description("Sets additional spacing between the answer text lines in hundredths of an inch. Range 0 to 50."), RadRange(0, 50)>
    Public Property LAAnswerLineSpacing As Integer

    <Browsable(True), Category("Fill Blanks"), DisplayName("Numbering Style"), Description("Specifies the numbering style for the blanked out text.")>
    Public Property FBElementNumberingStyle As FillBlanksNumberingStyleEnumeration = FillBlanksNumberingStyleEnumeration.Uppercase

    <Browsable(True), Category("Fill Blanks"), DisplayName("Numbering Decoration"), Description("Sets the enclosing decoration for the numbering.")>
    Public Property FBInlineNumberingDecoration As InlineNumberingDecoration = InlineNumberingDecoration.Parentheses

    ''' <summary>
    ''' Fill blanks starts with 2 hundredths of an inch of extra spacing, where the other line
    ''' spacing settings start at 0.
    ''' </summary>
    <Browsable(True), Category("Fill Blanks"), DisplayName("Extra Line Spacing"), Description("Sets additional spacing between the text lines in hundredths of an inch. Range 0 to 50."), RadRange(0, 50)>
    Public Property FBLineSpacing As Integer = 2

    ''' <summary>
    ''' The minimum of 1 is the setting that lets lines follow word length, as the description
    ''' states. The default is 10.
    ''' </summary>
    <Browsable(True), Category("Fill Blanks"), DisplayName("Answer Line Length"), Description("Set the minimum length of the answer lines based on character width and font size. To automatically set lines relative to word length set to smallest value. Valid range: 1 to 30"), RadRange(1, 30)>
    Public Property FBLineLength As Integer = 10

    <Browsable(True), Category("Fill Blanks"), DisplayName("Numbering Size"), Description("Sets the size for the numbering.")>
    Public Property FBInlineNumberingSize As InlineNumberingSize = InlineNumberingSize.Small

    ''' <summary>
    ''' The initializer runs before the constructor body, so FBWordBank already exists when New
    ''' assigns its font and color.
    ''' </summary>
    <Browsable(True), Category("Fill Blanks"), DisplayName("Word Bank"), Description("Sets options for the word bank."), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property FBWordBank As New WordBankProperties()

#End Region

#Region "    Public Subs"

    ''' <summary>
    ''' The default font is cloned, so this object owns a separate Font that Dispose can release
    ''' without touching the shared default. Clone returns Object, which is why DirectCast is
    ''' needed. The color is a value type and is assigned directly.
    ''' </summary>
    Public Sub New()
        FBWordBank.WordBankFont = DirectCast(RadFormWorkspace.AppSettings.MyDefaultFonts.WordBanks.Font.Clone(), Font)
        FBWordBank.WordBankColor = RadFormWorkspace.AppSettings.MyDefaultFonts.WordBanks.Color
    End Sub

    ''' <summary>
    ''' A Nothing writer is returned as is, and nothing is written. Otherwise the content is written
    ''' in this order: the QuestionItems start element, the general properties, the word bank and
    ''' then the end element. The writer returned by each call is the one used for the next step and
    ''' is also what the caller gets back.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As System.Xml.XmlWriter
        If writer IsNot Nothing Then
            ' ReadProperties selects this exact element name and namespace, so both sides must
            ' change together.
            writer.WriteStartElement("QuestionItems", "http://www.testmaker.example")
            'Serialize
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            'Word bank properties
            writer = Me.FBWordBank.WriteProperties(writer)
            ' The element is closed only after the word bank is written, so the word bank data is
            ' nested inside QuestionItems, where ReadProperties looks for it.
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' The method looks among the children of the iterator's current node, not the node itself, for
    ''' the QuestionItems element that WriteProperties produces. It moves to the first match and
    ''' hands the same iterator to the general reader and then to the word bank reader, matching the
    ''' write order. It returns True in every path that completes.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator, source As Integer) As Boolean
        ' The name and namespace must match those written in WriteProperties.
        Dim myIterator As XPathNodeIterator = iterator.Current.SelectChildren("QuestionItems", "http://www.testmaker.example")
        ' SelectChildren returns an iterator placed before the first match, so MoveNext is needed
        ' before Current refers to the element.
        myIterator.MoveNext()
        XmlUtilities.ReadProperties(myIterator, Me)
        'Word bank properties
        Me.FBWordBank.ReadProperties(myIterator)

        Return True
    End Function

#End Region

#Region "IDisposable Support"
    ''' <summary>
    ''' This flag is set after the first Dispose call. Later calls then skip the cleanup inside the
    ''' outer If.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Repeated calls do nothing further. When disposing, the word bank's own Font copy is
        ' released.
        If Not Me.disposedValue Then
            ' The font is released only on an explicit Dispose(True). It is never released on a
            ' call with disposing False.
            If disposing Then
                ' Both checks are needed because FBWordBank is a settable public property and its
                ' font might never have been assigned.
                If Me.FBWordBank IsNot Nothing AndAlso Me.FBWordBank.WordBankFont IsNot Nothing Then
                    Me.FBWordBank.WordBankFont.Dispose()
                End If
            End If
        End If
        ' The flag is set whether or not cleanup ran, so a first call with disposing False also
        ' blocks later font disposal.
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' This is the public entry point of the standard dispose pattern. Managed cleanup goes through
    ''' Dispose(True).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' This tells the garbage collector that finalization is not needed for this object,
        ' because cleanup has already been done here.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
