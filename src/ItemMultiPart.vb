' A multi-part question item: one main question text plus an ordered list of parts. Each part
' carries question and answer rich text, their plain text and direction, a keep-together flag,
' extra lines, marks and optional images. Update rebuilds the list from the editor control's
' parallel arrays. Spelling, search, replace and font changes walk the main text and then every
' part, keeping each Rtf value in step with its plain string. XML holds the base properties and
' then the parts inside one MultiPart element, and Clone deep-copies the images and the part
' collection.
Imports Keyoti.RapidSpell
Imports ZallaLor.RalleFen.MultiPartItem
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.FontUtilities

<Serializable>
Public Class ItemMultiPart
    Inherits TestQuestionItem1

    ''' <summary>
    ''' Parts in display order. Update clears and refills this list, Clone swaps in a copy, and
    ''' Dispose disposes it through the _multiPartItems backing field.
    ''' </summary>
    Friend Property MultiPartItems As New MultiPartItemCollection
#Region "Constructors"

    Public Sub New()

        MyBase.New()
        MyInternalName = "Multi-Part"
        Me.IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' The starting part count comes from the application's default item counts until Update
        ' sets it from the editor.
        Me.NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.MultiPartCount
    End Sub

#End Region

#Region "Internal Methods"
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim objUItemMultiPart As UItemMultiPart
        Dim objMultiPartItem As MultiPartItem
        Dim i As Integer

        Try
            ' If the control is not a UItemMultiPart, the cast throws and the method leaves with
            ' only the base fields updated and the parts untouched.
            objUItemMultiPart = CType(objUTestItem, UItemMultiPart)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        Me.NumberOfActiveItems = objUItemMultiPart.ArrayQuestionTextBox.Count
        ' The list is cleared first so it mirrors the editor exactly: an editor showing 3 question
        ' boxes leaves exactly 3 parts, even if 5 were stored before.
        MultiPartItems.Clear()
        Me.NumberOfActiveItems = objUItemMultiPart.ArrayQuestionTextBox.Count
        ' The same index i reads every one of the control's arrays, so each must have at least as
        ' many entries as ArrayQuestionTextBox. Only the image lists are bounds-checked.
        For i = 0 To objUItemMultiPart.ArrayQuestionTextBox.Count - 1
            objMultiPartItem = New MultiPartItem
            objMultiPartItem.TextQuestionRtf = objUItemMultiPart.ArrayQuestionTextBox(i).Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
            objMultiPartItem.TextQuestionString = CType(objUItemMultiPart.ArrayQuestionTextBox(i), AYTRichTextBox).Text
            objMultiPartItem.TextQuestionRtl = RichTextUtilities.RtlToBoolean(CType(objUItemMultiPart.ArrayQuestionTextBox.Item(i), Control).RightToLeft)
            objMultiPartItem.TextAnswerRtf = objUItemMultiPart.ArrayAnswerTextBox(i).Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
            objMultiPartItem.TextAnswerString = CType(objUItemMultiPart.ArrayAnswerTextBox(i), AYTRichTextBox).Text
            objMultiPartItem.TextAnswerRtl = RichTextUtilities.RtlToBoolean(CType(objUItemMultiPart.ArrayAnswerTextBox.Item(i), Control).RightToLeft)
            objMultiPartItem.KeepTogether = objUItemMultiPart.ArrayCheckBoxKeepTogether(i).Checked
            ' The spin editor value is converted to a whole number of extra lines.
            objMultiPartItem.ExtraLines = Convert.ToInt32(objUItemMultiPart.ArraySpinEditorLines(i).Value)
            objMultiPartItem.Marks = objUItemMultiPart.ArraySpinEditorMarks(i).Value
            ' The images are cloned so the part owns copies that are separate from the editor's
            ' image objects.
            If ItemHasQuestionImage(objUItemMultiPart, i) Then
                objMultiPartItem.QuestionImage = ImageUtilities.GetClonedImage(objUItemMultiPart.QuestionImages.Item(i).Image)
                objMultiPartItem.QuestionOriginalImage = ImageUtilities.GetClonedImage(objUItemMultiPart.QuestionImages.Item(i).OriginalImage)
            Else
                objMultiPartItem.QuestionImage = Nothing
                objMultiPartItem.QuestionOriginalImage = Nothing
            End If
            If ItemHasAnswerImage(objUItemMultiPart, i) Then
                objMultiPartItem.AnswerImage = ImageUtilities.GetClonedImage(objUItemMultiPart.AnswerImages.Item(i).Image)
                objMultiPartItem.AnswerOriginalImage = ImageUtilities.GetClonedImage(objUItemMultiPart.AnswerImages.Item(i).OriginalImage)
            Else
                objMultiPartItem.AnswerImage = Nothing
                objMultiPartItem.AnswerOriginalImage = Nothing
            End If
            MultiPartItems.Add(objMultiPartItem)
        Next
    End Sub
    ''' <summary>
    ''' Returns True only when the list is long enough to hold index and the image there is not
    ''' Nothing; otherwise the result keeps its default of False. For example, with 2 images and
    ''' index 2, Count - 1 = 1 &lt; 2, so the result is False.
    ''' </summary>
    Private Function ItemHasQuestionImage(item As UItemMultiPart, index As Integer) As Boolean

        If (item.QuestionImages.Count - 1) >= index Then
            If item.QuestionImages.Item(index).Image IsNot Nothing Then
                ItemHasQuestionImage = True
            End If
        End If

    End Function
    ''' <summary>
    ''' Same rule as ItemHasQuestionImage, applied to the answer image list.
    ''' </summary>
    Private Function ItemHasAnswerImage(item As UItemMultiPart, index As Integer) As Boolean

        If (item.AnswerImages.Count - 1) >= index Then
            If item.AnswerImages.Item(index).Image IsNot Nothing Then
                ItemHasAnswerImage = True
            End If
        End If

    End Function
    ''' <summary>
    ''' The main text comes first, then the question and answer of each part in order, so n parts
    ''' yield 1 + 2n strings.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As MyCollections.TCollection(Of String)

        GetAllTextStrings = New MyCollections.TCollection(Of String)

        GetAllTextStrings.Add(Me.TextString1)
        Dim i As Integer
        For i = 0 To MultiPartItems.Count - 1
            GetAllTextStrings.Add(MultiPartItems(i).TextQuestionString)
            GetAllTextStrings.Add(MultiPartItems(i).TextAnswerString)
        Next
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(badWord As String, newWord As String)

        Dim iMulti As Integer

        MyBase.ApplySpellingChangeAll(badWord, newWord)

        ' Each text is touched only when its plain string contains badWord by ordinal,
        ' case-sensitive match. The Rtf is rewritten through SpellingUtilities and the plain
        ' string through Replace, so the two stay in step.
        If Me.TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            Me.TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, Me.TextRtf1)
            Me.TextString1 = Me.TextString1.Replace(badWord, newWord)
        End If
        For iMulti = 0 To Me.MultiPartItems.Count - 1

            If Not MultiPartItems(iMulti).TextQuestionString.IndexOf(badWord, StringComparison.Ordinal) = -1 Then
                MultiPartItems(iMulti).TextQuestionRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, MultiPartItems(iMulti).TextQuestionRtf)
                MultiPartItems(iMulti).TextQuestionString = MultiPartItems(iMulti).TextQuestionString.Replace(badWord, newWord)

            End If
            If Not MultiPartItems(iMulti).TextAnswerString.IndexOf(badWord, StringComparison.Ordinal) = -1 Then
                MultiPartItems(iMulti).TextAnswerRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, MultiPartItems(iMulti).TextAnswerRtf)
                MultiPartItems(iMulti).TextAnswerString = MultiPartItems(iMulti).TextAnswerString.Replace(badWord, newWord)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only plain strings are searched, in the order main text, then each part's question, then its
    ''' answer, and the search stops at the first hit.
    ''' </summary>
    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean
        Dim iMultiPart As Integer

        If StringUtilities.PreSearch(searchValue, searchOptions, Me.TextString1) Then Return True


        For iMultiPart = 0 To Me.MultiPartItems.Count - 1
            If StringUtilities.PreSearch(searchValue, searchOptions, Me.MultiPartItems(iMultiPart).TextQuestionString) Then Return True
            If StringUtilities.PreSearch(searchValue, searchOptions, Me.MultiPartItems(iMultiPart).TextAnswerString) Then Return True
        Next
        Return False

    End Function

    Friend Overrides Function ReplaceAll(searchValue As String, replaceValue As String, searchOptions As RichTextBoxFinds) As Integer

        Dim objReplacementInfo As New ReplacementInfo
        Dim numberOfReplacements As Integer
        Dim iMultiPartItem As Integer

        Try

            ' Each Rtf is run through StringUtilities.ReplaceAll, and both the Rtf and the plain
            ' text are taken from its result. The counts are summed: one hit in the main text and
            ' two in part 0's question return 3.
            objReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.TextRtf1)
            Me.TextRtf1 = objReplacementInfo.RtfString
            Me.TextString1 = objReplacementInfo.Text
            numberOfReplacements += objReplacementInfo.NumberOfReplacements


            For iMultiPartItem = 0 To Me.MultiPartItems.Count - 1
                objReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.MultiPartItems(iMultiPartItem).TextQuestionRtf)
                Me.MultiPartItems(iMultiPartItem).TextQuestionRtf = objReplacementInfo.RtfString
                Me.MultiPartItems(iMultiPartItem).TextQuestionString = objReplacementInfo.Text
                numberOfReplacements += objReplacementInfo.NumberOfReplacements


                objReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.MultiPartItems(iMultiPartItem).TextAnswerRtf)
                Me.MultiPartItems(iMultiPartItem).TextAnswerRtf = objReplacementInfo.RtfString
                Me.MultiPartItems(iMultiPartItem).TextAnswerString = objReplacementInfo.Text
                numberOfReplacements += objReplacementInfo.NumberOfReplacements

            Next

            Return numberOfReplacements
        Finally
            objReplacementInfo = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Only an ApplyTo of "Questions" changes anything here. Then both the question and the answer
    ''' Rtf of every part get the font, with the matching plain string passed alongside. Any other
    ''' ApplyTo value leaves this item unchanged.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(myFontInfo As FontInfo)
        Dim item As MultiPartItem

        If myFontInfo.ApplyTo = "Questions" Then
            MyBase.ApplyFontChangeToText(myFontInfo)
        End If

        If myFontInfo.ApplyTo = "Questions" Then
            For Each item In Me.MultiPartItems
                item.TextQuestionRtf = RichTextUtilities.ApplyFontChange(myFontInfo, item.TextQuestionRtf, item.TextQuestionString)
                item.TextAnswerRtf = RichTextUtilities.ApplyFontChange(myFontInfo, item.TextAnswerRtf, item.TextAnswerString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the main picture counts; part images do not. The "Yes"/"No" answer is also stored in
    ''' HasPicture.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        Dim val As String
        val = "No"

        If Me.PictureImage IsNot Nothing Then val = "Yes"

        Me.HasPicture = val

        Return val

    End Function

