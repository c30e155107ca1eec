' Holds groups of user settings as plain objects that each write themselves to an XmlWriter and
' read themselves back from an XPathNodeIterator. Most classes hand the whole object and a fixed
' element name to XmlUtilities in both directions, so their public properties are what gets saved
' and restored. SectionTitleProperties and TextBlockBorderProperties pass the same writer or
' iterator on to nested border and padding objects after their own values. DefaultFonts and
' PropertyGridExpansion open their own wrapper element, write one named child per member, and on
' load find that wrapper and give its child elements to each member in the same order. Two
' PictureEditorSettings setters also copy their value into MyGlobalVariables, and DefaultFonts and
' FontInfo make deep copies through ICloneable.
Option Strict On
Imports System.Xml
Imports System.Xml.XPath
Imports System.Drawing

''' <summary>
''' Picture import defaults; unlike the other settings classes, two of its setters also update
''' shared global state, so assigning these properties has an effect outside the object.
''' </summary>
Public Class PictureEditorSettings
    ''' <summary>
    ''' Stored as given with no range check, so zero or negative values pass through unchanged.
    ''' </summary>
    Private _defaultImageImportSize As Integer = 800
    ''' <summary>
    ''' Kept as display text with its unit inside the string rather than as a number.
    ''' </summary>
    Private _defaultImageResolution As String = "220 ppi"
    ''' <summary>
    ''' Field initializers do not run the property setters, so MyGlobalVariables only receives this
    ''' value and the resolution text once the properties are assigned, not when a new instance is
    ''' built with these defaults.
    ''' </summary>
    Private _applyDefaultImageResolutionToSaved As Boolean = False

    Public Property DefaultImageImportSize As Integer
        Get
            Return _defaultImageImportSize
        End Get
        Set(value As Integer)
            _defaultImageImportSize = value
        End Set
    End Property

    Public Property DefaultImageResolution As String
        Get
            Return _defaultImageResolution
        End Get
        Set(value As String)
            _defaultImageResolution = value
            MyGlobalVariables.DefaultImageResolution = value    'make it global to avoid having to pass around model object
        End Set
    End Property

    Public Property ApplyDefaultImageResolutionToSaved As Boolean
        Get
            Return _applyDefaultImageResolutionToSaved
        End Get
        Set(value As Boolean)
            _applyDefaultImageResolutionToSaved = value
            MyGlobalVariables.ApplyDefaultImageResolutionToSaved = value  'make it global to avoid having to pass around model object
        End Set
    End Property

    ''' <summary>
    ''' The writer returned by XmlUtilities replaces the local reference and is handed back, so
    ''' callers can chain one settings object after another; a Nothing writer is returned as Nothing
    ''' and nothing is written.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "PictureEditorSettings")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Uses the same element name string as WriteProperties; the two strings are the only link
    ''' between saving and loading this class, so keep them identical. A Nothing iterator leaves
    ''' every current value in place.
    ''' </summary>
    Public Sub ReadProperties(ByVal navigator As XPathNodeIterator)
        If navigator IsNot Nothing Then
            ' If this path goes through the property setters, loading DefaultImageResolution and
            ' ApplyDefaultImageResolutionToSaved also refreshes their global copies.
            XmlUtilities.ReadProperties(navigator, Me, "PictureEditorSettings")
        End If
    End Sub

End Class

