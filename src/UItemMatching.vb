''' <summary>
''' Editor for a matching question. Row i holds left entry i (lettered), the number of the right
''' entry it matches, and right entry i (numbered i) with its picture. ItemMatching.Update reads
''' ArrayItemsTextBox (left), ArrayMatchTextBox (right), ArrayMatchIndexTextBox and ItemImages.
''' </summary>
Public Class UItemMatching
    Inherits UQuestionItemRows

    ''' <summary>
    ''' Row-parallel collections: AddRowControls appends one entry to each of them and to
    ''' ItemImages, and RemoveRowControls removes the same index from each, so index i always refers
    ''' to row i in every collection.
    ''' </summary>
    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    Friend Property ArrayMatchTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    Friend Property ArrayMatchIndexTextBox As New MyCollections.TCollection(Of TextBox)
    Friend Property ArrayPictureBox As New MyCollections.TCollection(Of PictureBox)
    ''' <summary>
    ''' Holds one MyImage per row for the right entry's picture; this control creates these images
    ''' and disposes them when their rows are removed.
    ''' </summary>
    Private _itemImages As New MatchingImageCollection

    Public ReadOnly Property ItemImages As MatchingImageCollection
        Get
            Return _itemImages
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ItemName = "Matching"
        RadLabelItemTitle.Text = "Matching"
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemMatching = CType(objDataItem, ItemMatching)
        ' Rows are created from the count of right entries, and LeftMatchItems is read at the same
        ' index, so the item needs at least as many left entries as right entries.
        AddRowsForLoad(item.RightMatchItems.Count, item.NumberOfActiveItems)
        For i As Integer = 0 To item.RightMatchItems.Count - 1
            LoadText(ArrayItemsTextBox(i), item.LeftMatchItems(i).TextRtf, item.LeftMatchItems(i).TextString)
            LoadText(ArrayMatchTextBox(i), item.RightMatchItems(i).TextRtf, item.RightMatchItems(i).TextString)
            ' MatchIndexes may be shorter than the entry list; a row past its end keeps the number
            ' AddRowControls gave it, which is its own row number.
            If i < item.MatchIndexes.Count Then ArrayMatchIndexTextBox(i).Text = item.MatchIndexes(i).Index
            LoadPicture(ItemImages(i), ArrayPictureBox(i), item.RightMatchItems(i).Image, item.RightMatchItems(i).OriginalImage)
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    Protected Overrides Sub AddRowControls(row As TableLayoutPanel)
        ' One-based row number taken before any box is added, so the third row gets the third
        ' letter and the right number 3.
        Dim number As Integer = ArrayItemsTextBox.Count + 1
        AddColumns(row, 24, -50, 30, 40, 24, -50, 30, 10, 60, 30)
        AddLabel(row, 0, StringUtilities.GetLetterForNumber(number, True) & ".")
        ArrayItemsTextBox.Add(AddTextBox(row, 1, ElementFont, ElementColor))

        ' A new row matches its own right entry until the number is changed.
        Dim panelMatch As New MyRadPanel
        panelMatch.Padding = New Padding(1)
        panelMatch.BackColor = Color.White
        panelMatch.Dock = DockStyle.Top
        panelMatch.Height = ScalingUtilities.ScaleInterfaceValue(28)
        Dim textMatch As New TextBox
        textMatch.Dock = DockStyle.Fill
        textMatch.BorderStyle = BorderStyle.None
        ' Limits a match number to three characters.
        textMatch.MaxLength = 3
        ' Clone gives this box its own Font object instead of sharing ElementFont.
        textMatch.Font = CType(ElementFont.Clone, Font)
        textMatch.ForeColor = ElementColor
        textMatch.Text = CStr(number)
        AddHandler textMatch.TextChanged, Sub(sender, e) EventItemChanged()
        panelMatch.Controls.Add(textMatch)
        row.Controls.Add(panelMatch, 3, 0)
        ArrayMatchIndexTextBox.Add(textMatch)

        AddLabel(row, 4, number & ".")
        ArrayMatchTextBox.Add(AddTextBox(row, 5, ElementFont, ElementColor))
        Dim image As New MyImage
        ItemImages.Add(image)
        ArrayPictureBox.Add(AddPicture(row, 8, image))
    End Sub

    Protected Overrides Sub RemoveRowControls(index As Integer)
        ArrayItemsTextBox.RemoveAt(index)
        ArrayMatchTextBox.RemoveAt(index)
        ArrayMatchIndexTextBox.RemoveAt(index)
        ArrayPictureBox.RemoveAt(index)
        ' The image is disposed before RemoveAt, because afterwards the same index refers to the
        ' next row's image.
        ItemImages(index).Dispose()
        ItemImages.RemoveAt(index)
    End Sub

    Protected Overrides Sub SaveDefaultItemCount()
        RadFormWorkspace.AppSettings.DefaultItemCounts.MatchingItemCount = RowsCount
    End Sub

    ''' <summary>
    ''' The question box, then every left box, then every right box: the order of
    ''' ItemMatching.GetAllTextStrings.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim boxes As New MyCollections.TCollection(Of MyAytRichTextBox)
        boxes.Add(TextQuestion)
        ' Left boxes come first and right boxes after them, so with n rows the right box of row i
        ' is at place n + i after the question box.
        For Each box As MyAytRichTextBox In ArrayItemsTextBox.Concat(ArrayMatchTextBox)
            boxes.Add(box)
        Next
        Return boxes
    End Function

    ''' <summary>
    ''' Shuffles the right entries that have text or a picture into the first rows and renumbers the
    ''' matches, so every left entry keeps its partner. Example: with pairs 1-1, 2-2, 3-3 and the
    ''' right entries shuffled to 3, 1, 2, the matches become 2, 3, 1.
    ''' </summary>
    Private Sub ButtonRandomize_Click(sender As Object, e As EventArgs) Handles ButtonRandomize.Click
        Dim entries As New ArrayList
        For i As Integer = 0 To ArrayMatchTextBox.Count - 1
            ' A row whose right box is blank and has no picture is not moved. Because every row is
            ' cleared below, such rows end up after the shuffled entries.
            If ArrayMatchTextBox(i).Text.Trim <> String.Empty OrElse ItemImages(i).Image IsNot Nothing Then
                ' Match stores the entry's original row number as text, which is the same form the
                ' match boxes hold.
                entries.Add(New RandomMatchingItem With {.Match = CStr(i + 1), .RightMatchItem = ArrayMatchTextBox(i).Text, .RichRightMatchItem = ArrayMatchTextBox(i).Rtf,
                                                         .Image = ItemImages(i).Image, .OriginalImage = ItemImages(i).OriginalImage, .Thumbnail = ArrayPictureBox(i).Image})
            End If
            ' Every right box is cleared here, so any row beyond the number of collected entries
            ' is left empty.
            ArrayMatchTextBox(i).Clear()
            ItemImages(i).Image = Nothing
            ItemImages(i).OriginalImage = Nothing
            ArrayPictureBox(i).Image = Nothing
        Next
        entries = Utilities.RandomizeObjects(entries)

        ' Maps an old right-entry number to its new row. For example, entries from rows 1, 2 and 3
        ' shuffled into the order 3, 1, 2 give "3"->"1", "1"->"2" and "2"->"3".
        Dim newNumbers As New Dictionary(Of String, String)
        For i As Integer = 0 To entries.Count - 1
            Dim entry As RandomMatchingItem = CType(entries(i), RandomMatchingItem)
            LoadText(ArrayMatchTextBox(i), entry.RichRightMatchItem, entry.RightMatchItem)
            ItemImages(i).Image = entry.Image
            ItemImages(i).OriginalImage = entry.OriginalImage
            ArrayPictureBox(i).Image = entry.Thumbnail
            newNumbers(entry.Match) = CStr(i + 1)
        Next
        For Each textMatch As TextBox In ArrayMatchIndexTextBox
            ' A match box is looked up by its trimmed text. A number that is not in the map, such
            ' as one pointing to a blank row or one that is not a row number, is left unchanged.
            If newNumbers.ContainsKey(textMatch.Text.Trim) Then textMatch.Text = newNumbers(textMatch.Text.Trim)
        Next
        EventItemChanged()
    End Sub

End Class
