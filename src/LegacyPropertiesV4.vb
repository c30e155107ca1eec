Imports System.Xml.XPath

''' <summary>
''' The settings of a version 4 document, read so that they can be carried over into the current
''' settings. Every group is an element named after the property that holds it, inside the
''' DocumentOptions element.
''' </summary>
Public Class LegacyDocumentPropertiesV4
    Implements IDisposable

    ''' <summary>
    ''' Each group starts as a new instance holding its initial values, so a group that
    ''' ReadProperties does not find keeps them.
    ''' </summary>
    Public Property PageSettings As New LegacyPageSettingsV4
    Public Property DocumentLayout As New LegacyLayoutPropertiesV4
    Public Property QuestionItems As New LegacyQuestionItemsV4
    Public Property DesignItems As New LegacyDesignItemsV4
    Public Property MyHeaderProperties As New LegacyHeaderPropertiesV4
    Public Property MyFooterProperties As New LegacyFooterPropertiesV4
    Public Property MyTitleGroupProperties As New LegacyTitleGroupPropertiesV4

    ''' <summary>
    ''' The iterator's current element is DocumentOptions. The header, footer and title group are
    ''' read only when extended is True, as they are only written then.
    ''' </summary>
    Public Function ReadProperties(iterator As XPathNodeIterator, extended As Boolean) As Boolean
        ' Only the layout is told its element name here, so the same layout reader can serve both
        ' this and the answer sheet. The question and design groups look up their own fixed child
        ' names under DocumentOptions.
        DocumentLayout.ReadProperties(iterator, "DocumentLayout")
        QuestionItems.ReadProperties(iterator)
        DesignItems.ReadProperties(iterator)
        PageSettings.ReadProperties(iterator)
        ' When extended is False, the header, footer and title group keep the values they were
        ' created with.
        If extended Then
            MyHeaderProperties.ReadProperties(iterator, "DocumentHeader")
            MyFooterProperties.ReadProperties(iterator, "DocumentFooter")
            MyTitleGroupProperties.ReadProperties(iterator, "DocumentTitleGroup")
        End If
        ' The result is True whatever was found. In the readers shown, a missing element leaves
        ' that group's initial values in place.
        Return True
    End Function

    ''' <summary>
    ''' Set by the first Dispose, so that a second call disposes nothing again.
    ''' </summary>
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Of the seven groups, only these five are disposed here. The layout's Dispose releases
        ' the fonts it holds.
        If Not Me.disposedValue AndAlso disposing Then
            PageSettings.Dispose()
            DocumentLayout.Dispose()
            MyHeaderProperties.Dispose()
            MyFooterProperties.Dispose()
            MyTitleGroupProperties.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' This follows the standard dispose pattern. The class declares no finalizer of its own.
        GC.SuppressFinalize(Me)
    End Sub
End Class

''' <summary>
''' The settings of a version 4 answer sheet, read the same way inside the AnswerSheetOptions
''' element. Its question settings have the same shape as the current ones.
''' </summary>
Public Class LegacyAnswerSheetPropertiesV4
    Implements IDisposable

    Public Property PageSettings As New LegacyPageSettingsV4
    Public Property AnswerSheetLayout As New LegacyLayoutPropertiesV4
    ''' <summary>
    ''' This is the current answer-sheet question type, not a legacy one, so its own ReadProperties
    ''' and Dispose are used.
    ''' </summary>
    Public Property QuestionItems As New AnswerSheetQuestionItemProperties
    Public Property DesignItems As New LegacyDesignItemsV4
    Public Property MyHeaderProperties As New LegacyHeaderPropertiesV4
    Public Property MyFooterProperties As New LegacyFooterPropertiesV4
    Public Property MyTitleGroupProperties As New LegacyTitleGroupPropertiesV4

    Public Function ReadProperties(iterator As XPathNodeIterator, extended As Boolean) As Boolean
        AnswerSheetLayout.ReadProperties(iterator, "AnswerSheetLayout")
        ' The question settings are read by the current type's reader from the AnswerSheetOptions
        ' element.
        QuestionItems.ReadProperties(iterator)
        DesignItems.ReadProperties(iterator)
        PageSettings.ReadProperties(iterator)
        If extended Then
            MyHeaderProperties.ReadProperties(iterator, "AnswerSheetHeader")
            MyFooterProperties.ReadProperties(iterator, "AnswerSheetFooter")
            MyTitleGroupProperties.ReadProperties(iterator, "AnswerSheetTitleGroup")
        End If
        Return True
    End Function

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue AndAlso disposing Then
            PageSettings.Dispose()
            AnswerSheetLayout.Dispose()
            ' Unlike the document version, the question settings are disposed here along with the
            ' other groups.
            QuestionItems.Dispose()
            MyHeaderProperties.Dispose()
            MyFooterProperties.Dispose()
            MyTitleGroupProperties.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

