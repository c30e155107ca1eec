Partial Public Class Document

#Region "ENUMS"
    ''' <summary>
    ''' Option for placing multiple-choice answers: below item, to right of item, or in a grid.
    ''' </summary>
    ''' <remarks>Each selectable item must be followed by a value for uOption 0, 1, or 2 to define these options, respectively.</remarks>
    Public Enum AnswerOptionArrangement
        ''' <summary>
        ''' Values start at 1, so an unassigned variable of this type holds 0, which matches no
        ''' member.
        ''' </summary>
        BelowItemStacked = 1
        NextToItem = 2
        Grid = 3
    End Enum

    ''' <summary>
    ''' Whether to align numbers and tabs on decimal (periods).
    ''' </summary>
    Public Enum DecimalSettings
        ''' <summary>
        ''' Default is 0, so any unassigned DecimalSettings value means Default.
        ''' </summary>
        [Default] 'Tables are kept intact.
        AllColumns 'Align all numbers and tabs on decimal points (periods).
        DecimalColumnsOnly 'Align and kern decimal columns (no tabs or spaces between columns).
    End Enum

    Public Enum DocumentType
        Exam
        Handout
    End Enum

    ''' <summary>
    ''' Options for automatic header/footer page numbers.
    ''' </summary>
    Public Enum HeaderFooterPageNumberType
        ''' <summary>
        ''' None is 0, so page numbering is off unless set.
        ''' </summary>
        None
        PageOfPages
        LinkedList
    End Enum

    ''' <summary>
    ''' Option to number test/exam items.
    ''' </summary>
    Public Enum ItemNumberType
        ''' <summary>
        ''' None is 0, so items are unnumbered unless set.
        ''' </summary>
        None
        AdditiveNumbers
        HiddenRepeatNumbers
        VisibleRepeatNumbers
    End Enum

    ''' <summary>
    ''' Commonly used page layouts
    ''' </summary>
    Public Enum PageLayoutType
        A4Portrait
        LetterLandscape
        LetterPortrait
    End Enum

    ''' <summary>
    ''' Paper size.
    ''' </summary>
    Public Enum PaperSizeType
        ''' <summary>
        ''' Custom is 0 and is the value an unassigned PaperSizeType takes.
        ''' </summary>
        Custom
        A4
        Legal
        Letter
        Tabloid
    End Enum

#End Region


End Class
