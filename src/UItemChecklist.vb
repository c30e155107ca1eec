''' <summary>
''' Editor for a checklist question: one row per entry, each with a letter, a rich text box, a text
''' edit button and a toggle that marks the entry as one to be checked. ItemChecklist.Update reads
''' ArrayItemsTextBox and ArrayButtonChecked.
''' </summary>
Public Class UItemChecklist
    Inherits UQuestionItemRows

    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    Friend Property ArrayButtonChecked As New MyCollections.TCollection(Of MyRadToggleButton)

    Public Sub New()
        InitializeComponent()
        ItemName = "Checklist"
        RadLabelItemTitle.Text = "Checklist"
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemChecklist = CType(objDataItem, ItemChecklist)
        AddRowsForLoad(item.ChecklistItems.Count, item.NumberOfActiveItems)
        For i As Integer = 0 To item.ChecklistItems.Count - 1
            LoadText(ArrayItemsTextBox(i), item.ChecklistItems(i).TextRtf, item.ChecklistItems(i).TextString)
            ArrayButtonChecked(i).IsChecked = item.ChecklistItems(i).IsChecked
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    Protected Overrides Sub AddRowControls(row As TableLayoutPanel)
        AddColumns(row, 30, 24, -100, 30)
        ArrayButtonChecked.Add(AddToggleButton(row, 0, "TickGrey", "TickRed", "Checked", "Set to mark an entry that is to be checked. Any number of entries may be set."))
        AddLabel(row, 1, StringUtilities.GetLetterForNumber(ArrayItemsTextBox.Count + 1, True) & ".")
        ArrayItemsTextBox.Add(AddTextBox(row, 2, ElementFont, ElementColor))
    End Sub

    Protected Overrides Sub RemoveRowControls(index As Integer)
        ArrayItemsTextBox.RemoveAt(index)
        ArrayButtonChecked.RemoveAt(index)
    End Sub

    Protected Overrides Sub SaveDefaultItemCount()
        RadFormWorkspace.AppSettings.DefaultItemCounts.ChecklistItemCount = RowsCount
    End Sub

    ''' <summary>
    ''' Shuffles the entries that have text, each keeping its check mark, into the first rows; blank
    ''' rows end up last.
    ''' </summary>
    Private Sub ButtonRandomize_Click(sender As Object, e As EventArgs) Handles ButtonRandomize.Click
        Dim entries As New ArrayList
        For i As Integer = 0 To ArrayItemsTextBox.Count - 1
            If ArrayItemsTextBox(i).Text.Trim <> String.Empty Then
                entries.Add(New RandomChecklistItem With {.Text = ArrayItemsTextBox(i).Text, .RichText = ArrayItemsTextBox(i).Rtf, .Checked = ArrayButtonChecked(i).IsChecked})
            End If
            ArrayButtonChecked(i).IsChecked = False
        Next
        entries = Utilities.RandomizeObjects(entries)
        For i As Integer = 0 To ArrayItemsTextBox.Count - 1
            ArrayItemsTextBox(i).Clear()
        Next
        For i As Integer = 0 To entries.Count - 1
            Dim entry As RandomChecklistItem = CType(entries(i), RandomChecklistItem)
            LoadText(ArrayItemsTextBox(i), entry.RichText, entry.Text)
            ArrayButtonChecked(i).IsChecked = entry.Checked
        Next
        EventItemChanged()
    End Sub

End Class