''' <summary>
''' The layout of a version 4 document or answer sheet. The marks and the page border were groups
''' of their own then. Owns its fonts.
''' </summary>
Public Class LegacyLayoutPropertiesV4
    Implements IDisposable

    ''' <summary>
    ''' These are the initial values. An attribute that is read replaces its value, and one that is
    ''' absent leaves it unchanged.
    ''' </summary>
    Public Property KeyTextColor As Color = Color.Red
    Public Property HiddenTextColor As Color = Color.DodgerBlue
    Public Property AnswerLineColor As Color = Color.Black
    Public Property AnswerLinesVisible As Boolean = True
    Public Property Columns As Integer = 1
    Public Property ColumnLineVisible As Boolean = True
    Public Property ColumnLineColor As Color = Color.DarkGray
    Public Property ColumnPaddingTop As Integer = 10
    Public Property ColumnPaddingBottom As Integer = 10
    ''' <summary>
    ''' Each instance creates its own Font objects, and Dispose releases whatever fonts these
    ''' properties hold at that moment. A caller that carries one into the current settings must
    ''' clone it before the layout is disposed.
    ''' </summary>
    Public Property QuestionNumberingFont As Font = FontUtilities.GetInitialDefaultFont(12)
    Public Property QuestionNumberingColor As Color = Color.Black
    Public Property ElementNumberingFont As Font = FontUtilities.GetInitialDefaultFont(12)
    Public Property ElementNumberingColor As Color = Color.Black
    Public Property ElementNumberingStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase
    Public Property ElementNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.Period
    Public Property BubblesVisible As Boolean = True
    Public Property BubbleSize As Integer = 16
    Public Property BubbleSpacing As Integer = 6
    Public Property BubbleLabelFont As Font = FontUtilities.GetInitialDefaultFont(8)
    Public Property BubbleLabelColor As Color = Color.Black
    Public Property BubbleColor As Color = Color.Black
    Public Property KeyBubbleColor As Color = Color.Red
    Public Property BubbleLabelStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Uppercase
    ''' <summary>
    ''' Bubble labels start uppercase with no numbering punctuation, while element numbering starts
    ''' lowercase followed by a period.
    ''' </summary>
    Public Property BubbleNumberingFormat As NumberingFormatEnumeration = NumberingFormatEnumeration.None
    Public Property LabelsInBubbles As Boolean
    Public Property ItemSpacing As Integer = 20
    Public Property Indent As Integer
    Public Property SubIndent As Integer = 5
    Public Property VerticalElementSpacing As Integer = 5
    ''' <summary>
    ''' Indent and LineSpacing start at zero because they have no initializer.
    ''' </summary>
    Public Property LineSpacing As Integer
    Public Property Marks As New LegacyMarksPropertiesV4
    Public Property PageBorder As New LegacyPageBorderPropertiesV4

    ''' <summary>
    ''' Reads the name element under the iterator's current element, with its Marks and PageBorder
    ''' groups and the page border's Padding.
    ''' </summary>
    Friend Sub ReadProperties(iterator As XPathNodeIterator, name As String)
        ' For example, name is "DocumentLayout" or "AnswerSheetLayout". If that element is absent,
        ' nothing is read.
        Dim layout As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, name)
        If layout Is Nothing Then Exit Sub
        ' This reads the layout's own values from the attributes of the layout element itself,
        ' since no child name is given.
        XmlUtilities.ReadProperties(layout, Me)
        ' The Marks and PageBorder groups are read from child elements of the same names.
        XmlUtilities.ReadProperties(layout, Marks, "Marks")
        XmlUtilities.ReadProperties(layout, PageBorder, "PageBorder")
        ' The page border's Padding is an object of its own with its own reader. It is reached by
        ' looking up the PageBorder element a second time.
        PageBorder.Padding.ReadProperties(WriteReadCollections.GetChildElement(layout, "PageBorder"))
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue AndAlso disposing Then
            ' Marks has no Dispose of its own, so its font is released here with the layout's
            ' three fonts. A font set to Nothing is skipped.
            For Each myFont As Font In {QuestionNumberingFont, ElementNumberingFont, BubbleLabelFont, Marks.MarksFont}
                If myFont IsNot Nothing Then myFont.Dispose()
            Next
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