''' <summary>
''' Starting item counts for new questions of each kind: five items for most kinds, four for
''' multiple choice, two for multi-part, and a two by two table.
''' </summary>
Public Class DefaultItemCounts

    ''' <summary>
    ''' None of the setters validates its value, so a count of zero or a negative count is stored
    ''' and saved as given.
    ''' </summary>
    Private _checklistItemCount As Integer = 5
    Private _listItemCount As Integer = 5
    Private _listWithPromptsItemCount As Integer = 5
    Private _matchingItemCount As Integer = 5
    Private _multiPartCount As Integer = 2
    Private _orderItemCount As Integer = 5
    Private _statementItemCount As Integer = 5
    Private _multipleChoiceItemCount As Integer = 4
    Private _tableColumnCount As Integer = 2
    Private _tableRowCount As Integer = 2


    Public Property ChecklistItemCount As Integer
        Get
            Return _checklistItemCount
        End Get
        Set(value As Integer)
            _checklistItemCount = value
        End Set
    End Property
    Public Property ListItemCount As Integer
        Get
            Return _listItemCount
        End Get
        Set(value As Integer)
            _listItemCount = value
        End Set
    End Property
    Public Property ListWithPromptsItemCount As Integer
        Get
            Return _listWithPromptsItemCount
        End Get
        Set(value As Integer)
            _listWithPromptsItemCount = value
        End Set
    End Property

    Public Property MatchingItemCount As Integer
        Get
            Return _matchingItemCount
        End Get
        Set(value As Integer)
            _matchingItemCount = value
        End Set
    End Property
    Public Property MultiPartCount As Integer            'NOTE:Maybe shouldn't be in here...no longer sizing this group?
        Get
            Return _multiPartCount
        End Get
        Set(value As Integer)
            _multiPartCount = value
        End Set
    End Property
    Public Property OrderItemCount As Integer
        Get
            Return _orderItemCount
        End Get
        Set(value As Integer)
            _orderItemCount = value
        End Set
    End Property

    Public Property StatementItemCount As Integer
        Get
            Return _statementItemCount
        End Get
        Set(value As Integer)
            _statementItemCount = value
        End Set
    End Property
    Public Property MultipleChoiceItemCount As Integer
        Get
            Return _multipleChoiceItemCount
        End Get
        Set(value As Integer)
            _multipleChoiceItemCount = value
        End Set
    End Property

    Public Property TableColumnCount As Integer
        Get
            Return _tableColumnCount
        End Get
        Set(value As Integer)
            _tableColumnCount = value
        End Set
    End Property
    Public Property TableRowCount As Integer
        Get
            Return _tableRowCount
        End Get
        Set(value As Integer)
            _tableRowCount = value
        End Set
    End Property

    ''' <summary>
    ''' Element name must match the one used in ReadProperties below for saved counts to be
    ''' restored.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "DefaultItemCounts")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' When the iterator is Nothing the defaults above stay in effect.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "DefaultItemCounts")
        End If
    End Sub

End Class

''' <summary>
''' Options for a custom activation: a number, whether that number is read as a percentage, and two
''' further flags.
''' </summary>
Public Class CustomActivationOptions
    ''' <summary>
    ''' Starts at 20 while AsPercent starts False, so a new instance carries 20 with the percentage
    ''' flag off.
    ''' </summary>
    Private _activationValue As Integer = 20
    Private _activationIsPercent As Boolean
    Private _drawFromEach As Boolean

    Private _isOrdered As Boolean

#Region "CustomActivationOptions"

    ''' <summary>
    ''' The property name Value differs from its backing field _activationValue.
    ''' </summary>
    Public Property Value As Integer
        Get
            Return _activationValue
        End Get
        Set(ByVal Value As Integer)
            _activationValue = Value
        End Set
    End Property


    Public Property AsPercent As Boolean
        Get
            Return _activationIsPercent
        End Get
        Set(ByVal Value As Boolean)
            _activationIsPercent = Value
        End Set
    End Property
    Public Property DrawFromEach As Boolean
        Get
            Return _drawFromEach
        End Get
        Set(ByVal Value As Boolean)
            _drawFromEach = Value
        End Set
    End Property

    Public Property IsOrdered As Boolean
        Get
            Return _isOrdered
        End Get
        Set(ByVal Value As Boolean)
            _isOrdered = Value
        End Set
    End Property

    ''' <summary>
    ''' Same chain-and-return pattern as the other classes; a Nothing writer comes back as Nothing.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "CustomActivationOptions")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Element name matches the one in WriteProperties above; keep the two in step.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "CustomActivationOptions")
        End If
    End Sub
#End Region


End Class

''' <summary>
''' Randomization choices. Only RandomizeQuestionPosition and IncrementVersionAfterRandomize start
''' True; every other flag starts False and RandomizeSelection starts at 0.
''' </summary>
Public Class RandomizeSettings
    ''' <summary>
    ''' Integer selector with no range check; any value is stored and saved.
    ''' </summary>
    Private _randomizeSelection As Integer
    Private _randomizeQuestions As Boolean = True
    Private _includeDesignItems As Boolean
    Private _randomizeWithinGroups As Boolean
    Private _sectionTitles As Boolean
    Private _dividerLines As Boolean
    Private _pageBreaks As Boolean
    Private _randomizeQuestionElements As Boolean
    Private _checklist As Boolean
    Private _multipleChoice As Boolean
    Private _statements As Boolean
    Private _order As Boolean
    Private _matching As Boolean
    Private _incrementVersionAfterRandomize As Boolean = True
    Private _incrementSerialNumberAfterRandomize As Boolean = False


#Region "Properties"
    Public Property RandomizeSelection As Integer
        Get
            Return _randomizeSelection
        End Get
        Set(value As Integer)
            _randomizeSelection = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _randomizeQuestions, so the property and field names differ; look for the property
    ''' name when tracing saved data.
    ''' </summary>
    Public Property RandomizeQuestionPosition As Boolean
        Get
            Return _randomizeQuestions
        End Get

        Set(value As Boolean)
            ' Only the flag is stored; nothing else is updated when it changes.
            _randomizeQuestions = value

        End Set
    End Property
    Public Property IncludeDesignItems As Boolean
        Get
            Return _includeDesignItems
        End Get
        Set(value As Boolean)
            _includeDesignItems = value
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the flag only; it does not touch any other setting in this class.
    ''' </summary>
    Public Property RandomizeWithinGroups As Boolean
        Get
            Return _randomizeWithinGroups
        End Get
        Set(value As Boolean)
            _randomizeWithinGroups = value
            'NOTE: please remember - we want to control this in the dropdown and 'part of group'
        End Set
    End Property


    ''' <summary>
    ''' SectionTitles, DividerLines and PageBreaks are independent flags; setting one does not
    ''' change the others.
    ''' </summary>
    Public Property SectionTitles As Boolean
        Get
            Return _sectionTitles
        End Get
        Set(value As Boolean)
            _sectionTitles = value
        End Set
    End Property

    Public Property DividerLines As Boolean
        Get
            Return _dividerLines
        End Get
        Set(value As Boolean)
            _dividerLines = value
        End Set
    End Property
    Public Property PageBreaks As Boolean
        Get
            Return _pageBreaks
        End Get
        Set(value As Boolean)
            _pageBreaks = value
        End Set
    End Property
    ''' <summary>
    ''' RandomizeQuestionElements and the five per-kind flags that follow are separate values; this
    ''' class does not tie the per-kind flags to it.
    ''' </summary>
    Public Property RandomizeQuestionElements As Boolean
        Get
            Return _randomizeQuestionElements
        End Get
        Set(value As Boolean)
            _randomizeQuestionElements = value
        End Set
    End Property

    Public Property Checklist As Boolean
        Get
            Return _checklist
        End Get
        Set(value As Boolean)
            _checklist = value
        End Set
    End Property


    Public Property MultipleChoice As Boolean
        Get
            Return _multipleChoice
        End Get
        Set(value As Boolean)
            _multipleChoice = value
        End Set
    End Property


    Public Property Statements As Boolean
        Get
            Return _statements
        End Get
        Set(value As Boolean)
            _statements = value
        End Set
    End Property

    Public Property Order As Boolean
        Get
            Return _order
        End Get
        Set(value As Boolean)
            _order = value
        End Set
    End Property


    Public Property Matching As Boolean
        Get
            Return _matching
        End Get
        Set(value As Boolean)
            _matching = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True, while the serial number flag below starts False, so by default only the version
    ''' changes after randomizing.
    ''' </summary>
    Public Property IncrementVersionAfterRandomize As Boolean
        Get
            Return _incrementVersionAfterRandomize
        End Get
        Set(value As Boolean)
            _incrementVersionAfterRandomize = value
        End Set
    End Property
    Public Property IncrementSerialNumberAfterRandomize As Boolean
        Get
            Return _incrementSerialNumberAfterRandomize
        End Get
        Set(value As Boolean)
            _incrementSerialNumberAfterRandomize = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Writes every public property under the RandomizeSettings name through XmlUtilities and
    ''' returns the writer for chaining.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "RandomizeSettings")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' A Nothing iterator is ignored and all current flags, including the two True defaults, are
    ''' kept.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "RandomizeSettings")
        End If
    End Sub

