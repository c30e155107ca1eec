Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath

''' <summary>
''' Page-wide layout settings of the printed test (also used by the answer key): columns, lines,
''' numbering, bubbles, spacing, marks and the page border. Spacing values are in hundredths of an
''' inch and are scaled when used. The Marks* widths marked XmlIgnore are worked out by the
''' document on every build and are not saved.
''' </summary>
Public Class DocumentLayoutProperties
    Implements IDisposable

    ''' <summary>
    ''' Each multi-part answer label receives this color along with HiddenTextColor,
    ''' AnswerLinesVisible, AnswerLineColor and AllowTrailingLineReturns.
    ''' </summary>
    <Category("Text"), DisplayName("Answer Key Text Color")> Public Property KeyTextColor As Color = Color.Red
    <Category("Text"), DisplayName("Hidden Text Color")> Public Property HiddenTextColor As Color = Color.DodgerBlue
    ''' <summary>
    ''' Defaults to False. It is passed as the last argument of each multi-part answer label.
    ''' </summary>
    <Category("Text"), DisplayName("Allow Trailing Line Returns")> Public Property AllowTrailingLineReturns As Boolean
    ''' <summary>
    ''' Has no initializer, so a new layout starts at 0.
    ''' </summary>
    <Category("Text"), DisplayName("Line Spacing")> Public Property LineSpacing As Integer

    ''' <summary>
    ''' DocumentMultiPart reads this twice: once to choose the padding added below the item, and
    ''' once when it builds each answer label.
    ''' </summary>
    <Category("Answer Lines"), DisplayName("Visible")> Public Property AnswerLinesVisible As Boolean = True
    <Category("Answer Lines"), DisplayName("Color")> Public Property AnswerLineColor As Color = Color.Black

    ''' <summary>
    ''' Defaults to a single column.
    ''' </summary>
    <Category("Columns"), DisplayName("Columns")> Public Property Columns As DocumentColumnEnumeration = DocumentColumnEnumeration.One
    <Category("Columns"), DisplayName("Line Visible")> Public Property ColumnLineVisible As Boolean = True
    <Category("Columns"), DisplayName("Line Color")> Public Property ColumnLineColor As Color = Color.DarkGray
    ''' <summary>
    ''' Defaults to 10 for the top and 10 for the bottom, in the class's hundredths of an inch.
    ''' </summary>
    <Category("Columns"), DisplayName("Top Padding")> Public Property ColumnPaddingTop As Integer = 10
    <Category("Columns"), DisplayName("Bottom Padding")> Public Property ColumnPaddingBottom As Integer = 10

    ''' <summary>
    ''' This is the text form of QuestionNumberingFont. The Font itself is hidden from the grid and
    ''' marked XmlIgnore, so the grid shows and edits this string instead.
    ''' </summary>
    <Category("Numbering"), DisplayName("Question Numbering Font")> Public Property EditQuestionNumberingFont As String
        Get
            Return FontText(QuestionNumberingFont)
        End Get
        Set(value As String)
            ' Text that does not parse to a font returns QuestionNumberingFont, so the assignment
            ' leaves the font unchanged. Text such as "Arial, 10, Bold" replaces it with the
            ' parsed font.
            QuestionNumberingFont = ParseFont(value, QuestionNumberingFont)
        End Set
    End Property
    ''' <summary>
    ''' New sets this to a clone of the application's numbering font, so it is never Nothing on a
    ''' fresh object.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property QuestionNumberingFont As Font
    <Category("Numbering"), DisplayName("Question Numbering Color")> Public Property QuestionNumberingColor As Color = Color.Black
    ''' <summary>
    ''' This follows the same text-to-font pattern as EditQuestionNumberingFont. The font behind it
    ''' sizes and draws the part letters of DocumentMultiPart.
    ''' </summary>
    <Category("Numbering"), DisplayName("Element Numbering Font")> Public Property EditElementNumberingFont As String
        Get
            Return FontText(ElementNumberingFont)
        End Get
        Set(value As String)
            ElementNumberingFont = ParseFont(value, ElementNumberingFont)
        End Set
    End Property
    <Browsable(False), XmlIgnore()> Public Property ElementNumberingFont As Font
    <Category("Numbering"), DisplayName("Element Numbering Color")> Public Property ElementNumberingColor As Color = Color.Black
    ''' <summary>
    ''' DocumentMultiPart combines the style and the format in two places: to build each part's
    ''' letter and to measure the single width shared by all letters.
    ''' </summary>
    <Category("Numbering"), DisplayName("Element Numbering Style")> Public Property ElementNumberingStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase
    <Category("Numbering"), DisplayName("Element Numbering Format")> Public Property ElementNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.Period

    ''' <summary>
    ''' Bubbles are shown by default, sized 16 in the class's hundredths of an inch.
    ''' </summary>
    <Category("Bubbles"), DisplayName("Visible")> Public Property BubblesVisible As Boolean = True
    <Category("Bubbles"), DisplayName("Size")> Public Property BubbleSize As Integer = 16
    ''' <summary>
    ''' This follows the same text-to-font pattern as EditQuestionNumberingFont. Invalid text keeps
    ''' the current label font.
    ''' </summary>
    <Category("Bubbles"), DisplayName("Label Font")> Public Property EditBubbleLabelFont As String
        Get
            Return FontText(BubbleLabelFont)
        End Get
        Set(value As String)
            BubbleLabelFont = ParseFont(value, BubbleLabelFont)
        End Set
    End Property
    <Browsable(False), XmlIgnore()> Public Property BubbleLabelFont As Font
    <Category("Bubbles"), DisplayName("Label Color")> Public Property BubbleLabelColor As Color = Color.Black
    <Category("Bubbles"), DisplayName("Color")> Public Property BubbleColor As Color = Color.Black
    <Category("Bubbles"), DisplayName("Answer Key Color")> Public Property KeyBubbleColor As Color = Color.Red
    <Category("Bubbles"), DisplayName("Label Style")> Public Property BubbleLabelStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Uppercase
    <Category("Bubbles"), DisplayName("Label Format")> Public Property BubbleNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.Period
    <Category("Bubbles"), DisplayName("Labels in Bubbles")> Public Property LabelsInBubbles As Boolean

    ''' <summary>
    ''' Defaults to 20, that is 0.2 inch before scaling.
    ''' </summary>
    <Category("Spacing"), DisplayName("Item Spacing")> Public Property ItemSpacing As Integer = 20
    <Category("Spacing"), DisplayName("Indent")> Public Property Indent As Integer
    ''' <summary>
    ''' Defaults to 5. DocumentMultiPart uses SubIndent to place part text after the letter column.
    ''' </summary>
    <Category("Spacing"), DisplayName("Sub Indent")> Public Property SubIndent As Integer = 5
    <Category("Spacing"), DisplayName("Element Spacing")> Public Property VerticalElementSpacing As Integer = 5

    ''' <summary>
    ''' Marks are hidden by default, while their font, color, alignment and indent keep their own
    ''' defaults.
    ''' </summary>
    <Category("Marks"), DisplayName("Visible")> Public Property MarksVisible As Boolean
    ''' <summary>
    ''' This follows the same text-to-font pattern as EditQuestionNumberingFont, applied to
    ''' MarksFont.
    ''' </summary>
    <Category("Marks"), DisplayName("Font")> Public Property EditMarksFont As String
        Get
            Return FontText(MarksFont)
        End Get
        Set(value As String)
            MarksFont = ParseFont(value, MarksFont)
        End Set
    End Property
    <Browsable(False), XmlIgnore()> Public Property MarksFont As Font
    <Category("Marks"), DisplayName("Color")> Public Property MarksColor As Color = Color.Black
    <Category("Marks"), DisplayName("Alignment")> Public Property MarksAlignment As AlignmentEnumeration = AlignmentEnumeration.Right
    <Category("Marks"), DisplayName("Indent")> Public Property MarksIndent As Integer = 10
    <Browsable(False), XmlIgnore()> Public Property MarksMaxWidth As Decimal
    <Browsable(False), XmlIgnore()> Public Property MarksPadding As Decimal
    <Browsable(False), XmlIgnore()> Public Property MarksLineWidth As Decimal

    ''' <summary>
    ''' Defaults to None. FirstPage and AllPages are the other choices.
    ''' </summary>
    <Category("Page Border"), DisplayName("Visibility")> Public Property PageBorderVisibility As PageBorderEnumeration = PageBorderEnumeration.None
    <Category("Page Border"), DisplayName("Color")> Public Property PageBorderColor As Color = Color.Black
    <Category("Page Border"), DisplayName("Line Width")> Public Property PageBorderLineWidth As Integer = 1
    <Category("Page Border"), DisplayName("Rounded")> Public Property PageBorderRounded As Boolean
    ''' <summary>
    ''' WriteProperties and ReadProperties handle this object separately from the general property
    ''' pass, under the name PageBorderPadding.
    ''' </summary>
    <Category("Page Border"), DisplayName("Padding"), TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property PageBorderPadding As New PaddingProperties2

    ''' <summary>
    ''' The numbering fonts start as clones of the application's document numbering font and the
    ''' marks font as a clone of its marks font, so the defaults are never shared or disposed here.
    ''' </summary>
    Public Sub New()
        ' The first three fonts begin equal but are separate clones. Replacing one through its
        ' Edit property therefore leaves the other two as they are.
        QuestionNumberingFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
        ElementNumberingFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
        BubbleLabelFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
        MarksFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Font.Clone, Font)
    End Sub

    ''' <summary>
    ''' The "Name, Size, Style" text the property grid edits for a font.
    ''' </summary>
    Friend Shared Function FontText(value As Font) As String
        ' A font that is Nothing gives empty text, so the grid shows a blank value instead of
        ' failing.
        If value Is Nothing Then Return String.Empty
        ' A 10-point bold Arial gives "Arial, 10, Bold". A combined style lists its flag names
        ' joined by commas, for example "Arial, 10, Bold, Italic".
        Return value.Name & ", " & value.Size & ", " & value.Style.ToString
    End Function

    ''' <summary>
    ''' Text that does not name a valid font leaves the current font in place.
    ''' </summary>
    Friend Shared Function ParseFont(text As String, current As Font) As Font
        Dim result As Font = FontUtilities.GetFontFromPropertyString(text)
        ' Returning current lets every Edit setter assign the result unconditionally: a failed
        ' parse reassigns the same font.
        If result Is Nothing Then Return current
        Return result
    End Function

    ''' <summary>
    ''' A writer that is Nothing is returned as it is and nothing is written. Otherwise the method
    ''' writes one DocumentLayout element holding the general properties followed by the padding,
    ''' and returns the writer for chaining.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' ReadProperties selects a DocumentLayout child in the same namespace, so this name
            ' and namespace must stay in step with it.
            writer.WriteStartElement("DocumentLayout", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = PageBorderPadding.WriteProperties(writer, "PageBorderPadding")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Settings missing from the file keep their current values. Always returns True.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator, source As Integer) As Boolean
        ' The iterator must be positioned on the node that contains the DocumentLayout element.
        ' Only its direct children are searched.
        Dim layoutIterator As XPathNodeIterator = iterator.Current.SelectChildren("DocumentLayout", "http://www.zallalor.com")
        ' MoveNext places the new iterator on the first DocumentLayout element, and both reads
        ' below start from that element.
        layoutIterator.MoveNext()
        XmlUtilities.ReadProperties(layoutIterator, Me)
        ' The padding is read from the same layout element under the name WriteProperties gave it.
        PageBorderPadding.ReadProperties(layoutIterator, "PageBorderPadding")
        Return True
    End Function

    ''' <summary>
    ''' The answer key shares this object with the document, so the fonts are left to the
    ''' collector rather than disposed here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