''' <summary>
''' The marks group of a version 4 layout.
''' </summary>
Public Class LegacyMarksPropertiesV4
    ''' <summary>
    ''' Marks start hidden, because no initializer is given.
    ''' </summary>
    Public Property Visible As Boolean
    ''' <summary>
    ''' This font is disposed by the layout that owns this Marks group.
    ''' </summary>
    Public Property MarksFont As Font = FontUtilities.GetInitialDefaultFont(10)
    Public Property MarksColor As Color = Color.Black
    Public Property Alignment As AlignmentEnumeration = AlignmentEnumeration.Right
    Public Property Indent As Integer = 10
End Class

''' <summary>
''' The page border group of a version 4 layout.
''' </summary>
Public Class LegacyPageBorderPropertiesV4
    ''' <summary>
    ''' The page border starts with no border.
    ''' </summary>
    Public Property Visibility As PageBorderEnumeration = PageBorderEnumeration.None
    Public Property MyColor As Color = Color.Black
    Public Property LineWidth As Integer = 1
    Public Property Rounded As Boolean
    ''' <summary>
    ''' Padding is not read by the page border group's attribute reader.
    ''' LegacyLayoutPropertiesV4.ReadProperties fills it separately.
    ''' </summary>
    Public Property Padding As New PaddingProperties
End Class

''' <summary>
''' The question settings of a version 4 document: one group per question type, each an element
''' named after its property inside QuestionItems.
''' </summary>
Public Class LegacyQuestionItemsV4
    ''' <summary>
    ''' Every type starts from the same initial values, except MultipleChoice, which starts with two
    ''' columns instead of one.
    ''' </summary>
    Public Property MultipleChoice As New LegacyQuestionItemV4 With {.Columns = 2}
    Public Property TrueFalse As New LegacyQuestionItemV4
    Public Property Statements As New LegacyQuestionItemV4
    Public Property Matching As New LegacyQuestionItemV4
    Public Property List As New LegacyQuestionItemV4
    Public Property Checklist As New LegacyQuestionItemV4
    ''' <summary>
    ''' ListPrompts starts with a column width of 25 instead of the usual 50.
    ''' </summary>
    Public Property ListPrompts As New LegacyQuestionItemV4 With {.ColumnWidth = 25}
    Public Property Order As New LegacyQuestionItemV4
    Public Property ShortAnswer As New LegacyQuestionItemV4
    Public Property LongAnswer As New LegacyQuestionItemV4
    Public Property FillBlanks As New LegacyQuestionItemV4

    Friend Sub ReadProperties(iterator As XPathNodeIterator)
        ' This is the QuestionItems element under the iterator's current element. If it is absent,
        ' every type keeps its initial values.
        Dim items As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, "QuestionItems")
        If items Is Nothing Then Exit Sub
        ' Each call passes the child element name matching the property, so the element order in
        ' the file does not matter.
        XmlUtilities.ReadProperties(items, MultipleChoice, "MultipleChoice")
        XmlUtilities.ReadProperties(items, TrueFalse, "TrueFalse")
        XmlUtilities.ReadProperties(items, Statements, "Statements")
        XmlUtilities.ReadProperties(items, Matching, "Matching")
        XmlUtilities.ReadProperties(items, List, "List")
        XmlUtilities.ReadProperties(items, Checklist, "Checklist")
        XmlUtilities.ReadProperties(items, ListPrompts, "ListPrompts")
        XmlUtilities.ReadProperties(items, Order, "Order")
        XmlUtilities.ReadProperties(items, ShortAnswer, "ShortAnswer")
        XmlUtilities.ReadProperties(items, LongAnswer, "LongAnswer")
        XmlUtilities.ReadProperties(items, FillBlanks, "FillBlanks")
    End Sub
