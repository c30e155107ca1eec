Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A matching question. Row i holds LeftMatchItems(i) and RightMatchItems(i); the right entries
''' are shown in a shuffled order. MatchIndexes(i) gives the number of the right entry that
''' matches left entry i, and ItemIndexes(j) the number shown for right entry j.
''' </summary>
<Serializable()> Public Class ItemMatching
    Inherits TestQuestionItem1

    ''' <summary>
    ''' The left and right entries at one index come from the same editor row; Randomize reorders
    ''' only this right-hand list.
    ''' </summary>
    Friend Property LeftMatchItems As New ListItemCollection
    Friend Property RightMatchItems As New ListItemCollection
    ''' <summary>
    ''' Match numbers are kept as trimmed strings, just as typed. Randomize renumbers only those
    ''' that parse to a value from 1 to the number of right entries.
    ''' </summary>
    Friend Property MatchIndexes As New TCollection(Of MatchIndex)
    ''' <summary>
    ''' Update and Randomize rebuild this from RightMatchItems, leaving "1" to "n" in display order;
    ''' ReadProperties loads it from the file instead.
    ''' </summary>
    Friend Property ItemIndexes As New TCollection(Of MatchValue)

    Public Sub New()
        MyInternalName = "Matching"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' This is only the starting row count; Update and ReadProperties replace it.
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.MatchingItemCount
    End Sub

    ''' <summary>
    ''' Each editor row with a left or a right text gives one row; the right entry keeps its image.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base update runs first, so the shared fields are taken even when the cast below
        ' fails and the method exits with the rows unchanged.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemMatching
        Try
            objItem = CType(objUTestItem, UItemMatching)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        ' This counts every editor row, blank ones included, so it can exceed the number of stored
        ' rows.
        NumberOfActiveItems = objItem.ArrayItemsTextBox.Count
        LeftMatchItems.Clear()
        RightMatchItems.Clear()
        ' ItemIndexes is not cleared here because ResetItemIndexes rebuilds it at the end.
        MatchIndexes.Clear()
        For i As Integer = 0 To objItem.ArrayItemsTextBox.Count - 1
            Dim leftBox As MyAytRichTextBox = objItem.ArrayItemsTextBox(i)
            Dim rightBox As MyAytRichTextBox = objItem.ArrayMatchTextBox(i)
            ' A row is kept when either side has non-space text, so a one-sided row stores a blank
            ' partner to keep the lists aligned.
            If leftBox.Text.Trim <> String.Empty OrElse rightBox.Text.Trim <> String.Empty Then
                LeftMatchItems.Add(GetChoice(leftBox))
                Dim rightEntry As ChoiceItem = GetChoice(rightBox)
                ' ItemImages may be shorter than the text boxes; rows past its end get no image.
                ' The image and its original are cloned so the entry holds its own copies rather
                ' than the editor's.
                If i < objItem.ItemImages.Count AndAlso objItem.ItemImages(i).Image IsNot Nothing Then
                    rightEntry.Image = ImageUtilities.GetClonedImage(objItem.ItemImages(i).Image)
                    rightEntry.OriginalImage = ImageUtilities.GetClonedImage(objItem.ItemImages(i).OriginalImage)
                End If
                RightMatchItems.Add(rightEntry)
                ' The typed number is stored unchecked, so an empty or non-numeric value is kept
                ' as it is.
                MatchIndexes.Add(New MatchIndex With {.Index = objItem.ArrayMatchIndexTextBox(i).Text.Trim})
            End If
        Next
        ' The right entries were just rebuilt, so their display numbers are rebuilt to match.
        ResetItemIndexes()
    End Sub

    Private Shared Function GetChoice(textBox As MyAytRichTextBox) As ChoiceItem
        Dim entry As New ChoiceItem
        entry.TextRtf = textBox.Rtf
        entry.TextString = textBox.Text
        entry.TextRtl = RichTextUtilities.RtlToBoolean(textBox.RightToLeft)
        Return entry
    End Function

    ''' <summary>
    ''' Numbers the right entries 1, 2, 3 ... in their current order.
    ''' </summary>
    Private Sub ResetItemIndexes()
        ItemIndexes.Clear()
        ' The count starts at 1, so three right entries give "1", "2", "3".
        For j As Integer = 1 To RightMatchItems.Count
            ItemIndexes.Add(New MatchValue With {.Value = j.ToString})
        Next
    End Sub

    ''' <summary>
    ''' Shuffles the right entries and renumbers each left entry's match, so every left entry keeps
    ''' its partner. Example: with pairs 1-1, 2-2, 3-3 and the right order becoming 3, 1, 2, the
    ''' matches become 2, 3, 1.
    ''' </summary>
    Friend Overrides Sub Randomize()
        ' The list box holds the original positions 0 to n-1 rather than the entries, so each
        ' entry's new position can be tracked after the shuffle.
        Dim myListBox As New ListBox
        For j As Integer = 0 To RightMatchItems.Count - 1
            myListBox.Items.Add(j)
        Next
        myListBox = Utilities.RandomizeObjects(myListBox)
        ' newPosition maps an original index to a shuffled index. With no right entries the array
        ' is empty and every loop below does nothing.
        Dim newPosition(RightMatchItems.Count - 1) As Integer
        Dim shuffled As New List(Of ChoiceItem)
        For k As Integer = 0 To myListBox.Items.Count - 1
            Dim j As Integer = CInt(myListBox.Items(k))
            ' If the shuffled order of positions is 2, 0, 1, this sets newPosition(2)=0,
            ' newPosition(0)=1 and newPosition(1)=2.
            newPosition(j) = k
            shuffled.Add(RightMatchItems(j))
        Next
        ' The collection is cleared and refilled rather than replaced, so the same collection
        ' object is kept.
        RightMatchItems.Clear()
        For Each entry As ChoiceItem In shuffled
            RightMatchItems.Add(entry)
        Next
        For Each match As MatchIndex In MatchIndexes
            Dim oldNumber As Integer
            ' Match numbers are 1-based and newPosition is 0-based. Continuing the example, "1"
            ' reads newPosition(0)=1 and becomes "2". Blank, non-numeric or out-of-range numbers
            ' are left as they are.
            If Integer.TryParse(match.Index, oldNumber) AndAlso oldNumber >= 1 AndAlso oldNumber <= newPosition.Length Then
                match.Index = (newPosition(oldNumber - 1) + 1).ToString
            End If
        Next
        ' Display numbers are reset to 1 to n so they follow the new order.
        ResetItemIndexes()
    End Sub

    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        ' Left texts come first, then right texts in their current order, which is shuffled after
        ' Randomize.
        For Each entry As ChoiceItem In LeftMatchItems.Concat(RightMatchItems)
            myTextStrings.Add(entry.TextString)
        Next
        Return myTextStrings
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        ' The question text is changed only on an ordinal match, with its RTF and plain text
        ' updated together.
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
        For Each entry As ChoiceItem In LeftMatchItems.Concat(RightMatchItems)
            If entry.TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                entry.TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, entry.TextRtf)
                entry.TextString = entry.TextString.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' The search stops at the first hit: question, then left entries, then right entries.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        For Each entry As ChoiceItem In LeftMatchItems.Concat(RightMatchItems)
            If StringUtilities.PreSearch(searchValue, searchOptions, entry.TextString) Then Return True
        Next
        Return False
    End Function

    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' Replacement runs on the RTF and takes the plain text from the result. The count is
        ' summed over the question and every entry.
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim result As Integer = rInfo.NumberOfReplacements
        For Each entry As ChoiceItem In LeftMatchItems.Concat(RightMatchItems)
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, entry.TextRtf)
            entry.TextRtf = rInfo.RtfString
            entry.TextString = rInfo.Text
            result += rInfo.NumberOfReplacements
        Next
        Return result
    End Function

    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Any ApplyTo value other than these two leaves the item unchanged.
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each entry As ChoiceItem In LeftMatchItems.Concat(RightMatchItems)
                entry.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, entry.TextRtf, entry.TextString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' "Yes" when the question or any right entry has an image.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        ' Any stops at the first right entry with an image. Only right entries are checked, since
        ' Update attaches images only to them.
        Dim hasImage As Boolean = PictureImage IsNot Nothing OrElse RightMatchItems.Any(Function(entry) entry.Image IsNot Nothing)
        HasPicture = If(hasImage, "Yes", "No")
        Return HasPicture
    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' The match numbers and display numbers are written as well, so a shuffle and its
            ' numbering survive a save. ReadProperties reads them back in this order.
            writer.WriteStartElement("Matching")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = LeftMatchItems.WriteProperties(writer, "LeftMatchItems")
            writer = RightMatchItems.WriteProperties(writer, "RightMatchItems")
            writer = MatchIndexes.WriteXml(writer, "MatchIndexes")
            writer = ItemIndexes.WriteXml(writer, "ItemIndexes")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' At least five rows are shown, or one per saved row when there are more.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        LeftMatchItems.ReadProperties(iterator, "LeftMatchItems")
        RightMatchItems.ReadProperties(iterator, "RightMatchItems")
        ' Both numbering lists are loaded from the file as saved, not rebuilt.
        MatchIndexes.ReadXml(iterator, "MatchIndexes", "MatchIndex")
        ItemIndexes.ReadXml(iterator, "ItemIndexes", "MatchValue")
        ' The count follows RightMatchItems. For example, 7 saved rows show 7 rows and 2 show 5.
        NumberOfActiveItems = Math.Max(5, RightMatchItems.Count)
        ' A separate clone is kept as the original so later changes to PictureImage leave it
        ' intact.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    ''' <summary>
    ''' Older format: the question text, marks and active flag are attributes and the picture a
    ''' QuestionImage child; legacy text becomes RTF in the given font and color.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)
        ' Reading is handed to the shared reader so other V2 question types can use the same code.
        ReadLegacyQuestion(Me, iterator, textFont, textColor)
    End Sub

    ''' <summary>
    ''' Reads the question attributes and picture of a V2 item, as the other V2 question readers do.
    ''' </summary>
    Friend Shared Sub ReadLegacyQuestion(item As TestItem, iterator As XPathNodeIterator, textFont As Font, textColor As Color)
        If iterator.Current.HasAttributes Then
            Dim attributes As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
            attributes.Current.MoveToFirstAttribute()
            Do While attributes.Current.MoveToNextAttribute
                ' Unknown attribute names are ignored. Text is converted to RTF in the given font
                ' and color. Marks and IsActive are parsed with CDec and Boolean.Parse, which
                ' throw on malformed values.
                Select Case attributes.Current.Name
                    Case "Text"
                        item.TextString1 = attributes.Current.Value
                        item.TextRtf1 = RichTextUtilities.LegacyTextToRtf(item.TextString1, textFont, textColor)
                    Case "Marks"
                        item.MarksValue = CDec(attributes.Current.Value)
                    Case "IsActive"
                        item.IsActive = Boolean.Parse(attributes.Current.Value)
                End Select
            Loop
        End If
        If iterator.Current.HasChildren Then
            ' This advances the caller's iterator itself, so its position moves. If several
            ' QuestionImage nodes exist, the last one wins.
            Do While iterator.MoveNext
                If iterator.Current.Name = "QuestionImage" Then item.PictureImage = ImageUtilities.ImageFromBase64String(iterator.Current.Value)
            Loop
        End If
        ' The original picture is a separate clone, matching what ReadProperties does.
        If item.PictureImage IsNot Nothing Then item.OriginalPictureImage = ImageUtilities.GetClonedImage(item.PictureImage)
    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares every reference member, so the images and all four collections
        ' are replaced with clones.
        Dim copy As ItemMatching = CType(Me.MemberwiseClone(), ItemMatching)
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.LeftMatchItems = CType(LeftMatchItems.Clone, ListItemCollection)
        copy.RightMatchItems = CType(RightMatchItems.Clone, ListItemCollection)
        copy.MatchIndexes = CType(MatchIndexes.Clone, TCollection(Of MatchIndex))
        copy.ItemIndexes = CType(ItemIndexes.Clone, TCollection(Of MatchValue))
        Return copy
    End Function

    ''' <summary>
    ''' This flag lets repeated Dispose calls skip the lists after the first call.
    ''' </summary>
    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue AndAlso disposing Then
                LeftMatchItems.Dispose()
                RightMatchItems.Dispose()
            End If
            Me.disposedValue = True
        Finally
            ' The base Dispose sits in Finally so it still runs if disposing a list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