End Class

''' <summary>
''' Nine independent hide flags, one per question kind, each starting False.
''' </summary>
Public Class Notifications
    ''' <summary>
    ''' Field names spell the prefix differently from the property names; they are used only inside
    ''' the matching property.
    ''' </summary>
    Private _noticationHideShortAnswerLimited As Boolean
    Private _noticationHideLongAnswerLimited As Boolean
    Private _noticationHideDiagramLimited As Boolean
    Private _noticationHideFillBlanksLimited As Boolean
    Private _noticationHideListLimited As Boolean
    Private _noticationHideListPromptsLimited As Boolean
    Private _noticationHideMatchingLimited As Boolean
    Private _noticationHideMultipleChoiceLimited As Boolean
    Private _noticationHideOrderLimited As Boolean

#Region "Properties"

    Public Property NotificationHideShortAnswerLimited As Boolean
        Get
            Return _noticationHideShortAnswerLimited
        End Get
        Set(value As Boolean)
            _noticationHideShortAnswerLimited = value
        End Set
    End Property

    Public Property NotificationHideLongAnswerLimited As Boolean
        Get
            Return _noticationHideLongAnswerLimited
        End Get
        Set(value As Boolean)
            _noticationHideLongAnswerLimited = value
        End Set
    End Property

    Public Property NotificationHideDiagramLimited As Boolean
        Get
            Return _noticationHideDiagramLimited
        End Get
        Set(value As Boolean)
            _noticationHideDiagramLimited = value
        End Set
    End Property

    Public Property NotificationHideFillBlanksLimited As Boolean
        Get
            Return _noticationHideFillBlanksLimited
        End Get
        Set(value As Boolean)
            _noticationHideFillBlanksLimited = value
        End Set
    End Property


    Public Property NotificationHideListLimited As Boolean
        Get
            Return _noticationHideListLimited
        End Get
        Set(value As Boolean)
            _noticationHideListLimited = value
        End Set
    End Property

    Public Property NotificationHideListPromptsLimited As Boolean
        Get
            Return _noticationHideListPromptsLimited
        End Get
        Set(value As Boolean)
            _noticationHideListPromptsLimited = value
        End Set
    End Property

    Public Property NotificationHideMatchingLimited As Boolean
        Get
            Return _noticationHideMatchingLimited
        End Get
        Set(value As Boolean)
            _noticationHideMatchingLimited = value
        End Set
    End Property

    Public Property NotificationHideMultipleChoiceLimited As Boolean
        Get
            Return _noticationHideMultipleChoiceLimited
        End Get
        Set(value As Boolean)
            _noticationHideMultipleChoiceLimited = value
        End Set
    End Property

    Public Property NotificationHideOrderLimited As Boolean
        Get
            Return _noticationHideOrderLimited
        End Get
        Set(value As Boolean)
            _noticationHideOrderLimited = value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Saves all nine flags under the Notifications name; a Nothing writer comes back unchanged.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Notifications")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Loads the flags under the same name used by WriteProperties.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "Notifications")
        End If
    End Sub

End Class

''' <summary>
''' Picture alignment for question and answer pictures, both starting as the text Top Left.
''' </summary>
Public Class DesignControlProperties
    ''' <summary>
    ''' Stored as free text; the setters do not check it against any set of allowed alignments.
    ''' </summary>
    Private _questionPictureAlignment As String = "Top Left"
    Private _answerPictureAlignment As String = "Top Left"

#Region "Properties"

    Public Property QuestionPictureAlignment As String
        Get
            Return _questionPictureAlignment
        End Get
        Set(value As String)
            _questionPictureAlignment = value
        End Set
    End Property

    Public Property AnswerPictureAlignment As String
        Get
            Return _answerPictureAlignment
        End Get
        Set(value As String)
            _answerPictureAlignment = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Both alignment strings are written under the DesignControlProperties name.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "DesignControlProperties")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Reads back under the same name; a Nothing iterator leaves the Top Left defaults.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me, "DesignControlProperties")
        End If
    End Sub

End Class

''' <summary>
''' Section title styling built from a nested border object and a nested padding object rather than
''' from values of its own.
''' </summary>
Public Class SectionTitleProperties
    ''' <summary>
    ''' Both nested objects exist from construction, which WriteProperties and ReadProperties depend
    ''' on, since they call into them without a Nothing check; assigning Nothing through these
    ''' setters would make those calls throw.
    ''' </summary>
    Private _border As New BorderProperties2
    Private _padding As New PaddingProperties

