''' <summary>
''' Editor for a list question: one row per list entry, each with a letter, a rich text box and a
''' text edit button. ItemList.Update reads the entries from ArrayItemsTextBox.
''' </summary>
Public Class UItemList
    Inherits UQuestionItemRows

    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)

    Public Sub New()
        InitializeComponent()
        ItemName = "List"
        RadLabelItemTitle.Text = "List"
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemList = CType(objDataItem, ItemList)
        AddRowsForLoad(item.ListItems.Count, item.NumberOfActiveItems)
        For i As Integer = 0 To item.ListItems.Count - 1
            LoadText(ArrayItemsTextBox(i), item.ListItems(i).TextRtf, item.ListItems(i).TextString)
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    Protected Overrides Sub AddRowControls(row As TableLayoutPanel)
        AddColumns(row, 24, -100, 30)
        AddLabel(row, 0, StringUtilities.GetLetterForNumber(ArrayItemsTextBox.Count + 1, True) & ".")
        ArrayItemsTextBox.Add(AddTextBox(row, 1, ElementFont, ElementColor))
    End Sub

    Protected Overrides Sub RemoveRowControls(index As Integer)
        ArrayItemsTextBox.RemoveAt(index)
    End Sub

    Protected Overrides Sub SaveDefaultItemCount()
        RadFormWorkspace.AppSettings.DefaultItemCounts.ListItemCount = RowsCount
    End Sub

End Class
