''' <summary>
''' Editor for a statements question: one row per statement, each with a letter, a rich text box, a
''' text edit button and a toggle that marks the statement true or false. ItemStatements.Update reads
''' ArrayItemsTextBox and ArrayButtonFalse.
''' </summary>
Public Class UItemStatements
    Inherits UQuestionItemRows

    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    Friend Property ArrayButtonFalse As New MyCollections.TCollection(Of MyRadToggleButton)

    Public Sub New()
        InitializeComponent()
        ItemName = "Statements"
        RadLabelItemTitle.Text = "Statements"
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemStatements = CType(objDataItem, ItemStatements)
        AddRowsForLoad(item.StatementItems.Count, item.NumberOfActiveItems)
        For i As Integer = 0 To item.StatementItems.Count - 1
            LoadText(ArrayItemsTextBox(i), item.StatementItems(i).TextRtf, item.StatementItems(i).TextString)
            ArrayButtonFalse(i).IsChecked = item.StatementItems(i).IsFalse
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    Protected Overrides Sub AddRowControls(row As TableLayoutPanel)
        AddColumns(row, 24, -100, 30, 54)
        AddLabel(row, 0, StringUtilities.GetLetterForNumber(ArrayItemsTextBox.Count + 1, True) & ".")
        ArrayItemsTextBox.Add(AddTextBox(row, 1, ElementFont, ElementColor))

        ' The toggle reads "True" while off and "False" while on.
        Dim buttonFalse As New MyRadToggleButton
        buttonFalse.Size = New Size(ScalingUtilities.ScaleInterfaceValue(50), ScalingUtilities.ScaleInterfaceValue(24))
        buttonFalse.Text = "True"
        AddHandler buttonFalse.ToggleStateChanged,
            Sub(sender, args)
                buttonFalse.Text = If(buttonFalse.IsChecked, "False", "True")
                EventItemChanged()
            End Sub
        row.Controls.Add(buttonFalse, 3, 0)
        ArrayButtonFalse.Add(buttonFalse)
    End Sub

    Protected Overrides Sub RemoveRowControls(index As Integer)
        ArrayItemsTextBox.RemoveAt(index)
        ArrayButtonFalse.RemoveAt(index)
    End Sub

    Protected Overrides Sub SaveDefaultItemCount()
        RadFormWorkspace.AppSettings.DefaultItemCounts.StatementItemCount = RowsCount
    End Sub

    ''' <summary>
    ''' Shuffles the statements that have text, each keeping its true or false mark, into the first
    ''' rows; blank rows end up last.
    ''' </summary>
    Private Sub ButtonRandomize_Click(sender As Object, e As EventArgs) Handles ButtonRandomize.Click
        Dim entries As New ArrayList
        For i As Integer = 0 To ArrayItemsTextBox.Count - 1
            If ArrayItemsTextBox(i).Text.Trim <> String.Empty Then
                entries.Add(New RandomStatementsItem With {.Text = ArrayItemsTextBox(i).Text, .RichText = ArrayItemsTextBox(i).Rtf, .IsFalse = ArrayButtonFalse(i).IsChecked})
            End If
            ArrayButtonFalse(i).IsChecked = False
        Next
        entries = Utilities.RandomizeObjects(entries)
        For i As Integer = 0 To ArrayItemsTextBox.Count - 1
            ArrayItemsTextBox(i).Clear()
        Next
        For i As Integer = 0 To entries.Count - 1
            Dim entry As RandomStatementsItem = CType(entries(i), RandomStatementsItem)
            LoadText(ArrayItemsTextBox(i), entry.RichText, entry.Text)
            ArrayButtonFalse(i).IsChecked = entry.IsFalse
        Next
        EventItemChanged()
    End Sub

End Class