#Region "Properties"

    Public Property Border As BorderProperties2
        Get
            Return _border
        End Get
        Set(value As BorderProperties2)
            _border = value
        End Set
    End Property

    Public Property Padding As PaddingProperties
        Get
            Return _padding
        End Get
        Set(value As PaddingProperties)
            _padding = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Three writes in a fixed order on one writer: this object's properties, then the border, then
    ''' the padding, each taking the writer returned by the step before.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "SectionTitleProperties")
            ' The nested border writes itself with its own naming, after this class's element name
            ' has been used.
            writer = Me.Border.WriteProperties(writer)
            writer = Me.Padding.WriteProperties(writer)
        End If
        Return writer
    End Function
    ''' <summary>
    ''' Reads in the same order as WriteProperties, passing the one iterator to this object, then
    ''' the border, then the padding.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me, "SectionTitleProperties")
            ' The nested objects get the same iterator, not a child iterator, so they locate their
            ' own data from the current position.
            Me.Border.ReadProperties(myIterator)
            Me.Padding.ReadProperties(myIterator)
        End If
    End Sub

End Class


''' <summary>
''' Same shape as SectionTitleProperties with its own element name, so text block borders and
''' section title borders are saved separately even though they use the same nested types.
''' </summary>
Public Class TextBlockBorderProperties
    ''' <summary>
    ''' Created with the instance; Write and Read call into both without a Nothing check, so
    ''' replacing either with Nothing would make those calls throw.
    ''' </summary>
    Private _border As New BorderProperties2
    Private _padding As New PaddingProperties

#Region "Properties"

    Public Property Border As BorderProperties2
        Get
            Return _border
        End Get
        Set(value As BorderProperties2)
            _border = value
        End Set
    End Property
    Public Property Padding As PaddingProperties
        Get
            Return _padding
        End Get
        Set(value As PaddingProperties)
            _padding = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Order is this object, then border, then padding, matching ReadProperties below.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "TextBlockBorderProperties")
            writer = Me.Border.WriteProperties(writer)
            writer = Me.Padding.WriteProperties(writer)
        End If
        Return writer
    End Function
    ''' <summary>
    ''' Read order mirrors the write order above; if one order changes, change both.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me, "TextBlockBorderProperties")
            Me.Border.ReadProperties(myIterator)
            Me.Padding.ReadProperties(myIterator)
        End If
    End Sub
End Class