#End Region
#Region "Serialization"


    ''' <summary>
    ''' A Nothing writer is returned untouched. Otherwise the base properties (written with an empty
    ''' name) and then the parts under "MultiPartItems" are wrapped in one MultiPart element.
    ''' </summary>
    Friend Overrides Function WriteProperties(writer As System.Xml.XmlWriter) As System.Xml.XmlWriter

        If writer IsNot Nothing Then
            writer.WriteStartElement("MultiPart", "http://www.testvendor.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = MultiPartItems.WriteProperties(writer, "MultiPartItems")

            writer.WriteEndElement()
        End If
        Return writer

    End Function
    ''' <summary>
    ''' Reading follows the write order: base properties first, then the parts. The original picture
    ''' is rebuilt as a separate clone of the loaded picture.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        MultiPartItems.ReadProperties(iterator, "MultiPartItems")

        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)


    End Sub


#End Region

#Region "Cloning"
    Friend Overrides Function Clone() As Object

        Dim clonedItem As ItemMultiPart

        ' MemberwiseClone copies references, so the images and the part collection are replaced
        ' with copies below. Without this, disposing one item would dispose the other's parts.
        clonedItem = CType(MyBase.MemberwiseClone(), ItemMultiPart)

        If Me.PictureImage IsNot Nothing Then
            clonedItem.PictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
        End If

        If Me.OriginalPictureImage IsNot Nothing Then
            clonedItem.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.OriginalPictureImage)
        End If

        clonedItem.MultiPartItems = CType(MultiPartItems.Clone(), MultiPartItemCollection)

        Return clonedItem
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)

        ' The base Dispose runs in Finally, so it still runs if disposing the parts throws.
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If _multiPartItems IsNot Nothing Then _multiPartItems.Dispose()
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
