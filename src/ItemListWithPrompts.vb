Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A list question where each row pairs a prompt with its answer. PromptItems and ListItems are
''' parallel: entry i of each belongs to row i.
''' </summary>
<Serializable()> Public Class ItemListWithPrompts
    Inherits TestQuestionItem1

    ''' <summary>
    ''' Answers for each row, kept at the same index as the row's prompt in PromptItems. Update and
    ''' ReadProperties rebuild both lists together, and Clone gives a copy its own lists, so editing
    ''' or disposing one item leaves the other unchanged.
    ''' </summary>
    Friend Property ListItems As New ListItemCollection
    Friend Property PromptItems As New ListItemCollection

    Public Sub New()
        ' The internal name is set first because the evaluation-flag lookup on the next line is
        ' keyed by it.
        MyInternalName = "List with Prompts"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' This is only the starting row count; Update and ReadProperties replace it.
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.ListWithPromptsItemCount
    End Sub

    ''' <summary>
    ''' Rows whose prompt and answer are both blank are dropped, so the two lists stay parallel.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base update runs before the cast, so the shared question fields are taken even when
        ' the cast fails and the method leaves early.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemListWithPrompts
        Try
            ' If the editor is another kind, or Nothing, the method exits with both lists
            ' untouched, so the rows from the last good update remain.
            objItem = CType(objUTestItem, UItemListWithPrompts)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        ' This counts every editor row, including blank rows dropped below, so it can exceed
        ' ListItems.Count. For example, 6 editor rows with 2 blank give 6 active rows and 4 stored
        ' pairs.
        NumberOfActiveItems = objItem.ArrayItemsTextBox.Count
        ' Both lists are cleared before the loop so they are rebuilt from the editor rather than
        ' appended to.
        ListItems.Clear()
        PromptItems.Clear()
        ' The bound comes from the answer boxes, and ArrayPromptsTextBox is read with the same
        ' index, so it needs at least as many entries.
        For i As Integer = 0 To objItem.ArrayItemsTextBox.Count - 1
            Dim prompt As MyAytRichTextBox = objItem.ArrayPromptsTextBox(i)
            Dim answer As MyAytRichTextBox = objItem.ArrayItemsTextBox(i)
            ' A row is kept when either side has non-space text. A row with only a prompt
            ' therefore stores an answer entry with blank text, and a row of spaces alone counts
            ' as empty.
            If prompt.Text.Trim <> String.Empty OrElse answer.Text.Trim <> String.Empty Then
                PromptItems.Add(GetChoice(prompt))
                ListItems.Add(GetChoice(answer))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both the RTF and the plain text are stored because search and spelling test TextString while
    ''' replacement rewrites TextRtf.
    ''' </summary>
    Private Shared Function GetChoice(textBox As MyAytRichTextBox) As ChoiceItem
        Dim entry As New ChoiceItem
        entry.TextRtf = textBox.Rtf
        entry.TextString = textBox.Text
        entry.TextRtl = RichTextUtilities.RtlToBoolean(textBox.RightToLeft)
        Return entry
    End Function

    ''' <summary>
    ''' The question text first, then each prompt followed by its answer.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        For i As Integer = 0 To ListItems.Count - 1
            ' The loop is bounded by ListItems, so a prompt past ListItems.Count is not listed. If
            ' PromptItems is shorter, the guard skips the missing prompts and the list has fewer
            ' than 1 + 2 × rows entries.
            If i < PromptItems.Count Then myTextStrings.Add(PromptItems(i).TextString)
            myTextStrings.Add(ListItems(i).TextString)
        Next
        Return myTextStrings
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        ' The base runs first. The question text is then changed only when an ordinal,
        ' case-sensitive match exists, and its RTF and plain text are changed together so they
        ' stay in step.
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
        ' Concat walks the prompts first and then the answers, in order, updating the same
        ' ChoiceItem objects held in the lists.
        For Each entry As ChoiceItem In PromptItems.Concat(ListItems)
            If entry.TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                entry.TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, entry.TextRtf)
                entry.TextString = entry.TextString.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' The search stops at the first hit, testing the question text, then the prompts, then the
        ' answers.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        For Each entry As ChoiceItem In PromptItems.Concat(ListItems)
            If StringUtilities.PreSearch(searchValue, searchOptions, entry.TextString) Then Return True
        Next
        Return False
    End Function

    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' Replacement runs on the RTF so formatting survives, and the plain text is taken from the
        ' result. The returned count is the sum over the question and every entry; entries with no
        ' hit are still reassigned.
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim result As Integer = rInfo.NumberOfReplacements
        For Each entry As ChoiceItem In PromptItems.Concat(ListItems)
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, entry.TextRtf)
            entry.TextRtf = rInfo.RtfString
            entry.TextString = rInfo.Text
            result += rInfo.NumberOfReplacements
        Next
        Return result
    End Function

    ''' <summary>
    ''' "Questions" changes the question text, "Elements" the prompts and answers.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Any ApplyTo value other than these two leaves the item unchanged.
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each entry As ChoiceItem In PromptItems.Concat(ListItems)
                entry.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, entry.TextRtf, entry.TextString)
            Next
        End If
    End Sub

    Friend Overrides Function ItemHasPicture() As String
        ' HasPicture is stored as well as returned. Only the question picture is checked here.
        HasPicture = If(PictureImage IsNot Nothing, "Yes", "No")
        Return HasPicture
    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' The layout is one wrapper element, then the item's own properties, then the prompts,
            ' then the answers. ReadProperties reads them in the same order. The writer is
            ' returned so the caller can keep writing.
            writer.WriteStartElement("ListWithPrompts")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = PromptItems.WriteProperties(writer, "PromptItems")
            writer = ListItems.WriteProperties(writer, "ListItems")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' At least five rows are shown, or one per saved row when there are more.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        PromptItems.ReadProperties(iterator, "PromptItems")
        ListItems.ReadProperties(iterator, "ListItems")
        ' The count follows ListItems only. For example, 3 saved rows show 5 rows and 8 saved rows
        ' show 8.
        NumberOfActiveItems = Math.Max(5, ListItems.Count)
        ' A separate clone is kept as the original so that later changes to PictureImage leave it
        ' intact.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares every reference member, so the images and both lists are replaced
        ' with clones before the copy is handed out.
        Dim copy As ItemListWithPrompts = CType(Me.MemberwiseClone(), ItemListWithPrompts)
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.ListItems = CType(ListItems.Clone, ListItemCollection)
        copy.PromptItems = CType(PromptItems.Clone, ListItemCollection)
        Return copy
    End Function

    ''' <summary>
    ''' This flag lets repeated Dispose calls skip the lists after the first call.
    ''' </summary>
    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue AndAlso disposing Then
                ListItems.Dispose()
                PromptItems.Dispose()
            End If
            Me.disposedValue = True
        Finally
            ' The base Dispose sits in Finally so it still runs if disposing a list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