''' <summary>
''' Divider line appearance: a black line one unit wide with ten units of space above and below by
''' default.
''' </summary>
Public Class DividerLineProperties

    ''' <summary>
    ''' The property Color has the same name as its type; in this initializer VB resolves
    ''' Color.Black to the shared member of the System.Drawing.Color structure.
    ''' </summary>
    Private _color As Color = Color.Black
    ''' <summary>
    ''' Width and paddings have no range checks, so zero or negative values are stored as given.
    ''' </summary>
    Private _lineWidth As Integer = 1
    Private _topPadding As Integer = 10
    Private _bottomPadding As Integer = 10

#Region "Properties"

    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(value As Color)
            _color = value
        End Set
    End Property
    Public Property LineWidth As Integer
        Get
            Return _lineWidth
        End Get
        Set(value As Integer)
            _lineWidth = value
        End Set
    End Property
    Public Property TopPadding As Integer
        Get
            Return _topPadding
        End Get
        Set(value As Integer)
            _topPadding = value
        End Set
    End Property
    Public Property BottomPadding As Integer
        Get
            Return _bottomPadding
        End Get
        Set(value As Integer)
            _bottomPadding = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Writes colour, width and both paddings under the DividerLineProperties name.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "DividerLineProperties")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Restores the values saved under the same name; a Nothing iterator keeps the defaults.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me, "DividerLineProperties")
        End If
    End Sub

End Class

''' <summary>
''' Seven flags recording which information pop-ups are hidden, all starting False.
''' </summary>
Public Class InfoPops
    Private _hideGroupsRandomize As Boolean
    Private _hideQuestionBank As Boolean
    Private _hidePrintManager As Boolean
    Private _hideSolutionView As Boolean
    Private _hideAutoSpellCheck As Boolean
    Private _hideEvaluationPrint As Boolean
    Private _hideSymbolsInfo As Boolean

    Public Property HideGroupsRandomize As Boolean
        Get
            Return _hideGroupsRandomize
        End Get
        Set(value As Boolean)
            _hideGroupsRandomize = value
        End Set
    End Property

    Public Property HideQuestionBank As Boolean
        Get
            Return _hideQuestionBank
        End Get
        Set(value As Boolean)
            _hideQuestionBank = value
        End Set
    End Property

    Public Property HidePrintManager As Boolean
        Get
            Return _hidePrintManager
        End Get
        Set(value As Boolean)
            _hidePrintManager = value
        End Set
    End Property

    Public Property HideSolutionView As Boolean
        Get
            Return _hideSolutionView
        End Get
        Set(value As Boolean)
            _hideSolutionView = value
        End Set
    End Property
    Public Property HideAutoSpellCheck As Boolean
        Get
            Return _hideAutoSpellCheck
        End Get
        Set(value As Boolean)
            _hideAutoSpellCheck = value
        End Set
    End Property

    Public Property HideEvaluationPrint As Boolean
        Get
            Return _hideEvaluationPrint
        End Get
        Set(value As Boolean)
            _hideEvaluationPrint = value
        End Set
    End Property
    Public Property HideSymbolsInfo As Boolean
        Get
            Return _hideSymbolsInfo
        End Get
        Set(value As Boolean)
            _hideSymbolsInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Clears all seven hide flags, so every pop-up counts as not hidden again, the same state a
    ''' new instance starts in.
    ''' </summary>
    Public Sub ResetInfoPops()

        ' Goes through the properties rather than the fields; the order of the seven assignments
        ' does not matter because each flag is independent.
        HideGroupsRandomize = False
        HideSolutionView = False
        HideAutoSpellCheck = False
        HideQuestionBank = False
        HideEvaluationPrint = False
        HideSymbolsInfo = False
        HidePrintManager = False


    End Sub

    ''' <summary>
    ''' Writes the seven flags under the InfoPops name and returns the writer for chaining.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "InfoPops")
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Reads the flags under the same InfoPops name used by WriteProperties.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me, "InfoPops")
        End If
    End Sub


End Class

