''' <summary>
''' Base of one element of a question in the printed test (a choice, a list entry, a statement...).
''' A derived type builds its labels and sets Height in its constructor, and SetLocation places
''' them from the column's current position, advancing Y.
''' </summary>
Public MustInherit Class DocElement
    Implements IDisposable

    Public Property Index As Integer
    Public Property Key As String = String.Empty
    Public Property Width As Decimal
    Public Property Height As Decimal
    Public Property IsEvaluationItem As Boolean
    Public Property IsRightToLeft As Boolean = MyGlobalVariables.IsRightToLeft
    Public Property ElementNumberLabel As MyLabel
    Public ReadOnly Property Labels As New LabelCollection
    Public ReadOnly Property RichLabels As New RichTextLabelCollection
    Public Property Picture As New Picture
    ''' <summary>Scaled sub-indent between an element's number and its content.</summary>
    Public Property SubIndent As Decimal
    ''' <summary>Scaled space between the parts of an element.</summary>
    Public Property ElementSpacing As Decimal = ScalingUtilities.ScaleDrawingValue(5)
    Public Property LineSpacing As Decimal
    ''' <summary>Scaled space between the bubbles of one element.</summary>
    Public Property ItemSpacing As Decimal = ScalingUtilities.ScaleDrawingValue(5)

    Friend Sub New(properties As DocumentProperties)
        Me.New(properties.DocumentLayout)
    End Sub

    Protected Sub New(layout As DocumentLayoutProperties)
        SubIndent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        LineSpacing = layout.LineSpacing
    End Sub

    ''' <summary>
    ''' Element text as the printed test shows it: no answer lines and no hidden text.
    ''' IsEvaluationItem must be set first.
    ''' </summary>
    Protected Function NewTextLabel(layout As DocumentLayoutProperties, rtf As String, text As String, width As Decimal) As RichTextLabel
        Return New RichTextLabel(rtf, text, width, False, False, LineSpacing, 0, 0, layout.KeyTextColor, False, layout.AnswerLineColor, False, layout.HiddenTextColor,
                                 IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
    End Function

    ''' <summary>
    ''' Text with the element's picture: beside it (alignment 0) the taller of the two, above (1)
    ''' or below (2) their sum with the element spacing between.
    ''' </summary>
    Protected Function TextAndPictureHeight(label As RichTextLabel, alignment As Integer) As Decimal
        If Picture.Image Is Nothing Then Return label.Height
        If alignment = 0 Then Return Math.Max(label.Height, Picture.DisplayHeight)
        Return label.Height + Picture.DisplayHeight + ElementSpacing
    End Function

    ''' <summary>
    ''' Places the text and the element's picture from the current position, as
    ''' TextAndPictureHeight measures them.
    ''' </summary>
    Protected Sub PlaceTextAndPicture(column As PageColumn, label As RichTextLabel, alignment As Integer)
        If Picture.Image IsNot Nothing Then
            Picture.Left = column.CurrentXPosition
            Picture.Top = column.CurrentYPosition
            Select Case alignment
                Case 0
                    column.CurrentXPosition += Picture.DisplayWidth + ElementSpacing
                Case 1
                    column.CurrentYPosition += Picture.DisplayHeight + ElementSpacing
                Case Else
                    Picture.Top += label.Height + ElementSpacing
            End Select
            column.Particles.Add(Picture)
        End If
        label.SetLocation(column)
    End Sub

    ''' <summary>
    ''' A list entry: the number, then the answer on an answer line as answer-key text.
    ''' </summary>
    Protected Sub SetupListEntry(layout As DocumentLayoutProperties, number As String, rtf As String, text As String, numberingWidth As Decimal, textWidth As Decimal,
                                 allowHiddenText As Boolean, hiddenTextColor As Color, hiddenTextLeader As String)
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        Width = numberingWidth
        RichLabels.Add(New RichTextLabel(rtf, text, textWidth, True, False, LineSpacing, 0, 0, layout.KeyTextColor, layout.AnswerLinesVisible, layout.AnswerLineColor,
                                         allowHiddenText, hiddenTextColor, IsEvaluationItem, hiddenTextLeader, layout.AllowTrailingLineReturns), "item")
        Height = Math.Max(ElementNumberLabel.Height, RichLabels("item").Height)
    End Sub

    Protected Function PlaceListEntry(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ElementNumberLabel.Left = x + Width - ElementNumberLabel.Width
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition = x + Width + SubIndent
        RichLabels("item").SetLocation(column)
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

    ''' <summary>
    ''' The base places nothing.
    ''' </summary>
    Friend Overridable Function SetLocation(column As PageColumn) As PageColumn
        Return column
    End Function

    ''' <summary>
    ''' Places an element that may itself run over into new columns (a part of a multi-part
    ''' question). The base places nothing.
    ''' </summary>
    Friend Overridable Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn, keepTogether As Boolean) As PageColumn
        Return column
    End Function

    ''' <summary>
    ''' Moves to a new column as DocumentItem.GetNewColumn does.
    ''' </summary>
    Friend Shared Function GetNewColumn(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, pageBreak As Boolean) As PageColumn
        Return DocumentItem.GetNewColumn(column, newColumnDelegate, pageBreak)
    End Function

    ''' <summary>
    ''' The sides a marks label can take, with the values of AlignmentEnumeration.
    ''' </summary>
    Protected Enum Alignment
        Left = AlignmentEnumeration.Left
        Right = AlignmentEnumeration.Right
    End Enum

    ''' <summary>
    ''' The height of the first text line, or the whole element when it has no text.
    ''' </summary>
    Friend Overridable Function GetFirstLineHeight() As Decimal
        If RichLabels.Count > 0 AndAlso RichLabels(0).AcquireFirstLineHeight > 0 Then Return RichLabels(0).AcquireFirstLineHeight
        Return Height
    End Function

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue AndAlso disposing Then
            If ElementNumberLabel IsNot Nothing Then ElementNumberLabel.Dispose()
            Labels.Dispose()
            RichLabels.Dispose()
            If Picture IsNot Nothing Then Picture.Dispose()
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' Base of one element of a question in the answer key. It is laid out like a document element,
''' from the answer key's copy of the layout settings.
''' </summary>
Public MustInherit Class SolutionElement
    Inherits DocElement

    Friend Sub New(properties As SolutionProperties)
        MyBase.New(properties.SolutionLayout)
    End Sub

End Class

''' <summary>
''' Owns its elements: Dispose disposes each one and empties the list.
''' </summary>
Public Class DocumentElementsCollection
    Inherits ObjectModel.Collection(Of DocElement)
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each element As DocElement In Me
            If element IsNot Nothing Then element.Dispose()
        Next
        Clear()
        GC.SuppressFinalize(Me)
    End Sub

End Class

Public Class SolutionElementsCollection
    Inherits DocumentElementsCollection
End Class
