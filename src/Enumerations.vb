''' <summary>
''' The status of an item, in the order of the status list of the item editor.
''' </summary>
Public Enum StatusOptions
    Complete
    NeedsReview
    UnderConstruction
End Enum

Namespace Enumerations

    Public Enum AlignmentEnumeration
        Left
        Right
    End Enum

    Public Enum AlignmentEnumerationB
        Left
        Center
        Right
    End Enum

    Public Enum TableAlignmentEnumeration
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' The text processing mode of the options (0 Primary, 1 Alternate I, 2 Alternate II): the
    ''' drawing name and the font-change name of one mode share its value.
    ''' </summary>
    Public Enum AlternateTextProcessingEnumeration
        RichTextBoxDrawing = 0
        WordByWordDrawing = 1
        LineByLineDrawing = 2
        CharacterByCharacterProcessing = 0
        WordsInRichText = 1
        WholeStringAtOnce = 2
    End Enum

    Public Enum AnswerLineLengthEnumeration
        Auto
        Fixed
    End Enum

    Public Enum AutoColumnEnumeration
        Auto
        One
        Two
        Three
        Four
    End Enum

    Public Enum CharTypeEnumeration
        Normal
        NonSpacing
        Combining
    End Enum

    ''' <summary>A number of columns; the value is the number less one.</summary>
    Public Enum DocumentColumnEnumeration
        One
        Two
    End Enum

    ''' <summary>A number of columns; the value is the number less one.</summary>
    Public Enum FourColumnEnumeration
        One
        Two
        Three
        Four
    End Enum

    ''' <summary>A number of columns; the value is the number less one.</summary>
    Public Enum SixColumnEnumeration
        One
        Two
        Three
        Four
        Five
        Six
    End Enum

    Public Enum ElementImageLayoutEnumeration
        LeftofText
        AboveText
    End Enum

    Public Enum MAElementImageAlignmentEnumeration
        Left
        Top
        Bottom
    End Enum

    Public Enum ElementNumberingStyleEnumeration
        None
        UppercaseLetters
        LowercaseLetters
        Numbers
    End Enum

    Public Enum ElementsLayoutEnumeration
        Row
        Column
    End Enum

    Public Enum FillBlanksNumberingStyleEnumeration
        None
        Uppercase
        Lowercase
        Numeric
    End Enum

    Public Enum InlineNumberingDecoration
        None
        Parentheses
        Brackets
        Dashes
    End Enum

    Public Enum InlineNumberingDecorationEnumeration
        SpacedNumberedLinesAmongSpaceDelineatedWords
        ParenthesisNumberedLinesAmongSpaceDelineatedWords
        BracketNumberedLinesAmongSpaceDelineatedWords
        DashNumberedLinesAmongSpaceDelineatedWords
    End Enum

    Public Enum InlineNumberingSize
        Normal
        Small
        Smaller
        Smallest
    End Enum

    Public Enum MultipleChoiceLetteringFormatEnumeration
        Normal
        Alternate
    End Enum

    Public Enum NumberingFormatEnumeration
        None
        Period
        Parentheses
    End Enum

    Public Enum NumberingStyleEnumeration
        Uppercase
        Lowercase
        Numeric
    End Enum

    Public Enum PageBorderEnumeration
        None
        FirstPage
        AllPages
    End Enum

    Public Enum PromptOrderEnumeration
        Prompt
        Response
    End Enum

    ''' <summary>Yes is 0, as the Active flag of a choice stores it.</summary>
    Public Enum YesNoEnumeration
        Yes
        No
    End Enum

End Namespace
