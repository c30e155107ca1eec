' Keeps one document's settings as child objects (layout, question items, design items, page
' settings, header, footer and title group) and moves them to and from XML. A new instance starts
' from its field initializers, then swaps in clones of the application's default header, footer
' and title group. WriteProperties writes a single DocumentOptions element: this class's own
' properties first, then each child's output in a fixed order, with header, footer and title group
' added only when extended is True. ReadProperties reads the same children in the same order when
' the global document version is 5. For any other version it loads a LegacyDocumentPropertiesV4
' object and copies its values across field by field.
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.Extensions

''' <summary>
''' Dispose disposes the layout, question item, design item, header, footer and title group objects
''' that the fields hold at that moment, including any instance assigned later through a property
''' setter.
''' </summary>
Public Class DocumentProperties
    Implements IDisposable


#Region "Private Variables"


#Region "Document Objects"
    ''' <summary>
    ''' The field initializer creates this object before the constructor body runs, so it is Nothing
    ''' only if a caller assigns Nothing through DocumentLayout. WriteProperties and ReadProperties
    ''' both call into it without checking.
    ''' </summary>
    Private _documentLayout As New DocumentLayoutProperties
    Private _myQuestionItems As New DocumentQuestionItemProperties
    Private _myDesignItems As New DocumentDesignItemProperties
    ''' <summary>
    ''' PageSettings is filled in place by ReadProperties and TransferLegacyProperties, so this
    ''' instance is the one that keeps the loaded paper and margin values.
    ''' </summary>
    Private _pageSettings As New MyPageSettings

    ''' <summary>
    ''' These three initial instances last only until the constructor body runs, which disposes each
    ''' one and replaces it with a clone of the application default.
    ''' </summary>
    Private _myHeaderProperties As HeaderProperties = New HeaderProperties
    Private _myFooterProperties As FooterProperties = New FooterProperties
    Private _myTitleGroupProperties As TitleGroupProperties = New TitleGroupProperties

#End Region

#End Region

#Region "Public Properties"

#Region "Document Properties"


    ''' <summary>
    ''' The document layout contains basic settings, such as number of columns, lines, marks, etc.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DocumentLayout() As DocumentLayoutProperties
        Get
            ' Returns the live instance, not a copy, so any change a caller makes alters this
            ' document's layout and what WriteProperties later saves.
            Return _documentLayout
        End Get
        Set(ByVal Value As DocumentLayoutProperties)
            ' Replaces the reference without disposing the previous object, and Dispose later acts
            ' only on whichever instance is current when it runs.
            _documentLayout = Value
        End Set
    End Property

    ''' <summary>
    ''' The MyQuestionItems property contains question item settings respective to this particular document.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyQuestionItems() As DocumentQuestionItemProperties
        Get
            ' The same live instance is read by ReadProperties and filled by the legacy transfer
            ' through its MC, TF, ST, MA, LI, CL, LP, OR, SA, LA and FB properties.
            Return _myQuestionItems
        End Get
        Set(ByVal Value As DocumentQuestionItemProperties)
            _myQuestionItems = Value
        End Set
    End Property

    ''' <summary>
    ''' The MyDesignItems property contains design item settings respective to this particular document.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyDesignItems() As DocumentDesignItemProperties
        Get
            ' TransferLegacyProperties writes into the nested STBorder, STPadding, TBBorder and
            ' TBPadding objects of this instance, so those sub-objects must exist before a legacy
            ' load.
            Return _myDesignItems
        End Get
        Set(ByVal Value As DocumentDesignItemProperties)
            _myDesignItems = Value
        End Set
    End Property

    ''' <summary>
    ''' The PageSettings property holds the MyPageSettings class instance that holds the paper size information.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PageSettings() As MyPageSettings
        Get
            Return _pageSettings
        End Get
        Set(ByVal Value As MyPageSettings)
            _pageSettings = Value
        End Set
    End Property

    ''' <summary>
    ''' The MyHeaderProperties property holds the HeaderProperties class instance that holds the settings for a Document Header.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyHeaderProperties() As HeaderProperties
        Get
            Return _myHeaderProperties
        End Get
        Set(ByVal Value As HeaderProperties)
            ' The constructor assigns here after disposing the initial header, and ReadProperties
            ' skips the header whenever this field holds Nothing.
            _myHeaderProperties = Value
        End Set
    End Property


    ''' <summary>
    ''' The MyFooterProperties property holds the FooterProperties class instance that holds the settings for a Document Footer.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyFooterProperties() As FooterProperties
        Get
            Return _myFooterProperties
        End Get
        Set(ByVal Value As FooterProperties)
            _myFooterProperties = Value
        End Set
    End Property

    ''' <summary>
    ''' The MyTitleGroupProperties property holds the TitleGroupProperties class instance that holds the settings for a Document TitleGroup.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyTitleGroupProperties() As TitleGroupProperties
        Get
            Return _myTitleGroupProperties
        End Get
        Set(ByVal Value As TitleGroupProperties)
            _myTitleGroupProperties = Value
        End Set
    End Property

#End Region


#End Region

#Region "New"
    ''' <summary>
    ''' Field initializers have already run, so the header, footer and title group fields hold fresh
    ''' instances. Each is disposed immediately before its replacement is assigned, which leaves
    ''' none of the originals live.
    ''' </summary>
    Public Sub New()
        _myHeaderProperties.Dispose()
        ' The clone gives this document its own header, so later edits, including a legacy
        ' transfer, do not change the application-wide default. A Nothing anywhere in the
        ' RadFormWorkspace.AppSettings chain throws here, and DirectCast throws if the clone is
        ' not a HeaderProperties.
        MyHeaderProperties = DirectCast(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentHeaderProperties.Clone, HeaderProperties)
        _myFooterProperties.Dispose()
        MyFooterProperties = DirectCast(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentFooterProperties.Clone, FooterProperties)
        _myTitleGroupProperties.Dispose()
        MyTitleGroupProperties = DirectCast(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentTitleGroupProperties.Clone, TitleGroupProperties)
    End Sub
#End Region

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' Saves an instance of DocumentProperties to an XML writer.
    ''' </summary>
    ''' <param name="writer">The XML writer</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function WriteProperties(ByVal writer As XmlWriter, ByVal extended As Boolean) As XmlWriter
        ' A Nothing writer skips all output and is returned as Nothing, so a chained caller gets
        ' no exception from this method.
        If writer IsNot Nothing Then
            ' Every value below is nested inside this one element. ReadProperties visits the same
            ' children in the same sequence.
            writer.WriteStartElement("DocumentOptions")

            'Write each property of ME
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            'Write each property of MyObject
            writer = DocumentLayout.WriteProperties(writer)
            ' Each child returns the writer it used, and reassigning the result keeps every later
            ' call on that same writer.
            writer = MyQuestionItems.WriteProperties(writer)
            writer = MyDesignItems.WriteProperties(writer)
            ' Page settings are written on both normal and extended saves, unlike the three
            ' objects below.
            writer = PageSettings.WriteProperties(writer)
            ' Header, footer and title group are written only for extended saves, each under its
            ' own element name. ReadProperties passes the same three names, DocumentHeader,
            ' DocumentFooter and DocumentTitleGroup.
            If extended Then
                writer = MyHeaderProperties.WriteProperties(writer, "DocumentHeader")
                writer = MyFooterProperties.WriteProperties(writer, "DocumentFooter")
                writer = MyTitleGroupProperties.WriteProperties(writer, "DocumentTitleGroup")
            End If

            ' Closes DocumentOptions. Each child write above must leave its own elements balanced,
            ' because XmlWriter closes the most recently opened element.
            writer.WriteEndElement()
        End If

        ' This is the writer passed in, or the one handed back by the last child call.
        Return writer
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' Loads an instance of DocumentProperties from an XML node iterator.
    ''' </summary>
    ''' <param name="myIterator">The XML node iterator</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function ReadProperties(ByVal myIterator As XPathNodeIterator, ByVal extended As Boolean, source As Integer) As Boolean
        ' Only a version equal to 5 takes this path. Any other value, for example 4 or 6, goes to
        ' the legacy branch below.
        If MyGlobalVariables.DocumentVersion = 5 Then
            'Fill each property of ME
            XmlUtilities.ReadProperties(myIterator, Me)

            'Fill each property of MyObject
            DocumentLayout.ReadProperties(myIterator, source)
            ' The source value goes to layout, question items and design items but not to page
            ' settings, which take only the iterator.
            MyQuestionItems.ReadProperties(myIterator, source)
            MyDesignItems.ReadProperties(myIterator, source)
            PageSettings.ReadProperties(myIterator)
            ' Reading with extended False leaves header, footer and title group exactly as the
            ' constructor cloned them from the application defaults.
            If extended Then
                ' Each of the three is skipped when its field is Nothing, which can happen only
                ' through an explicit assignment to the setter.
                If MyHeaderProperties IsNot Nothing Then MyHeaderProperties.ReadProperties(myIterator, "DocumentHeader")
                If MyFooterProperties IsNot Nothing Then MyFooterProperties.ReadProperties(myIterator, "DocumentFooter")
                If MyTitleGroupProperties IsNot Nothing Then MyTitleGroupProperties.ReadProperties(myIterator, "DocumentTitleGroup")
            End If
        Else
            'Instead bring in the data and prints using legacy values.

            Using legacyDocumentproperties As New LegacyDocumentPropertiesV4
                ' The legacy object reads the whole iterator itself and receives the same extended
                ' flag. None of this object's own readers run on this path.
                legacyDocumentproperties.ReadProperties(myIterator, extended)
                ' The copy must happen inside the Using block, before End Using disposes the
                ' legacy object. Fonts are cloned during the transfer so this document owns its
                ' own Font instances.
                Me.TransferLegacyProperties(legacyDocumentproperties)
            End Using

        End If


        ' Both branches reach this line, so the function returns True whenever it does not throw.
        ' Exceptions from any reader propagate to the caller.
        Return True

    End Function

    'Need to translate to new values
    Private Sub TransferLegacyProperties(legacyDocumentproperties As LegacyDocumentPropertiesV4)

        '**  Page
        Me.PageSettings.Landscape = legacyDocumentproperties.PageSettings.Landscape
        ' Page values are copied into the existing PageSettings instance rather than replacing it,
        ' so the reference held here stays the same. Any setting the transfer does not touch keeps
        ' its initial value.
        Me.PageSettings.MarginBottom = legacyDocumentproperties.PageSettings.MarginBottom
        Me.PageSettings.MarginLeft = legacyDocumentproperties.PageSettings.MarginLeft
        Me.PageSettings.MarginRight = legacyDocumentproperties.PageSettings.MarginRight
        Me.PageSettings.MarginTop = legacyDocumentproperties.PageSettings.MarginTop
        Me.PageSettings.PaperHeight = legacyDocumentproperties.PageSettings.PaperHeight
        Me.PageSettings.PaperName = legacyDocumentproperties.PageSettings.PaperName
        Me.PageSettings.PaperSource = legacyDocumentproperties.PageSettings.PaperSource
        Me.PageSettings.PaperWidth = legacyDocumentproperties.PageSettings.PaperWidth


        '**  Document Layout
        Me.DocumentLayout.KeyTextColor = legacyDocumentproperties.DocumentLayout.KeyTextColor
        Me.DocumentLayout.HiddenTextColor = legacyDocumentproperties.DocumentLayout.HiddenTextColor

        'Lines
        Me.DocumentLayout.AnswerLineColor = legacyDocumentproperties.DocumentLayout.AnswerLineColor
        ' Layout values are copied one by one into the current layout object. Layout settings this
        ' method does not list keep the values created by the field initializer.
        Me.DocumentLayout.AnswerLinesVisible = legacyDocumentproperties.DocumentLayout.AnswerLinesVisible

        'Columns
        Me.DocumentLayout.Columns = legacyDocumentproperties.DocumentLayout.Columns
        Me.DocumentLayout.ColumnLineVisible = legacyDocumentproperties.DocumentLayout.ColumnLineVisible
        Me.DocumentLayout.ColumnLineColor = legacyDocumentproperties.DocumentLayout.ColumnLineColor
        Me.DocumentLayout.ColumnPaddingTop = legacyDocumentproperties.DocumentLayout.ColumnPaddingTop
        Me.DocumentLayout.ColumnPaddingBottom = legacyDocumentproperties.DocumentLayout.ColumnPaddingBottom

        'Numbering and Lettering
        Me.DocumentLayout.QuestionNumberingFont = DirectCast(legacyDocumentproperties.DocumentLayout.QuestionNumberingFont.Clone, Font)
        Me.DocumentLayout.QuestionNumberingColor = legacyDocumentproperties.DocumentLayout.QuestionNumberingColor

        ' Cloning gives this layout its own Font instead of a reference into the legacy object,
        ' which is disposed when the Using block in ReadProperties ends.
        Me.DocumentLayout.ElementNumberingFont = DirectCast(legacyDocumentproperties.DocumentLayout.ElementNumberingFont.Clone, Font)
        Me.DocumentLayout.ElementNumberingColor = legacyDocumentproperties.DocumentLayout.ElementNumberingColor
        Me.DocumentLayout.ElementNumberingStyle = legacyDocumentproperties.DocumentLayout.ElementNumberingStyle
        Me.DocumentLayout.ElementNumberingFormat = legacyDocumentproperties.DocumentLayout.ElementNumberingFormat


        'Bubbles
        Me.DocumentLayout.BubblesVisible = legacyDocumentproperties.DocumentLayout.BubblesVisible
        Me.DocumentLayout.BubbleSize = legacyDocumentproperties.DocumentLayout.BubbleSize
        ' The bubble label font is cloned for the same reason as the numbering fonts above. The
        ' remaining bubble values are plain assignments.
        Me.DocumentLayout.BubbleLabelFont = DirectCast(legacyDocumentproperties.DocumentLayout.BubbleLabelFont.Clone, Font)
        Me.DocumentLayout.BubbleLabelColor = legacyDocumentproperties.DocumentLayout.BubbleLabelColor
        Me.DocumentLayout.BubbleColor = legacyDocumentproperties.DocumentLayout.BubbleColor
        Me.DocumentLayout.KeyBubbleColor = legacyDocumentproperties.DocumentLayout.KeyBubbleColor
        Me.DocumentLayout.BubbleLabelStyle = legacyDocumentproperties.DocumentLayout.BubbleLabelStyle
        Me.DocumentLayout.BubbleNumberingFormat = legacyDocumentproperties.DocumentLayout.BubbleNumberingFormat
        Me.DocumentLayout.LabelsInBubbles = legacyDocumentproperties.DocumentLayout.LabelsInBubbles

        'Spacing and Padding
        Me.DocumentLayout.ItemSpacing = legacyDocumentproperties.DocumentLayout.ItemSpacing
        Me.DocumentLayout.Indent = legacyDocumentproperties.DocumentLayout.Indent
        Me.DocumentLayout.SubIndent = legacyDocumentproperties.DocumentLayout.SubIndent
        Me.DocumentLayout.VerticalElementSpacing = legacyDocumentproperties.DocumentLayout.VerticalElementSpacing
        Me.DocumentLayout.LineSpacing = legacyDocumentproperties.DocumentLayout.LineSpacing

        'Marks
        Me.DocumentLayout.MarksVisible = legacyDocumentproperties.DocumentLayout.Marks.Visible
        ' The legacy layout keeps marks in a nested Marks object. Here they are flattened into
        ' Marks-prefixed layout properties, with Visible becoming MarksVisible and Alignment
        ' becoming MarksAlignment, and the font is cloned.
        Me.DocumentLayout.MarksFont = DirectCast(legacyDocumentproperties.DocumentLayout.Marks.MarksFont.Clone, Font)
        Me.DocumentLayout.MarksColor = legacyDocumentproperties.DocumentLayout.Marks.MarksColor
        Me.DocumentLayout.MarksAlignment = legacyDocumentproperties.DocumentLayout.Marks.Alignment
        Me.DocumentLayout.MarksIndent = legacyDocumentproperties.DocumentLayout.Marks.Indent

        'Page Border
        Me.DocumentLayout.PageBorderVisibility = legacyDocumentproperties.DocumentLayout.PageBorder.Visibility
        ' The legacy PageBorder object is flattened the same way, and its MyColor maps to
        ' PageBorderColor.
        Me.DocumentLayout.PageBorderColor = legacyDocumentproperties.DocumentLayout.PageBorder.MyColor
        Me.DocumentLayout.PageBorderLineWidth = legacyDocumentproperties.DocumentLayout.PageBorder.LineWidth
        Me.DocumentLayout.PageBorderRounded = legacyDocumentproperties.DocumentLayout.PageBorder.Rounded
        ' The padding sides are written into the existing PageBorderPadding object one at a time,
        ' so that object must already exist on this layout.
        Me.DocumentLayout.PageBorderPadding.PaddingBottom = legacyDocumentproperties.DocumentLayout.PageBorder.Padding.PaddingBottom
        Me.DocumentLayout.PageBorderPadding.PaddingLeft = legacyDocumentproperties.DocumentLayout.PageBorder.Padding.PaddingLeft
        Me.DocumentLayout.PageBorderPadding.PaddingRight = legacyDocumentproperties.DocumentLayout.PageBorder.Padding.PaddingRight
        Me.DocumentLayout.PageBorderPadding.PaddingTop = legacyDocumentproperties.DocumentLayout.PageBorder.Padding.PaddingTop


        '**  Document Items
        'MC
        Me.MyQuestionItems.MCColumns = legacyDocumentproperties.QuestionItems.MultipleChoice.Columns
        ' Each legacy question type maps to a prefix on the flat question item properties:
        ' MultipleChoice to MC, TrueFalse to TF, Statements to ST, Matching to MA, List to LI,
        ' Checklist to CL, ListPrompts to LP, Order to OR, ShortAnswer to SA, LongAnswer to LA and
        ' FillBlanks to FB.
        Me.MyQuestionItems.MCElementsLayout = legacyDocumentproperties.QuestionItems.MultipleChoice.ElementsLayout
        Me.MyQuestionItems.MCElementImageAlignment = legacyDocumentproperties.QuestionItems.MultipleChoice.ElementImageAlignment
        Me.MyQuestionItems.MCAlternateNumbering = legacyDocumentproperties.QuestionItems.MultipleChoice.AlternateNumbering
        Me.MyQuestionItems.MCLettering = legacyDocumentproperties.QuestionItems.MultipleChoice.Lettering
        Me.MyQuestionItems.MCAnswerCirclesVisible = legacyDocumentproperties.QuestionItems.MultipleChoice.AnswerCirclesVisible
        'TF
        Me.MyQuestionItems.TFColumns = legacyDocumentproperties.QuestionItems.TrueFalse.Columns
        'ST
        Me.MyQuestionItems.STColumns = legacyDocumentproperties.QuestionItems.Statements.Columns
        ' ST here belongs to the Statements question type. The ST properties on MyDesignItems
        ' further down belong to section titles, a separate group.
        Me.MyQuestionItems.STElementsLayout = legacyDocumentproperties.QuestionItems.Statements.ElementsLayout
        Me.MyQuestionItems.STHeader1 = legacyDocumentproperties.QuestionItems.Statements.Header1
        Me.MyQuestionItems.STHeader2 = legacyDocumentproperties.QuestionItems.Statements.Header2
        Me.MyQuestionItems.STHeaderSpacing = legacyDocumentproperties.QuestionItems.Statements.HeaderSpacing
        'MA
        Me.MyQuestionItems.MAColumns = legacyDocumentproperties.QuestionItems.Matching.Columns
        Me.MyQuestionItems.MAElementsLayout = legacyDocumentproperties.QuestionItems.Matching.ElementsLayout
        Me.MyQuestionItems.MAElementImageAlignment = legacyDocumentproperties.QuestionItems.Matching.ElementImageAlignment
        Me.MyQuestionItems.MASecondaryNumberingStyleDMA = legacyDocumentproperties.QuestionItems.Matching.SecondaryNumberingStyleDMA
        Me.MyQuestionItems.MAColumnWidth = legacyDocumentproperties.QuestionItems.Matching.ColumnWidth
        'LI
        Me.MyQuestionItems.LIColumns = legacyDocumentproperties.QuestionItems.List.Columns
        Me.MyQuestionItems.LIElementsLayout = legacyDocumentproperties.QuestionItems.List.ElementsLayout
        Me.MyQuestionItems.LIExtendLines = legacyDocumentproperties.QuestionItems.List.ExtendLines
        'CL
        Me.MyQuestionItems.CLColumns = legacyDocumentproperties.QuestionItems.Checklist.Columns
        Me.MyQuestionItems.CLElementsLayout = legacyDocumentproperties.QuestionItems.Checklist.ElementsLayout
        'LP
        Me.MyQuestionItems.LPColumns = legacyDocumentproperties.QuestionItems.ListPrompts.Columns
        Me.MyQuestionItems.LPElementsLayout = legacyDocumentproperties.QuestionItems.ListPrompts.ElementsLayout
        Me.MyQuestionItems.LPColumnWidth = legacyDocumentproperties.QuestionItems.ListPrompts.ColumnWidth
        Me.MyQuestionItems.LPPromptOrder = legacyDocumentproperties.QuestionItems.ListPrompts.PromptOrder
        'OR
        Me.MyQuestionItems.ORColumns = legacyDocumentproperties.QuestionItems.Order.Columns
        Me.MyQuestionItems.ORElementsLayout = legacyDocumentproperties.QuestionItems.Order.ElementsLayout
        Me.MyQuestionItems.ORElementImageAlignment = legacyDocumentproperties.QuestionItems.Order.ElementImageAlignment
        'SA
        Me.MyQuestionItems.SAAnswerLineSpacing = legacyDocumentproperties.QuestionItems.ShortAnswer.AnswerLineSpacing
        'LA
        Me.MyQuestionItems.LAAnswerLineSpacing = legacyDocumentproperties.QuestionItems.LongAnswer.AnswerLineSpacing
        'FB
        Me.MyQuestionItems.FBElementNumberingStyle = legacyDocumentproperties.QuestionItems.FillBlanks.ElementNumberingStyle
        Me.MyQuestionItems.FBLineSpacing = legacyDocumentproperties.QuestionItems.FillBlanks.LineSpacing


        '**Document Design Items
        '**Section Title
        Me.MyDesignItems.STBorder.Color = legacyDocumentproperties.DesignItems.SectionTitle.Border.Color
        ' Here the nesting runs the other way from the layout. The legacy section title border
        ' stores its sides as flat Bottom, Left, Right and Top values, and they go into the nested
        ' MyBorderSides object of STBorder.
        Me.MyDesignItems.STBorder.LineWidth = legacyDocumentproperties.DesignItems.SectionTitle.Border.LineWidth
        Me.MyDesignItems.STBorder.Rounded = legacyDocumentproperties.DesignItems.SectionTitle.Border.Rounded
        Me.MyDesignItems.STBorder.MyBorderSides.Bottom = legacyDocumentproperties.DesignItems.SectionTitle.Border.Bottom
        Me.MyDesignItems.STBorder.MyBorderSides.Left = legacyDocumentproperties.DesignItems.SectionTitle.Border.Left
        Me.MyDesignItems.STBorder.MyBorderSides.Right = legacyDocumentproperties.DesignItems.SectionTitle.Border.Right
        Me.MyDesignItems.STBorder.MyBorderSides.Top = legacyDocumentproperties.DesignItems.SectionTitle.Border.Top

        ' The section title padding sides are copied individually into the existing STPadding
        ' object.
        Me.MyDesignItems.STPadding.PaddingBottom = legacyDocumentproperties.DesignItems.SectionTitle.Padding.PaddingBottom
        Me.MyDesignItems.STPadding.PaddingLeft = legacyDocumentproperties.DesignItems.SectionTitle.Padding.PaddingLeft
        Me.MyDesignItems.STPadding.PaddingRight = legacyDocumentproperties.DesignItems.SectionTitle.Padding.PaddingRight
        Me.MyDesignItems.STPadding.PaddingTop = legacyDocumentproperties.DesignItems.SectionTitle.Padding.PaddingTop

        'Dividers
        Me.MyDesignItems.DividerColor = legacyDocumentproperties.DesignItems.Divider.Color
        ' The legacy Divider values copy directly onto the Divider-prefixed design item
        ' properties.
        Me.MyDesignItems.DividerTopPadding = legacyDocumentproperties.DesignItems.Divider.TopPadding
        Me.MyDesignItems.DividerLineWidth = legacyDocumentproperties.DesignItems.Divider.LineWidth
        Me.MyDesignItems.DividerBottomPadding = legacyDocumentproperties.DesignItems.Divider.BottomPadding

        'Text Block Borders
        Me.MyDesignItems.TBBorder.Color = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Color
        ' The text block border follows the section title pattern. The legacy
        ' TextBlockBorder.Border maps to TBBorder, and its sides go into MyBorderSides.
        Me.MyDesignItems.TBBorder.LineWidth = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.LineWidth
        Me.MyDesignItems.TBBorder.Rounded = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Rounded
        Me.MyDesignItems.TBBorder.MyBorderSides.Bottom = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Bottom
        Me.MyDesignItems.TBBorder.MyBorderSides.Left = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Left
        Me.MyDesignItems.TBBorder.MyBorderSides.Right = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Right
        Me.MyDesignItems.TBBorder.MyBorderSides.Top = legacyDocumentproperties.DesignItems.TextBlockBorder.Border.Top

        ' The text block padding sides are copied individually into the existing TBPadding object.
        Me.MyDesignItems.TBPadding.PaddingBottom = legacyDocumentproperties.DesignItems.TextBlockBorder.Padding.PaddingBottom
        Me.MyDesignItems.TBPadding.PaddingLeft = legacyDocumentproperties.DesignItems.TextBlockBorder.Padding.PaddingLeft
        Me.MyDesignItems.TBPadding.PaddingRight = legacyDocumentproperties.DesignItems.TextBlockBorder.Padding.PaddingRight
        Me.MyDesignItems.TBPadding.PaddingTop = legacyDocumentproperties.DesignItems.TextBlockBorder.Padding.PaddingTop

        '**Document Header
        Me.MyHeaderProperties.StartPage = legacyDocumentproperties.MyHeaderProperties.StartPage
        ' These values land on the header cloned in the constructor, so header settings not copied
        ' here keep the application default.
        Me.MyHeaderProperties.Visible = legacyDocumentproperties.MyHeaderProperties.Visible

        'Fields
        Me.MyHeaderProperties.Field1 = legacyDocumentproperties.MyHeaderProperties.Fields.Field1
        ' The legacy nested Fields, Line and Picture groups become flat properties on the header.
        Me.MyHeaderProperties.Field2 = legacyDocumentproperties.MyHeaderProperties.Fields.Field2
        Me.MyHeaderProperties.Field3 = legacyDocumentproperties.MyHeaderProperties.Fields.Field3
        Me.MyHeaderProperties.Field4 = legacyDocumentproperties.MyHeaderProperties.Fields.Field4
        Me.MyHeaderProperties.Field5 = legacyDocumentproperties.MyHeaderProperties.Fields.Field5
        Me.MyHeaderProperties.Field6 = legacyDocumentproperties.MyHeaderProperties.Fields.Field6

        Me.MyHeaderProperties.FieldColor = legacyDocumentproperties.MyHeaderProperties.Fields.FieldColor
        ' The field font is cloned so this header does not reference a Font inside the legacy
        ' object.
        Me.MyHeaderProperties.FieldFont = DirectCast(legacyDocumentproperties.MyHeaderProperties.Fields.FieldFont.Clone, Font)

        ' Padding is assigned as a single value, unlike the layout and design item paddings, which
        ' are copied side by side.
        Me.MyHeaderProperties.Padding = legacyDocumentproperties.MyHeaderProperties.Padding

        'Line
        Me.MyHeaderProperties.LineColor = legacyDocumentproperties.MyHeaderProperties.Line.LineColor
        Me.MyHeaderProperties.LinePadding = legacyDocumentproperties.MyHeaderProperties.Line.LinePadding
        Me.MyHeaderProperties.LineVisible = legacyDocumentproperties.MyHeaderProperties.Line.Visible
        Me.MyHeaderProperties.LineWidth = legacyDocumentproperties.MyHeaderProperties.Line.LineWidth

        'Picture
        Me.MyHeaderProperties.MyImage = legacyDocumentproperties.MyHeaderProperties.Picture.Image
        Me.MyHeaderProperties.MyPicture = legacyDocumentproperties.MyHeaderProperties.Picture.MyPicture
        Me.MyHeaderProperties.FrameHeight = legacyDocumentproperties.MyHeaderProperties.Picture.FrameHeight
        Me.MyHeaderProperties.PictureAlign = legacyDocumentproperties.MyHeaderProperties.Picture.PictureAlign
        Me.MyHeaderProperties.PictureVisible = legacyDocumentproperties.MyHeaderProperties.Picture.PictureVisible


        '**Document Footer
        Me.MyFooterProperties.StartPage = legacyDocumentproperties.MyFooterProperties.StartPage
        ' This footer block mirrors the header block above property for property, reading from the
        ' legacy footer instead.
        Me.MyFooterProperties.Visible = legacyDocumentproperties.MyFooterProperties.Visible

        'Fields
        Me.MyFooterProperties.Field1 = legacyDocumentproperties.MyFooterProperties.Fields.Field1
        Me.MyFooterProperties.Field2 = legacyDocumentproperties.MyFooterProperties.Fields.Field2
        Me.MyFooterProperties.Field3 = legacyDocumentproperties.MyFooterProperties.Fields.Field3
        Me.MyFooterProperties.Field4 = legacyDocumentproperties.MyFooterProperties.Fields.Field4
        Me.MyFooterProperties.Field5 = legacyDocumentproperties.MyFooterProperties.Fields.Field5
        Me.MyFooterProperties.Field6 = legacyDocumentproperties.MyFooterProperties.Fields.Field6

        Me.MyFooterProperties.FieldColor = legacyDocumentproperties.MyFooterProperties.Fields.FieldColor
        ' The footer field font is cloned for the same reason as the header's.
        Me.MyFooterProperties.FieldFont = DirectCast(legacyDocumentproperties.MyFooterProperties.Fields.FieldFont.Clone, Font)

        Me.MyFooterProperties.Padding = legacyDocumentproperties.MyFooterProperties.Padding

        'Line
        Me.MyFooterProperties.LineColor = legacyDocumentproperties.MyFooterProperties.Line.LineColor
        Me.MyFooterProperties.LinePadding = legacyDocumentproperties.MyFooterProperties.Line.LinePadding
        Me.MyFooterProperties.LineVisible = legacyDocumentproperties.MyFooterProperties.Line.Visible
        Me.MyFooterProperties.LineWidth = legacyDocumentproperties.MyFooterProperties.Line.LineWidth

        'Picture
        Me.MyFooterProperties.MyImage = legacyDocumentproperties.MyFooterProperties.Picture.Image
        Me.MyFooterProperties.MyPicture = legacyDocumentproperties.MyFooterProperties.Picture.MyPicture
        Me.MyFooterProperties.FrameHeight = legacyDocumentproperties.MyFooterProperties.Picture.FrameHeight
        Me.MyFooterProperties.PictureAlign = legacyDocumentproperties.MyFooterProperties.Picture.PictureAlign
        Me.MyFooterProperties.PictureVisible = legacyDocumentproperties.MyFooterProperties.Picture.PictureVisible

        '**Document Title Group
        Me.MyTitleGroupProperties.Visible = legacyDocumentproperties.MyTitleGroupProperties.Visible
        ' These values land on the title group cloned in the constructor, so properties not copied
        ' here keep the default.
        Me.MyTitleGroupProperties.AnswerKeyImage = legacyDocumentproperties.MyTitleGroupProperties.AnswerKeyImage

        'Padding
        Me.MyTitleGroupProperties.Padding = legacyDocumentproperties.MyTitleGroupProperties.BottomPadding

        'Marks
        Me.MyTitleGroupProperties.TotalMarks = legacyDocumentproperties.MyTitleGroupProperties.TotalMarks

        'Total Marks
        Me.MyTitleGroupProperties.TotalMarks = legacyDocumentproperties.MyTitleGroupProperties.TotalMarks

        'Fields
        Me.MyTitleGroupProperties.Field1 = legacyDocumentproperties.MyTitleGroupProperties.Fields.Field1
        ' Only Field1 to Field4 exist in the legacy Fields group.
        Me.MyTitleGroupProperties.Field2 = legacyDocumentproperties.MyTitleGroupProperties.Fields.Field2
        Me.MyTitleGroupProperties.Field3 = legacyDocumentproperties.MyTitleGroupProperties.Fields.Field3
        Me.MyTitleGroupProperties.Field4 = legacyDocumentproperties.MyTitleGroupProperties.Fields.Field4
        'Field5 and 6 were new
        Me.MyTitleGroupProperties.Field5 = String.Empty
        ' Blanking Field5 above and Field6 here keeps the text cloned from the default title group
        ' in the constructor out of a converted document.
        Me.MyTitleGroupProperties.Field6 = String.Empty
        ' The legacy names FieldsFont and FieldsColor map to the singular FieldFont and
        ' FieldColor, and the font is cloned.
        Me.MyTitleGroupProperties.FieldFont = DirectCast(legacyDocumentproperties.MyTitleGroupProperties.Fields.FieldsFont.Clone, Font)
        Me.MyTitleGroupProperties.FieldColor = legacyDocumentproperties.MyTitleGroupProperties.Fields.FieldsColor

        'Title
        Me.MyTitleGroupProperties.TitleText = legacyDocumentproperties.MyTitleGroupProperties.Title.TitleText
        ' The title font is cloned, while the title text and colour are plain assignments.
        Me.MyTitleGroupProperties.TitleFont = DirectCast(legacyDocumentproperties.MyTitleGroupProperties.Title.TitleFont.Clone, Font)
        Me.MyTitleGroupProperties.TitleColor = legacyDocumentproperties.MyTitleGroupProperties.Title.TitleColor

        'Instructions
        Me.MyTitleGroupProperties.InstructionsText = legacyDocumentproperties.MyTitleGroupProperties.Instructions.InstructionsText
        ' The instructions font is cloned like the other fonts in this transfer.
        Me.MyTitleGroupProperties.InstructionsFont = DirectCast(legacyDocumentproperties.MyTitleGroupProperties.Instructions.InstructionsFont.Clone, Font)
        Me.MyTitleGroupProperties.InstructionsColor = legacyDocumentproperties.MyTitleGroupProperties.Instructions.InstructionsColor

        'Picture
        Me.MyTitleGroupProperties.FrameHeight = legacyDocumentproperties.MyTitleGroupProperties.Picture.FrameHeight
        Me.MyTitleGroupProperties.MyImage = legacyDocumentproperties.MyTitleGroupProperties.Picture.Image
        Me.MyTitleGroupProperties.MyPicture = legacyDocumentproperties.MyTitleGroupProperties.Picture.MyPicture
        Me.MyTitleGroupProperties.PictureAlign = legacyDocumentproperties.MyTitleGroupProperties.Picture.PictureAlign
        Me.MyTitleGroupProperties.PictureVisible = legacyDocumentproperties.MyTitleGroupProperties.Picture.PictureVisible

        'Line
        Me.MyTitleGroupProperties.LineColor = legacyDocumentproperties.MyTitleGroupProperties.Lines.LineColor
        ' The legacy Lines group maps onto the Line-prefixed title group properties.
        Me.MyTitleGroupProperties.LineVisible = legacyDocumentproperties.MyTitleGroupProperties.Lines.LineVisible
        Me.MyTitleGroupProperties.LineWidth = legacyDocumentproperties.MyTitleGroupProperties.Lines.LineWidth

    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Set by the first Dispose call, so later calls skip the cleanup.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' With this guard a second Dispose finds the flag already True and releases nothing again.
        If Not Me.disposedValue Then
            ' With disposing False the child objects are left untouched, but the flag below is
            ' still set.
            If disposing Then
                ' Each child is checked for Nothing because every property setter accepts Nothing.
                If _documentLayout IsNot Nothing Then _documentLayout.Dispose()
                If _myQuestionItems IsNot Nothing Then _myQuestionItems.Dispose()
                If _myDesignItems IsNot Nothing Then _myDesignItems.Dispose()

                ' These are the clones made in the constructor, or whatever instances were
                ' assigned later through the setters.
                If _myHeaderProperties IsNot Nothing Then _myHeaderProperties.Dispose()
                If _myFooterProperties IsNot Nothing Then _myFooterProperties.Dispose()
                If _myTitleGroupProperties IsNot Nothing Then _myTitleGroupProperties.Dispose()
            End If
        End If
        ' The flag is set whether or not disposing was True.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Tells the runtime not to call a finalizer for this object, since Dispose(True) has
        ' already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
