' Builds a document item that holds one rich-text block of instructions and places it on a page
' column. The constructor turns the data item into a single RichTextLabel stored under the key
' "text1" and takes the item's Height from that label. SetLocation uses this Height to decide
' whether to start a new column first, then hands placement to the label.
Imports System.Drawing
Imports System.Drawing.Text
Imports ZallaLor.RalleFen.Enumerations
Imports ZallaLor.RalleFen.Globals
Imports ZallaLor.RalleFen.Schoolhouse
Imports ZallaLor.RalleFen.ExtensionMethods
Imports System.Drawing.Drawing2D

Public Class DocumentInstructions
    Inherits DocumentItem

#Region "Publics"

#End Region

#Region "Privates"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

#Region "Constructor"

    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)
        MyBase.New()
        MyType = "Instructions"
        ' CType throws an InvalidCastException if the data item is not an ItemInstructions.
        Dim objItem As ItemInstructions = CType(objDataItem, ItemInstructions)
        Me.IsEvaluationItem = objItem.IsEvaluationItem
        Dim myLabel As New RichTextLabel(objItem.TextRtf1, objItem.TextString1, columnWidth, False, False, Me.LineSpacing, 0, 0, properties.DocumentLayout.KeyTextColor, False, properties.DocumentLayout.AnswerLineColor, False, properties.DocumentLayout.HiddenTextColor, Me.IsEvaluationItem, String.Empty, properties.DocumentLayout.AllowTrailingLineReturns)
        Me.RichLabels.Add(myLabel, "text1")
        ' The item is exactly as tall as its one label, and SetLocation compares this value with
        ' the space left in the column.
        Me.Height = (Me.RichLabels.Item("text1").Height)
    End Sub

#End Region

#Region "Functions"

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' The column's indent and x position are reset first, so the instructions always start at
        ' the padded left edge.
        column.Indent = 0
        column.CurrentXPosition = column.PaddedLeft
        ' A new column is taken up front only when the text does not fit and KeepTogether is set.
        ' Any other column change is left to the label's SetLocation, which gets the same
        ' KeepTogether flag.
        If Me.Height > column.SpaceRemaining And Me.KeepTogether = True Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If
        column = Me.RichLabels.Item("text1").SetLocation(column, newColumnDelegate, Me.KeepTogether)
        Return column
    End Function

#End Region

#End Region

End Class
