Namespace EventArguments

    ''' <summary>Asks the document for a new column when an item no longer fits the current one.</summary>
    Public Delegate Function DelegateNewDocumentColumn(ByVal pageBreak As Boolean, ByVal columns As Integer) As PageColumn

    ''' <summary>Asks the document for the column before the given column of the given page.</summary>
    Public Delegate Function DelegatePreviousDocumentColumn(ByVal pageIndex As Integer, ByVal columnIndex As Integer) As PageColumn

    ''' <summary>Asks the answer sheet for a new column.</summary>
    Public Delegate Function DelegateNewAnswerSheetColumn() As PageColumn

    ''' <summary>
    ''' Carries no data beyond EventArgs.
    ''' </summary>
    Public Class MyEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Two flags tell a handler whether to apply fonts, colors, or both.
    ''' </summary>
    Public Class UpdateFontsEventArgs
        Inherits EventArgs

        Public Sub New(ByVal applyFont As Boolean, ByVal applyColor As Boolean)
            Me.ApplyFont = applyFont
            Me.ApplyColor = applyColor
        End Sub

        Public ReadOnly Property ApplyFont As Boolean
        Public ReadOnly Property ApplyColor As Boolean
    End Class

    ''' <summary>
    ''' Carries the name of the view that became active.
    ''' </summary>
    Public Class ViewChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal viewName As String)
            Me.ViewName = viewName
        End Sub

        Public ReadOnly Property ViewName As String
    End Class

    Public Class FindNextEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' LookWhere is an integer whose values are not defined here. SearchOptions holds
        ''' RichTextBoxFinds flags such as MatchCase, WholeWord or Reverse.
        ''' </summary>
        Public Sub New(ByVal findWhat As String, ByVal lookWhere As Integer, ByVal searchOptions As RichTextBoxFinds)
            Me.FindWhat = findWhat
            Me.LookWhere = lookWhere
            Me.SearchOptions = searchOptions
        End Sub

        Public ReadOnly Property FindWhat As String
        Public ReadOnly Property LookWhere As Integer
        Public ReadOnly Property SearchOptions As RichTextBoxFinds
    End Class

    ''' <summary>
    ''' Extends the find arguments with the replacement text. The search settings are stored by the
    ''' base constructor.
    ''' </summary>
    Public Class ReplaceEventArgs
        Inherits FindNextEventArgs

        Public Sub New(ByVal findWhat As String, ByVal replaceWith As String, ByVal lookWhere As Integer, ByVal searchOptions As RichTextBoxFinds)
            MyBase.New(findWhat, lookWhere, searchOptions)
            Me.ReplaceWith = replaceWith
        End Sub

        Public ReadOnly Property ReplaceWith As String
    End Class

    ''' <summary>
    ''' Adds no data of its own; only its type sets it apart from ReplaceEventArgs.
    ''' </summary>
    Public Class ReplaceAllEventArgs
        Inherits ReplaceEventArgs

        ''' <summary>
        ''' replaceWith comes second here, while the base find constructor takes lookWhere second.
        ''' </summary>
        Public Sub New(ByVal findWhat As String, ByVal replaceWith As String, ByVal lookWhere As Integer, ByVal searchOptions As RichTextBoxFinds)
            MyBase.New(findWhat, replaceWith, lookWhere, searchOptions)
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal newWord As String)
            Me.NewWord = newWord
        End Sub

        Public ReadOnly Property NewWord As String
    End Class

    ''' <summary>
    ''' Carries a single Point.
    ''' </summary>
    Public Class LocationEventArgs
        Inherits EventArgs

        Public Sub New(ByVal location As Point)
            Me.Location = location
        End Sub

        Public ReadOnly Property Location As Point
    End Class

    Public Class ImageEditedEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The image is stored as the reference passed in.
        ''' </summary>
        Public Sub New(ByVal myImage As Image)
            Me.MyImage = myImage
        End Sub

        Public ReadOnly Property MyImage As Image
    End Class

    ''' <summary>
    ''' Carries no data beyond EventArgs.
    ''' </summary>
    Public Class PropertyUpdateEventArgs
        Inherits EventArgs
    End Class

End Namespace
