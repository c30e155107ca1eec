Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A question listing entries, some of which are checked as correct.
''' </summary>
<Serializable()> Public Class ItemChecklist
    Inherits TestQuestionItem1

    ''' <summary>
    ''' The entries in display order, each with its RTF, plain text, right-to-left flag and checked
    ''' state. Clone gives a copy its own collection and Dispose releases it, so this list is owned
    ''' by one item only.
    ''' </summary>
    Friend Property ChecklistItems As New TCollection(Of ChecklistItem)

    Public Sub New()
        MyInternalName = "Checklist"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' The row count starts at the application's default checklist count; Update and
        ' ReadProperties overwrite it later.
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.ChecklistItemCount
    End Sub

    ''' <summary>
    ''' Each editor row with text gives one entry; blank rows are dropped.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base fields are updated first. If the editor is of another type, the cast fails or
        ' gives Nothing, and the entries are left as they were.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemChecklist
        Try
            objItem = CType(objUTestItem, UItemChecklist)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        ' All editor rows are counted, blank ones included, so the editor can show the same number
        ' of rows again even though ChecklistItems may end up with fewer entries.
        NumberOfActiveItems = objItem.ArrayItemsTextBox.Count
        ' The list is emptied before it is refilled, so repeated updates do not double the
        ' entries.
        ChecklistItems.Clear()
        For i As Integer = 0 To objItem.ArrayItemsTextBox.Count - 1
            Dim textBox As MyAytRichTextBox = objItem.ArrayItemsTextBox(i)
            If textBox.Text.Trim <> String.Empty Then
                Dim entry As New ChecklistItem
                entry.TextRtf = textBox.Rtf
                entry.TextString = textBox.Text
                entry.TextRtl = RichTextUtilities.RtlToBoolean(textBox.RightToLeft)
                ' The check buttons must line up with the text boxes by index: row i's button
                ' gives the checked state of row i's entry.
                entry.IsChecked = objItem.ArrayButtonChecked(i).IsChecked
                ChecklistItems.Add(entry)
            End If
        Next
    End Sub

    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        ' The question text comes first, then one string per entry in list order; a question with
        ' three entries gives four strings.
        myTextStrings.Add(TextString1)
        For Each entry As ChecklistItem In ChecklistItems
            myTextStrings.Add(entry.TextString)
        Next
        Return myTextStrings
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        ' Only texts that contain the bad word are rewritten, and the match is ordinal, so case
        ' matters: "teh" does not match "Teh".
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
        For Each entry As ChecklistItem In ChecklistItems
            If entry.TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                entry.TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, entry.TextRtf)
                entry.TextString = entry.TextString.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' Returns at the first match, checking the question text before the entries in list order.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        For Each entry As ChecklistItem In ChecklistItems
            If StringUtilities.PreSearch(searchValue, searchOptions, entry.TextString) Then Return True
        Next
        Return False
    End Function

    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' Each text is replaced through its RTF, and the plain text is taken from the result. The
        ' counts add up: two replacements in the question and one in an entry return 3.
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim result As Integer = rInfo.NumberOfReplacements
        For Each entry As ChecklistItem In ChecklistItems
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, entry.TextRtf)
            entry.TextRtf = rInfo.RtfString
            entry.TextString = rInfo.Text
            result += rInfo.NumberOfReplacements
        Next
        Return result
    End Function

    ''' <summary>
    ''' Shuffles the entries; each keeps its checked state.
    ''' </summary>
    Friend Overrides Sub Randomize()
        ' The ListBox only carries the entries through RandomizeObjects. The same entry objects
        ' come back in a new order.
        Dim myListBox As New ListBox
        For Each entry As ChecklistItem In ChecklistItems
            myListBox.Items.Add(entry)
        Next
        myListBox = Utilities.RandomizeObjects(myListBox)
        ChecklistItems.Clear()
        For Each entry As ChecklistItem In myListBox.Items
            ChecklistItems.Add(entry)
        Next
    End Sub

    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' "Questions" changes the question text through the base class, and "Elements" changes
        ' only the entry texts. Any other value changes nothing.
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each entry As ChecklistItem In ChecklistItems
                entry.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, entry.TextRtf, entry.TextString)
            Next
        End If
    End Sub

    Friend Overrides Function ItemHasPicture() As String
        ' The answer is also stored in HasPicture.
        HasPicture = If(PictureImage IsNot Nothing, "Yes", "No")
        Return HasPicture
    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("Checklist")
            ' The element holds the item's properties, then a ChecklistItems container with one
            ' child per entry.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = ChecklistItems.WriteXml(writer, "ChecklistItems")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' At least five rows are shown, or one per saved entry when there are more.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        ' Only children named exactly "CheckListItem" are read. They are appended to any entries
        ' already in the list.
        ChecklistItems.ReadXml(iterator, "ChecklistItems", "CheckListItem")
        ' Three saved entries give 5 rows; eight give 8.
        NumberOfActiveItems = Math.Max(5, ChecklistItems.Count)
        ' A separate copy of the loaded picture is kept, so the two images can be changed or
        ' disposed apart.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares reference fields, so the images and the entry list are replaced
        ' with copies. Without this, disposing or editing one item would affect the other.
        Dim copy As ItemChecklist = CType(Me.MemberwiseClone(), ItemChecklist)
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.ChecklistItems = CType(ChecklistItems.Clone, TCollection(Of ChecklistItem))
        Return copy
    End Function

    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' The entries are released once, and only on an explicit Dispose. The base Dispose
            ' runs in Finally even if releasing them throws.
            If Not Me.disposedValue AndAlso disposing Then ChecklistItems.Dispose()
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
