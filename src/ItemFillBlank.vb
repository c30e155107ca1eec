Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A fill-in-the-blanks question. TextRtf1 holds the question with numbered blanks ("[1]___"),
''' TextRtf2 the answer text, and Words the removed words in text order.
''' </summary>
<Serializable()> Public Class ItemFillBlank
    Inherits TestQuestionItem2

    ''' <summary>
    ''' Update replaces this with a clone of the editor's words, so later edits in the editor do not
    ''' reach the item.
    ''' </summary>
    Friend Property Words As New WordItemCollection

    Public Sub New()
        MyInternalName = "Fill-in-the-Blanks"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
    End Sub

    ''' <summary>
    ''' The chosen picture alignment also becomes the default for new question pictures.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base fields are updated first. A failed cast or a Nothing editor leaves the texts,
        ' words and picture as they were.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemFillBlank
        Try
            objItem = CType(objUTestItem, UItemFillBlank)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        TextRtf1 = objItem.TextQuestion.Rtf
        TextString1 = objItem.TextQuestion.Text
        TextRtf2 = objItem.TextAnswer.Rtf
        TextString2 = objItem.TextAnswer.Text
        ' Cloned so that the item and the editor each hold their own collection.
        Words = CType(objItem.WordItems.Clone, WordItemCollection)

        ' The old images are disposed before replacement. Both branches below then reassign the
        ' fields, so no disposed image stays referenced.
        If PictureImage IsNot Nothing Then PictureImage.Dispose()
        If OriginalPictureImage IsNot Nothing Then OriginalPictureImage.Dispose()
        If objItem.QuestionImage IsNot Nothing Then
            PictureImage = ImageUtilities.GetClonedImage(objItem.QuestionImage)
            ' OriginalQuestionImage is cloned whenever QuestionImage exists, so the editor must
            ' supply both together.
            OriginalPictureImage = ImageUtilities.GetClonedImage(objItem.OriginalQuestionImage)
        Else
            PictureImage = Nothing
            OriginalPictureImage = Nothing
        End If
        ' The alignment is stored as the drop-down's display text.
        PictureAlignment = objItem.RadDropDownListAlignmentQuestion.Text
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.QuestionPictureAlignment = PictureAlignment
        KeepTogether = objItem.RadCheckBoxKeepTogetherFB.Checked
    End Sub

    ''' <summary>
    ''' The question text first, then the answer text.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Return New TCollection(Of String) From {TextString1, TextString2}
    End Function

    ''' <summary>
    ''' The removed words change along with the question and answer texts.
    ''' </summary>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        ' The match is ordinal and case-sensitive. Texts without the bad word keep their RTF
        ' untouched.
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
        If TextString2.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf2 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf2)
            TextString2 = TextString2.Replace(badWord, newWord)
        End If
        ' The words are checked on their own, so a word changes even when neither text contains
        ' the bad word.
        For Each word As WordItem In Words
            If word.WordText.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                word.WordRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, word.WordRtf)
                word.WordText = word.WordText.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' Because of OrElse, the answer text is searched only when the question text has no match.
        Return StringUtilities.PreSearch(searchValue, searchOptions, TextString1) OrElse StringUtilities.PreSearch(searchValue, searchOptions, TextString2)
    End Function

    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim result As Integer = rInfo.NumberOfReplacements
        rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf2)
        TextRtf2 = rInfo.RtfString
        TextString2 = rInfo.Text
        ' The total is the sum of both texts' replacements: 2 in the question and 1 in the answer
        ' return 3.
        Return result + rInfo.NumberOfReplacements
    End Function

    ''' <summary>
    ''' The answer text follows the "Questions" font along with the question.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Only "Questions" has an effect here; "Elements" and any other value leave both texts
        ' unchanged.
        If myFontInfo.ApplyTo = "Questions" Then
            MyBase.ApplyFontChangeToText(myFontInfo)
            TextRtf2 = RichTextUtilities.ApplyFontChange(myFontInfo, TextRtf2, TextString2)
        End If
    End Sub

    Friend Overrides Function ItemHasPicture() As String
        HasPicture = If(PictureImage IsNot Nothing, "Yes", "No")
        Return HasPicture
    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("FillBlanks")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            ' The words go in a "Words" container, one child per word, in list order, after the
            ' item's properties.
            writer = Words.WriteXml(writer, "Words")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        ' Only children named "WordItem" are read, and they are appended to the words already in
        ' the list.
        Words.ReadXml(iterator, "Words", "WordItem")
        ' A separate copy of the loaded picture is kept, so the two images can be changed or
        ' disposed apart.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    ''' <summary>
    ''' Version 3 files are read as the current format.
    ''' </summary>
    Friend Overrides Sub ReadPropertiesV3(iterator As XPathNodeIterator)
        ReadProperties(iterator)
    End Sub

    ''' <summary>
    ''' Older format: the question text, marks, active flag and picture, read as for the other V2
    ''' questions.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)
        ' The reading is shared with the matching item, which handles this older layout for both.
        ItemMatching.ReadLegacyQuestion(Me, iterator, textFont, textColor)
    End Sub

    Friend Overrides Function Clone() As Object
        Dim copy As ItemFillBlank = CType(Me.MemberwiseClone(), ItemFillBlank)
        ' Images and words are copied, so disposing or editing the clone leaves this item intact.
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.Words = CType(Words.Clone, WordItemCollection)
        Return copy
    End Function
End Class