''' <summary>
''' Eleven named FontInfo members, each saved as its own child inside one DefaultFonts element.
''' </summary>
Public Class DefaultFonts
    ' there is a master list of UI elements that can have their fonts specified here, with a default font setting for each one
    ' also a specific document setting is maintained for each one.

    Implements ICloneable


    ''' <summary>
    ''' Each member is built by the FontInfo constructor, so each starts with a size 12 sans-serif
    ''' font and black colour. Adding a member means adding it to WriteProperties, ReadProperties
    ''' and Clone as well.
    ''' </summary>
    Private _documentNumbering As New FontInfo()
    Private _answerSheetNumbering As New FontInfo()
    Private _marks As New FontInfo()
    Private _questions As New FontInfo()
    Private _elements As New FontInfo()
    Private _instructions As New FontInfo()
    Private _sectionTitles As New FontInfo()
    Private _pictureCaptions As New FontInfo()
    Private _textBlocks As New FontInfo()
    Private _tables As New FontInfo()
    Private _wordBanks As New FontInfo()

    Property DocumentNumbering() As FontInfo
        Get
            Return _documentNumbering
        End Get
        Set(value As FontInfo)
            _documentNumbering = value
        End Set
    End Property
    Property AnswerSheetNumbering() As FontInfo
        Get
            Return _answerSheetNumbering
        End Get
        Set(value As FontInfo)
            _answerSheetNumbering = value
        End Set
    End Property

    Property Marks() As FontInfo
        Get
            Return _marks
        End Get
        Set(value As FontInfo)
            _marks = value
        End Set
    End Property

    Property Questions() As FontInfo
        Get
            Return _questions
        End Get
        Set(value As FontInfo)
            _questions = value
        End Set
    End Property

    Property Elements() As FontInfo
        Get
            Return _elements
        End Get
        Set(value As FontInfo)
            _elements = value
        End Set
    End Property

    Property Instructions() As FontInfo
        Get
            Return _instructions
        End Get
        Set(value As FontInfo)
            _instructions = value
        End Set
    End Property

    Property SectionTitles() As FontInfo
        Get
            Return _sectionTitles
        End Get
        Set(value As FontInfo)
            _sectionTitles = value
        End Set
    End Property

    Property PictureCaptions() As FontInfo
        Get
            Return _pictureCaptions
        End Get
        Set(value As FontInfo)
            _pictureCaptions = value
        End Set
    End Property

    Property TextBlocks() As FontInfo
        Get
            Return _textBlocks
        End Get
        Set(value As FontInfo)
            _textBlocks = value
        End Set
    End Property

    Property Tables() As FontInfo
        Get
            Return _tables
        End Get
        Set(value As FontInfo)
            _tables = value
        End Set
    End Property

    Property WordBanks() As FontInfo
        Get
            Return _wordBanks
        End Get
        Set(value As FontInfo)
            _wordBanks = value
        End Set
    End Property


    ''' <summary>
    ''' Wraps the eleven font entries in a DefaultFonts element, each entry named after its member
    ''' through the prefix argument.
    ''' </summary>
    Public Function WriteProperties(myWriter As XmlWriter) As XmlWriter
        If myWriter IsNot Nothing Then

            ' Only InvalidOperationException is caught; any other exception type leaves this
            ' method uncaught.
            Try
                ' No namespace is passed, so the element takes whatever default namespace is in
                ' scope on the writer, while ReadProperties looks for it in one specific
                ' namespace.
                myWriter.WriteStartElement("DefaultFonts")
                myWriter = Me.DocumentNumbering.WriteProperties(myWriter, "DocumentNumbering")
                myWriter = Me.AnswerSheetNumbering.WriteProperties(myWriter, "AnswerSheetNumbering")
                myWriter = Me.Marks.WriteProperties(myWriter, "Marks")
                myWriter = Me.Questions.WriteProperties(myWriter, "Questions")
                myWriter = Me.Elements.WriteProperties(myWriter, "Elements")
                myWriter = Me.Instructions.WriteProperties(myWriter, "Instructions")
                myWriter = Me.SectionTitles.WriteProperties(myWriter, "SectionTitles")
                myWriter = Me.PictureCaptions.WriteProperties(myWriter, "PictureCaptions")
                myWriter = Me.TextBlocks.WriteProperties(myWriter, "TextBlocks")
                myWriter = Me.Tables.WriteProperties(myWriter, "Tables")
                myWriter = Me.WordBanks.WriteProperties(myWriter, "WordBanks")
                ' Closes DefaultFonts; without it the next sibling written by the caller would
                ' land inside this element.
                myWriter.WriteEndElement()

            Catch ex As InvalidOperationException
                ' Recovery after an invalid writer state: wait through Utilities.PauseForEvents,
                ' then try once more to close the element. Any failure of that retry is swallowed
                ' and the method returns normally, so the caller is not told and entries written
                ' before the failure stay in the output.
                Try
                    Utilities.PauseForEvents(100)
                    myWriter.WriteEndElement()
                Catch
                End Try
            End Try
        End If

        Return myWriter
    End Function

    ''' <summary>
    ''' Finds the DefaultFonts element below the current node and gives its element children to each
    ''' FontInfo in the write order.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        If myIterator IsNot Nothing Then
            Dim myFontIterator As XPathNodeIterator
            ' The last argument False means the current node itself is not tested, only its
            ' descendants.
            myFontIterator = myIterator.Current.SelectDescendants("DefaultFonts", "http://www.zallalor.com", False)
            ' The result of MoveNext is not checked, so this requires a DefaultFonts element in
            ' that namespace below the current node.
            myFontIterator.MoveNext()

            ' Replaces the search iterator with one over DefaultFonts' element children; that
            ' single iterator is then shared by all eleven reads below.
            myFontIterator = myFontIterator.Current.SelectChildren(XPath.XPathNodeType.Element)
            ' Each read gets the same prefix its member was written with, so each FontInfo picks
            ' its own entry out of the shared children.
            Me.DocumentNumbering.ReadProperties(myFontIterator, "DocumentNumbering")
            Me.AnswerSheetNumbering.ReadProperties(myFontIterator, "AnswerSheetNumbering")
            Me.Marks.ReadProperties(myFontIterator, "Marks")

            Me.Questions.ReadProperties(myFontIterator, "Questions")
            Me.Elements.ReadProperties(myFontIterator, "Elements")

            Me.Instructions.ReadProperties(myFontIterator, "Instructions")
            Me.SectionTitles.ReadProperties(myFontIterator, "SectionTitles")

            Me.PictureCaptions.ReadProperties(myFontIterator, "PictureCaptions")

            Me.TextBlocks.ReadProperties(myFontIterator, "TextBlocks")


            Me.Tables.ReadProperties(myFontIterator, "Tables")

            Me.WordBanks.ReadProperties(myFontIterator, "WordBanks")
        End If

    End Sub

    ''' <summary>
    ''' Deep copy: MemberwiseClone copies the references, then each of the eleven FontInfo members
    ''' is replaced by its own clone so the copy and the original share no FontInfo objects.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Without the replacements below, changing a font in the copy would also change it in the
        ' original.
        Dim copy As DefaultFonts = DirectCast(Me.MemberwiseClone(), DefaultFonts)
        ' Each member must be non-Nothing here, because its Clone is called directly.
        copy.Questions = DirectCast(Me.Questions.Clone, FontInfo)

        copy.Elements = DirectCast(Me.Elements.Clone, FontInfo)


        copy.DocumentNumbering = DirectCast(Me.DocumentNumbering.Clone, FontInfo)
        copy.AnswerSheetNumbering = DirectCast(Me.AnswerSheetNumbering.Clone, FontInfo)
        copy.Marks = DirectCast(Me.Marks.Clone, FontInfo)

        copy.Instructions = DirectCast(Me.Instructions.Clone, FontInfo)
        copy.SectionTitles = DirectCast(Me.SectionTitles.Clone, FontInfo)
        copy.PictureCaptions = DirectCast(Me.PictureCaptions.Clone, FontInfo)
        copy.TextBlocks = DirectCast(Me.TextBlocks.Clone, FontInfo)
        copy.Tables = DirectCast(Me.Tables.Clone, FontInfo)
        copy.WordBanks = DirectCast(Me.WordBanks.Clone, FontInfo)

        Return copy
    End Function