End Class

''' <summary>
''' The settings of one question type in a version 4 document; each type used only some of them.
''' </summary>
Public Class LegacyQuestionItemV4
    ''' <summary>
    ''' One shape serves every question type, so a given type reads only the attributes it wrote and
    ''' leaves the rest at these values.
    ''' </summary>
    Public Property Columns As Integer = 1
    Public Property ElementsLayout As ElementsLayoutEnumeration = ElementsLayoutEnumeration.Row
    Public Property ElementImageAlignment As ElementImageLayoutEnumeration = ElementImageLayoutEnumeration.LeftofText
    Public Property AlternateNumbering As Boolean
    Public Property Lettering As MultipleChoiceLetteringFormatEnumeration = MultipleChoiceLetteringFormatEnumeration.Normal
    Public Property AnswerCirclesVisible As Boolean = True
    Public Property Header1 As String = "T"
    Public Property Header2 As String = "F"
    Public Property HeaderSpacing As Integer = 10
    Public Property SecondaryNumberingStyleDMA As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase
    ''' <summary>
    ''' This is 50 for every type except ListPrompts, which is set to 25 in LegacyQuestionItemsV4.
    ''' </summary>
    Public Property ColumnWidth As Integer = 50
    Public Property ExtendLines As Boolean = True
    Public Property PromptOrder As PromptOrderEnumeration = PromptOrderEnumeration.Prompt
    Public Property AnswerLineSpacing As Integer
    Public Property ElementNumberingStyle As FillBlanksNumberingStyleEnumeration = FillBlanksNumberingStyleEnumeration.Uppercase
    ''' <summary>
    ''' This question-level LineSpacing starts at 2, while the layout's LineSpacing starts at 0.
    ''' </summary>
    Public Property LineSpacing As Integer = 2
End Class

''' <summary>
''' The design item settings of a version 4 document or answer sheet, inside DesignItems. The
''' section title and text-block border groups hold their Border2 and Padding elements.
''' </summary>
Public Class LegacyDesignItemsV4
    ''' <summary>
    ''' These are the current design types, reused because the version 4 groups already had the same
    ''' shape.
    ''' </summary>
    Public Property SectionTitle As New SectionTitleProperties
    Public Property Divider As New DividerLineProperties
    Public Property TextBlockBorder As New TextBlockBorderProperties

    Friend Sub ReadProperties(iterator As XPathNodeIterator)
        Dim design As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, "DesignItems")
        If design Is Nothing Then Exit Sub
        ' The Border and Padding objects held by SectionTitle are passed in and filled in place,
        ' so no new objects replace them.
        ReadGroup(design, "SectionTitle", SectionTitle.Border, SectionTitle.Padding)
        ' The divider has no nested objects, so one attribute read of its named element is enough.
        XmlUtilities.ReadProperties(design, Divider, "Divider")
        ReadGroup(design, "TextBlockBorder", TextBlockBorder.Border, TextBlockBorder.Padding)
    End Sub

    ''' <summary>
    ''' This is shared by the section title and text-block border groups, which are stored alike.
    ''' </summary>
    Private Shared Sub ReadGroup(design As XPathNodeIterator, name As String, border As BorderProperties2, padding As PaddingProperties)
        Dim group As XPathNodeIterator = WriteReadCollections.GetChildElement(design, name)
        ' A missing group leaves both objects as they were. Otherwise the border and the padding
        ' each read their own part of the same group element.
        If group Is Nothing Then Exit Sub
        border.ReadProperties(group)
        padding.ReadProperties(group)
    End Sub
End Class
