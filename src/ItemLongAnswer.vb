' Models a long-answer question: a prompt in the first text pair, a model answer in the second, an
' optional answer picture with its alignment, and a count of extra lines. Update pulls these from
' the editing control and writes the chosen alignment back to the application-wide default, which
' the constructor reads for the next new item. Spelling, search, replace and font methods visit
' the prompt and then the answer, keeping plain and rich text in step. ReadProperties,
' WriteProperties and the two legacy readers load and save the item. Clone and Dispose treat the
' answer images as owned by each instance.
Imports ZallaLor.RalleFen.MyCollections

<Serializable()> _
Public Class ItemLongAnswer

    Inherits TestQuestionItem1

    Public Property ExtraLines() As Integer
    Public Property AnswerPictureImage() As Image
    ''' <summary>
    ''' Excluded from XML, so it is rebuilt from AnswerPictureImage in ReadProperties, or copied
    ''' from the control's original image in Update.
    ''' </summary>
    <Xml.Serialization.XmlIgnore> Public Property OriginalAnswerPictureImage() As Image
    ''' <summary>
    ''' The literal default is overwritten in the constructor by the stored application default.
    ''' </summary>
    Public Property AnswerPictureAlignment() As String = "Top Left"

    Public Sub New()
        Me.MyInternalName = "Long Answer"
        AnswerPictureAlignment = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.AnswerPictureAlignment
        Me.IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        Me.KeepTogether = False
    End Sub


    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim objUItemLongAnswer As UItemLongAnswer
        Try
            ' A control of any other type leaves the answer fields untouched, after the base
            ' update has already run.
            objUItemLongAnswer = CType(objUTestItem, UItemLongAnswer)
        Catch ex As InvalidCastException
            Return
        End Try

        TextRtf2 = objUItemLongAnswer.TextAnswer.Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
        TextString2 = CType(objUItemLongAnswer.TextAnswer, Keyoti.RapidSpell.AYTRichTextBox).Text

        ' The previous images are disposed before replacement; because the new ones are clones,
        ' this item owns its copies and the control keeps its own images.
        If AnswerPictureImage IsNot Nothing Then AnswerPictureImage.Dispose()
        If OriginalAnswerPictureImage IsNot Nothing Then OriginalAnswerPictureImage.Dispose()
        If objUItemLongAnswer.AnswerImage IsNot Nothing Then
            AnswerPictureImage = ImageUtilities.GetClonedImage(objUItemLongAnswer.AnswerImage)
            ' The original is copied alongside whenever an answer image exists, so the pair is
            ' always replaced together.
            OriginalAnswerPictureImage = ImageUtilities.GetClonedImage(objUItemLongAnswer.OriginalAnswerImage)
        Else
            AnswerPictureImage = Nothing
            OriginalAnswerPictureImage = Nothing
        End If

        AnswerPictureAlignment = objUItemLongAnswer.RadDropDownListAlignmentAnswer.Text
        ' Writing the alignment back makes it the starting value for the next long-answer item the
        ' constructor builds.
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.AnswerPictureAlignment = AnswerPictureAlignment

        Me.ExtraLines = CInt(objUItemLongAnswer.IntegerInputExtraLines.Value)
    End Sub

    ''' <summary>
    ''' Prompt first, then answer: the order every text method in this type uses.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        myTextStrings.Add(TextString2)
        Return myTextStrings
    End Function

    ''' <summary>
    ''' Only the "Questions" target changes this item, restyling both prompt and answer; since there
    ''' are no entries, "Elements" or any other value leaves it unchanged.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        If myFontInfo.ApplyTo = "Questions" Then
            MyBase.ApplyFontChangeToText(myFontInfo)
            TextRtf2 = RichTextUtilities.ApplyFontChange(myFontInfo, TextRtf2, TextString2)
        End If
    End Sub
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then       'Look for a String Match
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)     'Make change to Rtf first
            TextString1 = TextString1.Replace(badWord, newWord)      'so match will still exist
        End If
        ' The answer is treated exactly like the prompt: an ordinal match on the plain text, with
        ' the rich text edited before the plain text.
        If TextString2.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then       'Look for a String Match
            TextRtf2 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf2)     'Make change to Rtf first
            TextString2 = TextString2.Replace(badWord, newWord)      'so match will still exist
        End If
    End Sub

    ''' <summary>
    ''' Short-circuits on the prompt before checking the answer, and searches only plain text.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Boolean
        'Bring up each question and search all strings to see if a match is found
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) = True Then        'Question 1
            Return True
        End If
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString2) = True Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Sums the replacements from prompt and answer, refreshing each plain text from its rewritten
    ''' rich text; 3 hits in the prompt and none in the answer return 3.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Integer
        Dim rInfo As New ReplacementInfo
        Try
            Dim result As Integer
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
            TextRtf1 = rInfo.RtfString
            TextString1 = rInfo.Text
            result += rInfo.NumberOfReplacements
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf2)
            TextRtf2 = rInfo.RtfString
            TextString2 = rInfo.Text
            result += rInfo.NumberOfReplacements
            Return result
        Finally
            rInfo = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Either the question picture or the answer picture makes the result "Yes"; the value is also
    ''' cached in HasPicture.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        Dim myHasPicture As String = "No"
        If PictureImage IsNot Nothing Then
            myHasPicture = "Yes"
        End If
        If AnswerPictureImage IsNot Nothing Then
            myHasPicture = "Yes"
        End If
        HasPicture = myHasPicture
        Return myHasPicture
    End Function
    ''' <summary>
    ''' All state goes through the generic property writer inside a LongAnswer element; a null
    ''' writer is passed back without writing.
    ''' </summary>
    Friend Overrides Function WriteProperties(writer As Xml.XmlWriter) As Xml.XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("LongAnswer")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)

        ' Both originals are rebuilt here as clones of the loaded pictures; the answer original is
        ' excluded from XML, so it is never read back.
        If PictureImage IsNot Nothing Then
            OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If

        If AnswerPictureImage IsNot Nothing Then
            OriginalAnswerPictureImage = ImageUtilities.GetClonedImage(AnswerPictureImage)
        End If
    End Sub

    ''' <summary>
    ''' Reads the older layout, where prompt, answer, marks and active flag are attributes,
    ''' converting legacy plain text to rich text in the supplied font and colour.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As Xml.XPath.XPathNodeIterator, textFont As Font, textColor As Color)
        Dim tmpString As String = String.Empty
        If iterator.Current.HasAttributes Then
            'Work with the child elements (attributes)
            Dim iterChildren = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)
            ' Starting at the first attribute and looping on MoveToNextAttribute means the loop
            ' body sees only the attributes after the first.
            iterChildren.Current.MoveToFirstAttribute()
            Do While iterChildren.Current.MoveToNextAttribute
                Select Case iterChildren.Current.Name
                    Case "Text"
                        TextString1 = iterChildren.Current.Value
                        TextRtf1 = RichTextUtilities.LegacyTextToRtf(TextString1, textFont, textColor)
                    Case "Answer"
                        TextString2 = iterChildren.Current.Value
                        TextRtf2 = RichTextUtilities.LegacyTextToRtf(TextString2, textFont, textColor)
                    ' A Lines attribute is recognised but ignored, so ExtraLines keeps its current
                    ' value.
                    Case "Lines"
                    Case "Marks"
                        MarksValue = CDec(iterChildren.Current.Value)
                    Case "IsActive"
                        IsActive = Boolean.Parse(iterChildren.Current.Value)
                End Select
            Loop
        End If

        ' Of the remaining elements only QuestionImage is used; the legacy layout gives no source
        ' for the answer picture.
        If iterator.Current.HasChildren Then
            Do While iterator.MoveNext
                tmpString = iterator.Current.Name
                Select Case tmpString
                    Case "QuestionImage"
                        PictureImage = ImageUtilities.ImageFromBase64String(iterator.Current.Value)
                End Select
            Loop
        End If
        If PictureImage IsNot Nothing Then
            OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If
    End Sub
    Friend Overrides Sub OpenLegacyV1(iterator As Xml.XPath.XPathNodeIterator, textFont As Font, textColor As Color)
        ' Reads the oldest layout by position: the next attribute holds the answer text, then the
        ' first element under the first child supplies the prompt.
        iterator.Current.MoveToNextAttribute()
        TextString2 = iterator.Current.Value        'This is the Legacy Answer Text and not Fill-In question text
        iterator.Current.MoveToNextAttribute()

        iterator.Current.MoveToParent()

        'First go to the QuestionsArray element and get the value of the first attribute called Choice
        iterator.Current.MoveToFirstChild()     'This should move to QuestionsArray
        ' The iterator is rebound to the children of the first child, so the loop below walks
        ' those elements rather than the original siblings.
        iterator = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)         'This should move to the children of QuestionsArray which should be a QuestionString element

        Dim itemCount As Integer
        While iterator.MoveNext
            'Work with the child elements (attributes)
            iterator.Current.MoveToFirstAttribute()     'The SelectChildren selected the collection itself and not the child elements so now we need to move to the child elements
            iterator.Current.MoveToNextAttribute()      'The first attribute is TextRtf so skip it
            ' Only the first element supplies the prompt, taken from its second attribute; later
            ' elements are passed over and only counted.
            If itemCount = 0 Then
                TextString1 = iterator.Current.Value        'This is the Question Text
                TextRtf1 = RichTextUtilities.LegacyTextToRtf(TextString1, textFont, textColor)
            End If
            iterator.Current.MoveToParent()     'Move up a level
            itemCount += 1
        End While

        OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)

    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares image references, so each non-null question and answer image is
        ' replaced with its own copy, and disposing one instance does not affect the other.
        Dim objU = CType(Me.MemberwiseClone(), ItemLongAnswer)
        If PictureImage IsNot Nothing Then
            objU.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If
        If OriginalPictureImage IsNot Nothing Then
            objU.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        End If
        If AnswerPictureImage IsNot Nothing Then
            objU.AnswerPictureImage = ImageUtilities.GetClonedImage(AnswerPictureImage)
        End If
        If OriginalAnswerPictureImage IsNot Nothing Then
            objU.OriginalAnswerPictureImage = ImageUtilities.GetClonedImage(OriginalAnswerPictureImage)
        End If
        Return objU
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' Answer images are disposed and cleared once; question images are not handled here,
            ' and the base Dispose runs every time through the Finally block.
            If Not Me.disposedValue Then
                If disposing Then
                    ' Dispose of the managed and unmanaged resources associated with this control.
                    If Me.AnswerPictureImage IsNot Nothing Then
                        Me.AnswerPictureImage.Dispose()
                        Me.AnswerPictureImage = Nothing
                    End If
                    If Me.OriginalAnswerPictureImage IsNot Nothing Then
                        Me.OriginalAnswerPictureImage.Dispose()
                        Me.OriginalAnswerPictureImage = Nothing
                    End If
                End If
            End If
            Me.disposedValue = True
        Finally
            ' Call the base class implementation.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