End Class


''' <summary>
''' One font setting: a Font, a colour and four flags saying which parts (face, size, style, colour)
''' should be applied.
''' </summary>
Public Class FontInfo

    Implements ICloneable

    ''' <summary>
    ''' Starts as String.Empty rather than Nothing.
    ''' </summary>
    Private _applyTo As String = String.Empty

    ''' <summary>
    ''' Set by the constructor; the setter accepts Nothing, but Clone calls Font.Clone and needs a
    ''' value.
    ''' </summary>
    Private _font As Font
    ''' <summary>
    ''' Color is a structure, so MemberwiseClone copies it by value and it needs no extra step in
    ''' Clone.
    ''' </summary>
    Private _color As Color = Color.Black

    ''' <summary>
    ''' Exposed as FontChanged, which, like ApplyTo, carries XmlIgnore and so is left out by any
    ''' serializer that honours that attribute.
    ''' </summary>
    Private _isFontChanged As Boolean

    ''' <summary>
    ''' All four apply flags start False.
    ''' </summary>
    Private _applyFace As Boolean
    Private _applySize As Boolean
    Private _applyStyle As Boolean
    Private _applyColor As Boolean

    <System.Xml.Serialization.XmlIgnore()>
    Property ApplyTo() As String
        Get
            Return _applyTo
        End Get
        Set(ByVal value As String)
            _applyTo = value
        End Set
    End Property

    Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
        End Set
    End Property

    Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Property FontChanged() As Boolean
        Get
            Return _isFontChanged
        End Get
        Set(ByVal value As Boolean)
            _isFontChanged = value
        End Set
    End Property

    Property ApplyFace() As Boolean
        Get
            Return _applyFace
        End Get
        Set(ByVal value As Boolean)
            _applyFace = value
        End Set
    End Property
    Property ApplySize() As Boolean
        Get
            Return _applySize
        End Get
        Set(ByVal value As Boolean)
            _applySize = value
        End Set
    End Property
    Property ApplyStyle() As Boolean
        Get
            Return _applyStyle
        End Get
        Set(ByVal value As Boolean)
            _applyStyle = value
        End Set
    End Property
    Property ApplyColor() As Boolean
        Get
            Return _applyColor
        End Get
        Set(ByVal value As Boolean)
            _applyColor = value
        End Set
    End Property

    ''' <summary>
    ''' Every new FontInfo gets a size 12 sans-serif font from FontUtilities, so Font is set before
    ''' any caller reads it.
    ''' </summary>
    Public Sub New()
        Font = FontUtilities.GetFullStyleSansSerifFont(12)
    End Sub

    ''' <summary>
    ''' The prefix is the name this entry is saved under; DefaultFonts passes its member name, and
    ''' ReadProperties must be given the same string.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter, ByVal prefix As String) As XmlWriter


        If writer IsNot Nothing Then
            ' Writes the whole object under that prefix; a Nothing writer is returned as Nothing
            ' without writing.
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If
        Return writer


    End Function

    ''' <summary>
    ''' Reads back the entry saved under the given prefix; a Nothing iterator leaves the current
    ''' font and flags unchanged.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator, ByVal prefix As String)
        If myIterator IsNot Nothing Then
            XmlUtilities.ReadProperties(myIterator, Me, prefix)

        End If
    End Sub


    ''' <summary>
    ''' MemberwiseClone copies the flags, colour and ApplyTo directly; only Font is a class that
    ''' needs its own copy.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim copy As FontInfo = DirectCast(Me.MemberwiseClone(), FontInfo)
        ' System.Drawing.Font.Clone returns a new Font object, so the copy no longer shares one
        ' with the original.
        copy.Font = DirectCast(Me.Font.Clone(), Font)

        Return copy
    End Function
End Class


''' <summary>
''' Seven PropertyExpansion members, one per property grid area, saved together under one
''' PropertyGridExpansion element.
''' </summary>
Public Class PropertyGridExpansion

#Region "Members"

    ''' <summary>
    ''' All seven exist from construction, which WriteProperties and ReadProperties depend on, since
    ''' they call into each one without a Nothing check.
    ''' </summary>
    Private _documentPropertyExpansionLayout As New PropertyExpansion
    Private _documentPropertyExpansionDesign As New PropertyExpansion
    Private _documentPropertyExpansionQuestions As New PropertyExpansion
    Private _answerSheetPropertyExpansionLayout As New PropertyExpansion
    Private _answerSheetPropertyExpansionDesign As New PropertyExpansion
    Private _titleGroupPropertyExpansion As New PropertyExpansion
    Private _headerFooterPropertyExpansion As New PropertyExpansion

#End Region

#Region "Properties"

    Public Property DocumentPropertyExpansionLayout As PropertyExpansion
        Get
            Return _documentPropertyExpansionLayout
        End Get
        Set(value As PropertyExpansion)
            _documentPropertyExpansionLayout = value
        End Set
    End Property


    Public Property DocumentPropertyExpansionDesign As PropertyExpansion
        Get
            Return _documentPropertyExpansionDesign
        End Get
        Set(value As PropertyExpansion)
            _documentPropertyExpansionDesign = value
        End Set
    End Property


    Public Property DocumentPropertyExpansionQuestions As PropertyExpansion
        Get
            Return _documentPropertyExpansionQuestions
        End Get
        Set(value As PropertyExpansion)
            _documentPropertyExpansionQuestions = value
        End Set
    End Property


    Public Property AnswerSheetPropertyExpansionLayout As PropertyExpansion
        Get
            Return _answerSheetPropertyExpansionLayout
        End Get
        Set(value As PropertyExpansion)
            _answerSheetPropertyExpansionLayout = value
        End Set
    End Property


    Public Property AnswerSheetPropertyExpansionDesign As PropertyExpansion
        Get
            Return _answerSheetPropertyExpansionDesign
        End Get
        Set(value As PropertyExpansion)
            _answerSheetPropertyExpansionDesign = value
        End Set
    End Property


    Public Property TitleGroupPropertyExpansion As PropertyExpansion
        Get
            Return _titleGroupPropertyExpansion
        End Get
        Set(value As PropertyExpansion)
            _titleGroupPropertyExpansion = value
        End Set
    End Property


    Public Property HeaderFooterPropertyExpansion As PropertyExpansion
        Get
            Return _headerFooterPropertyExpansion
        End Get
        Set(value As PropertyExpansion)
            _headerFooterPropertyExpansion = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Same layout as DefaultFonts.WriteProperties but with no exception handling, so a writer
    ''' error leaves this method uncaught and the element may be left open.
    ''' </summary>
    Public Function WriteProperties(myWriter As XmlWriter) As XmlWriter
        If myWriter IsNot Nothing Then

            ' No namespace argument, so the element takes the writer's default namespace, while
            ' ReadProperties looks for it in one specific namespace.
            myWriter.WriteStartElement("PropertyGridExpansion")
            ' Each member writes itself under its own name, the same string ReadProperties passes
            ' for it.
            myWriter = Me.DocumentPropertyExpansionLayout.WriteProperties(myWriter, "DocumentPropertyExpansionLayout")
            myWriter = Me.DocumentPropertyExpansionDesign.WriteProperties(myWriter, "DocumentPropertyExpansionDesign")
            myWriter = Me.DocumentPropertyExpansionQuestions.WriteProperties(myWriter, "DocumentPropertyExpansionQuestions")
            myWriter = Me.AnswerSheetPropertyExpansionLayout.WriteProperties(myWriter, "AnswerSheetPropertyExpansionLayout")
            myWriter = Me.AnswerSheetPropertyExpansionDesign.WriteProperties(myWriter, "AnswerSheetPropertyExpansionDesign")
            myWriter = Me.TitleGroupPropertyExpansion.WriteProperties(myWriter, "TitleGroupPropertyExpansion")
            myWriter = Me.HeaderFooterPropertyExpansion.WriteProperties(myWriter, "HeaderFooterPropertyExpansion")
            ' Closes PropertyGridExpansion so later output from the caller sits beside it, not
            ' inside it.
            myWriter.WriteEndElement()
        End If

        Return myWriter
    End Function

    ''' <summary>
    ''' Finds the PropertyGridExpansion element below the current node and hands its element
    ''' children to each member in write order.
    ''' </summary>
    Public Sub ReadProperties(ByVal myIterator As XPathNodeIterator)


        If myIterator IsNot Nothing Then
            Dim myPropertiesIterator As XPathNodeIterator
            ' Descendants only; the current node itself is not tested because the last argument is
            ' False.
            myPropertiesIterator = myIterator.Current.SelectDescendants("PropertyGridExpansion", "http://www.zallalor.com", False)
            ' MoveNext's result is not checked, so a PropertyGridExpansion element must be present
            ' below the current node.
            myPropertiesIterator.MoveNext()

            ' One child-element iterator is shared by all seven reads below.
            myPropertiesIterator = myPropertiesIterator.Current.SelectChildren(XPath.XPathNodeType.Element)

            ' Each name string here must equal the one used for the same member in
            ' WriteProperties, or that member keeps its current values.
            Me.DocumentPropertyExpansionLayout.ReadProperties(myPropertiesIterator, "DocumentPropertyExpansionLayout")
            Me.DocumentPropertyExpansionDesign.ReadProperties(myPropertiesIterator, "DocumentPropertyExpansionDesign")
            Me.DocumentPropertyExpansionQuestions.ReadProperties(myPropertiesIterator, "DocumentPropertyExpansionQuestions")

            Me.AnswerSheetPropertyExpansionLayout.ReadProperties(myPropertiesIterator, "AnswerSheetPropertyExpansionLayout")
            Me.AnswerSheetPropertyExpansionDesign.ReadProperties(myPropertiesIterator, "AnswerSheetPropertyExpansionDesign")
            Me.TitleGroupPropertyExpansion.ReadProperties(myPropertiesIterator, "TitleGroupPropertyExpansion")
            Me.HeaderFooterPropertyExpansion.ReadProperties(myPropertiesIterator, "HeaderFooterPropertyExpansion")

        End If

    End Sub

End Class
