Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath

''' <summary>
''' Page-wide layout settings of the answer sheet: columns, lines, numbering, bubbles, spacing and
''' marks. Spacing values are in hundredths of an inch and are scaled when used. The Marks* widths
''' marked XmlIgnore are worked out on every build and are not saved.
''' </summary>
Public Class AnswerSheetLayoutProperties
    Implements IDisposable

    ''' <summary>
    ''' Answers on the key are drawn in this color by the list, multi-part and box elements.
    ''' </summary>
    <Category("Text"), DisplayName("Answer Key Text Color")> Public Property KeyTextColor As Color = Color.Red
    <Category("Text"), DisplayName("Hidden Text Color")> Public Property HiddenTextColor As Color = Color.DodgerBlue
    ''' <summary>
    ''' This value and LineSpacing are passed to every answer text label the elements build.
    ''' </summary>
    <Category("Text"), DisplayName("Allow Trailing Line Returns")> Public Property AllowTrailingLineReturns As Boolean
    <Category("Text"), DisplayName("Line Spacing")> Public Property LineSpacing As Integer

    ''' <summary>
    ''' When False, box elements skip their line, and text answers receive the value for their own
    ''' answer lines.
    ''' </summary>
    <Category("Answer Lines"), DisplayName("Visible")> Public Property AnswerLinesVisible As Boolean = True
    <Category("Answer Lines"), DisplayName("Color")> Public Property AnswerLineColor As Color = Color.Black
    <Category("Answer Lines"), DisplayName("Length")> Public Property AnswerLineLength As AnswerLineLengthEnumeration = AnswerLineLengthEnumeration.Auto

    ''' <summary>
    ''' BuildView lays out pages with Columns + 1 columns.
    ''' </summary>
    <Category("Columns"), DisplayName("Columns")> Public Property Columns As FourColumnEnumeration = FourColumnEnumeration.Two
    <Category("Columns"), DisplayName("Lines Visible")> Public Property ColumnVerticalLinesVisible As Boolean = True
    <Category("Columns"), DisplayName("Line Color")> Public Property ColumnLineColor As Color = Color.DarkGray
    <Category("Columns"), DisplayName("Top Padding")> Public Property ColumnPaddingTop As Integer = 10
    <Category("Columns"), DisplayName("Bottom Padding")> Public Property ColumnPaddingBottom As Integer = 10

    ''' <summary>
    ''' The grid edits each font through a text property like this one. The Font behind it is hidden
    ''' from the grid by Browsable(False) and marked XmlIgnore.
    ''' </summary>
    <Category("Numbering"), DisplayName("Question Numbering Font")> Public Property EditQuestionNumberingFont As String
        Get
            ' The getter returns the text form of the font, and the setter passes the current font
            ' to ParseFont together with the new text.
            Return DocumentLayoutProperties.FontText(QuestionNumberingFont)
        End Get
        Set(value As String)
            QuestionNumberingFont = DocumentLayoutProperties.ParseFont(value, QuestionNumberingFont)
        End Set
    End Property
    ''' <summary>
    ''' BuildView measures the highest question number in this font to get the numbering width
    ''' shared by all entries.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property QuestionNumberingFont As Font
    <Category("Numbering"), DisplayName("Question Numbering Color")> Public Property QuestionNumberingColor As Color = Color.Black
    <Category("Numbering"), DisplayName("Element Numbering Font")> Public Property EditElementNumberingFont As String
        Get
            Return DocumentLayoutProperties.FontText(ElementNumberingFont)
        End Get
        Set(value As String)
            ElementNumberingFont = DocumentLayoutProperties.ParseFont(value, ElementNumberingFont)
        End Set
    End Property
    ''' <summary>
    ''' Box and statement elements draw their letters in this font, and box elements draw their
    ''' answers in it too.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property ElementNumberingFont As Font
    <Category("Numbering"), DisplayName("Element Numbering Color")> Public Property ElementNumberingColor As Color = Color.Black
    <Category("Numbering"), DisplayName("Element Numbering Style")> Public Property ElementNumberingStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase
    <Category("Numbering"), DisplayName("Element Numbering Format")> Public Property ElementNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.Period

    <Category("Bubbles"), DisplayName("Visible")> Public Property BubblesVisible As Boolean = True
    ''' <summary>
    ''' The bubble size is in hundredths of an inch, like the spacing values, and is scaled when
    ''' used.
    ''' </summary>
    <Category("Bubbles"), DisplayName("Size")> Public Property BubbleSize As Integer = 16
    ''' <summary>
    ''' The statement element scales this value and adds it after each of its two bubbles.
    ''' </summary>
    <Category("Bubbles"), DisplayName("Spacing")> Public Property BubbleSpacing As Integer = 6
    <Category("Bubbles"), DisplayName("Label Font")> Public Property EditBubbleLabelFont As String
        Get
            Return DocumentLayoutProperties.FontText(BubbleLabelFont)
        End Get
        Set(value As String)
            BubbleLabelFont = DocumentLayoutProperties.ParseFont(value, BubbleLabelFont)
        End Set
    End Property
    <Browsable(False), XmlIgnore()> Public Property BubbleLabelFont As Font
    <Category("Bubbles"), DisplayName("Label Color")> Public Property BubbleLabelColor As Color = Color.Black
    <Category("Bubbles"), DisplayName("Color")> Public Property BubbleColor As Color = Color.Black
    <Category("Bubbles"), DisplayName("Answer Key Color")> Public Property KeyBubbleColor As Color = Color.Red
    <Category("Bubbles"), DisplayName("Label Style")> Public Property BubbleNumberingStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Uppercase
    <Category("Bubbles"), DisplayName("Label Format")> Public Property BubbleNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.None
    ''' <summary>
    ''' When True, each bubble label is sized to the bubble and centred in it. When False, it sits
    ''' beside the bubble at its natural size.
    ''' </summary>
    <Category("Bubbles"), DisplayName("Labels in Bubbles")> Public Property LabelsInBubbles As Boolean = True

    ''' <summary>
    ''' BuildView scales this value once and adds it below every entry it places.
    ''' </summary>
    <Category("Spacing"), DisplayName("Item Spacing")> Public Property ItemSpacing As Integer = 10
    <Category("Spacing"), DisplayName("Indent")> Public Property Indent As Integer
    ''' <summary>
    ''' Elements scale this value for the gap between the letter's numbering width and the answer.
    ''' </summary>
    <Category("Spacing"), DisplayName("Sub Indent")> Public Property SubIndent As Integer = 5
    <Category("Spacing"), DisplayName("Vertical Element Spacing")> Public Property VerticalElementSpacing As Integer = 5
    <Category("Spacing"), DisplayName("Horizontal Element Spacing")> Public Property HorizontalElementSpacing As Integer = 10
    <Category("Spacing"), DisplayName("Picture Bottom Padding")> Public Property PictureBottomPadding As Integer = 5

    <Category("Marks"), DisplayName("Visible")> Public Property MarksVisible As Boolean
    <Category("Marks"), DisplayName("Font")> Public Property EditMarksFont As String
        Get
            Return DocumentLayoutProperties.FontText(MarksFont)
        End Get
        Set(value As String)
            MarksFont = DocumentLayoutProperties.ParseFont(value, MarksFont)
        End Set
    End Property
    ''' <summary>
    ''' BuildView measures each active question's MarksValue in this font to find the widest.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property MarksFont As Font
    <Category("Marks"), DisplayName("Color")> Public Property MarksColor As Color = Color.Black
    <Category("Marks"), DisplayName("Alignment")> Public Property MarksAlignment As AlignmentEnumeration = AlignmentEnumeration.Right
    <Category("Marks"), DisplayName("Indent")> Public Property MarksIndent As Integer = 10
    ''' <summary>
    ''' BuildView resets and fills these three on each build. MarksPadding is MarksMaxWidth plus the
    ''' scaled MarksIndent, and MarksLineWidth equals MarksMaxWidth.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property MarksMaxWidth As Decimal
    <Browsable(False), XmlIgnore()> Public Property MarksPadding As Decimal
    <Browsable(False), XmlIgnore()> Public Property MarksLineWidth As Decimal

    ''' <summary>
    ''' The fonts start as clones of the application's answer sheet numbering and marks fonts.
    ''' </summary>
    Public Sub New()
        ' Each font is cloned, so editing one of this layout's fonts leaves the application
        ' defaults and the other three fonts untouched.
        QuestionNumberingFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
        ElementNumberingFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
        BubbleLabelFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
        MarksFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Font.Clone, Font)
    End Sub

    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' The settings are written inside an AnswerSheetLayout element, which ReadProperties
            ' finds by the same name and namespace.
            writer.WriteStartElement("AnswerSheetLayout", "http://www.zallalor.com")
            ' The empty prefix writes the properties directly inside that element.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Settings missing from the file keep their current values. Always returns True.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator) As Boolean
        ' Only the first AnswerSheetLayout child of the current node is read.
        Dim layoutIterator As XPathNodeIterator = iterator.Current.SelectChildren("AnswerSheetLayout", "http://www.zallalor.com")
        layoutIterator.MoveNext()
        XmlUtilities.ReadProperties(layoutIterator, Me)
        Return True
    End Function

    ''' <summary>
    ''' Holds nothing that needs releasing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
