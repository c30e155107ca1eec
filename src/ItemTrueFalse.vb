' Models a true/false question: question text from the base item plus a collection of choices,
' each with its own text and key flag. The constructor and all three load paths add two default
' choices from the application's true/false labels whenever the collection is empty. Update
' rebuilds the choices from the editor's two text boxes and check boxes. The spelling, search and
' replace operations visit the question text first and then each choice. Current XML is read
' through XmlUtilities and the collection's own reader, and two older layouts through the
' OpenLegacy methods; each load path ends by deriving OriginalPictureImage from PictureImage.
Imports System.Globalization
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.ImageUtilities
Imports ZallaLor.RalleFen.StringUtilities
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.SpellingUtilities
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.RichTextUtilities

<Serializable()> Public Class ItemTrueFalse
    Inherits TestQuestionItem1

    ''' <summary>
    ''' Replaced with its Clone result in Clone and disposed in Dispose.
    ''' </summary>
    Friend Property Choices As ChoiceItemCollection = New ChoiceItemCollection

    ''' <summary>
    ''' The property initializer has already created an empty collection, so AddDefaultChoices adds
    ''' both labels here.
    ''' </summary>
    Public Sub New()

        MyInternalName = "True False"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

        AddDefaultChoices()

    End Sub

    ''' <summary>
    ''' If the control isn't a UItemTrueFalse, only the base update runs and the existing choices
    ''' stay.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)

        MyBase.Update(objUTestItem)

        Dim objItem As UItemTrueFalse

        Try
            objItem = CType(objUTestItem, UItemTrueFalse)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        '-------------- Choices -------------------------

        'MyChoices
        Dim myTextChoices() As MyAytRichTextBox = {objItem.TextChoice1, objItem.TextChoice2}
        ' The two arrays line up by index: text box i and check box i (True, then False) make
        ' choice i.
        Dim myCheckBoxes() As Telerik.WinControls.UI.RadCheckBox = {objItem.CheckBoxTrue, objItem.CheckBoxFalse}

        ' The choices are rebuilt from scratch on each update. The new items get default Index,
        ' Identity, Key and image.
        Choices.Clear()

        Dim myChoice As ChoiceItem

        For i As Integer = 0 To myTextChoices.Length - 1
            myChoice = New ChoiceItem

            myChoice.TextString = myTextChoices(i).Text
            myChoice.TextRtf = myTextChoices(i).Rtf
            myChoice.TextRtl = RtlToBoolean(myTextChoices(i).RightToLeft)

            myChoice.SelectedKey = myCheckBoxes(i).Checked

            Choices.Add(myChoice)
        Next

    End Sub

    ''' <summary>
    ''' The question text comes first, then each choice's plain text in collection order.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)

        Dim myList As New TCollection(Of String)

        myList.Add(TextString1)

        For i As Integer = 0 To Choices.Count - 1
            myList.Add(Choices(i).TextString)
        Next

        Return myList

    End Function

    ''' <summary>
    ''' Each text is checked ordinally on its plain form. Only a text that contains the word has its
    ''' RTF and plain text rewritten.
    ''' </summary>
    Friend Overrides Sub ApplySpellingChangeAll(badWord As String, newWord As String)

        MyBase.ApplySpellingChangeAll(badWord, newWord)

        If TextString1.IndexOf(badWord, StringComparison.Ordinal) > -1 Then
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If

        For i As Integer = 0 To Choices.Count - 1
            If Choices(i).TextString.IndexOf(badWord, StringComparison.Ordinal) > -1 Then
                Choices(i).TextRtf = ApplyChangeAllToRtf(badWord, newWord, Choices(i).TextRtf)
                Choices(i).TextString = Choices(i).TextString.Replace(badWord, newWord)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True at the first match, checking the question before the choices. Returns False
    ''' only when nothing matches.
    ''' </summary>
    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean

        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) = True Then
            Return True
        Else

            For i As Integer = 0 To Choices.Count - 1
                If StringUtilities.PreSearch(searchValue, searchOptions, Choices(i).TextString) = True Then
                    Return True
                End If
            Next

            Return False

        End If

    End Function

    ''' <summary>
    ''' The total adds up replacements from the question and every choice. For example, 1 in the
    ''' question and 2 in the second choice gives 3. Each text is replaced in its RTF, with the
    ''' plain text taken from the result.
    ''' </summary>
    Friend Overrides Function ReplaceAll(searchValue As String, replaceValue As String, searchOptions As RichTextBoxFinds) As Integer

        Dim myReplacementInfo = New ReplacementInfo
        Dim numberOfReplacements As Integer

        Try

            'do question text first
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)

            TextRtf1 = myReplacementInfo.RtfString
            TextString1 = myReplacementInfo.Text

            numberOfReplacements += myReplacementInfo.NumberOfReplacements

            For i As Integer = 0 To Choices.Count - 1

                myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Choices(i).TextRtf)

                Choices(i).TextRtf = myReplacementInfo.RtfString
                Choices(i).TextString = myReplacementInfo.Text

                numberOfReplacements += myReplacementInfo.NumberOfReplacements

            Next

            Return numberOfReplacements

        Finally

            myReplacementInfo = Nothing

        End Try

    End Function

    ''' <summary>
    ''' ApplyTo selects the target: "Questions" sends the change to the base item's text, and
    ''' "Elements" changes each choice's RTF. Any other value changes nothing here.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(myFontInfo As FontInfo)

        If myFontInfo.ApplyTo = "Questions" Then
            MyBase.ApplyFontChangeToText(myFontInfo)
        End If

        If myFontInfo.ApplyTo = "Elements" Then
            For Each myChoiceItem As ChoiceItem In Choices
                myChoiceItem.TextRtf = ApplyFontChange(myFontInfo, myChoiceItem.TextRtf, myChoiceItem.TextString)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Also stores the answer in HasPicture as a side effect.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String

        Dim myString As String = "No"

        If PictureImage IsNot Nothing Then myString = "Yes"

        HasPicture = myString

        Return myString

    End Function

    ''' <summary>
    ''' Adds the two labels only when the collection is empty. A collection with one or more choices
    ''' is left as is.
    ''' </summary>
    Private Sub AddDefaultChoices()

        If Choices.Count = 0 Then

            Dim newChoice As ChoiceItem

            For i As Integer = 0 To 1
                newChoice = New ChoiceItem
                If i = 0 Then
                    newChoice.TextString = RadFormWorkspace.AppSettings.TrueFalseText1
                Else
                    newChoice.TextString = RadFormWorkspace.AppSettings.TrueFalseText2
                End If
                Choices.Add(newChoice)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' The choice collection writes its XML inside the TrueFalse element, after the item's own
    ''' properties.
    ''' </summary>
    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then

            writer.WriteStartElement("TrueFalse", "http://www.testmaker.example")

            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Choices.WriteProperties(writer)

            writer.WriteEndElement()

        End If

        Return writer

    End Function

    ''' <summary>
    ''' The choices are cleared before reading, so loaded choices replace the defaults the
    ''' constructor added. If none load, the defaults come back.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)

        XmlUtilities.ReadProperties(iterator, Me)

        Choices.Clear()
        Choices.ReadProperties(iterator)

        AddDefaultChoices()

        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

    End Sub

    ''' <summary>
    ''' Marks must convert with CDec and IsActive must parse as a Boolean, or the load throws.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

        Dim myString As String = String.Empty
        Choices.Clear()

        If iterator.Current.HasAttributes = True Then

            Dim myIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)

            myIterator.Current.MoveToFirstAttribute()
            Do While myIterator.Current.MoveToNextAttribute = True

                Select Case myIterator.Current.Name

                    Case "Text"
                        TextString1 = myIterator.Current.Value
                        TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)

                    Case "Marks"
                        MarksValue = CDec(myIterator.Current.Value)

                    Case "IsActive"
                        IsActive = Boolean.Parse(myIterator.Current.Value)

                End Select

            Loop

        End If

        If iterator.Current.HasChildren = True Then

            Dim cIndex As Integer
            Dim newOption As ChoiceItem
            Dim myIterator As XPathNodeIterator

            Do While iterator.MoveNext() = True

                myString = iterator.Current.Name

                Select Case myString

                    ' Each child under Choices is one option. Its first attribute is taken as the
                    ' text and the next as the key flag, which must parse as a Boolean; attribute
                    ' order matters here, not attribute names.
                    Case "Choices"
                        myIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
                        Do While myIterator.MoveNext
                            newOption = New ChoiceItem
                            myIterator.Current.MoveToFirstAttribute()
                            newOption.TextString = myIterator.Current.Value
                            newOption.TextRtf = LegacyTextToRtf(newOption.TextString, textFont, textColor)
                            myIterator.Current.MoveToNextAttribute()
                            newOption.SelectedKey = Boolean.Parse(myIterator.Current.Value)
                            Choices.Add(newOption)
                            ' Moving back from the attribute to the option element before MoveNext
                            ' keeps the iterator on the option elements.
                            myIterator.Current.MoveToParent()
                            cIndex += 1
                        Loop

                    ' In this layout, only the QuestionImage child supplies the picture.
                    Case "QuestionImage"
                        PictureImage = ImageFromBase64String(iterator.Current.Value)

                End Select

            Loop
        End If

        AddDefaultChoices()
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

    End Sub

    ''' <summary>
    ''' In this layout, the next attribute holds the 1-based number of the correct option. Under the
    ''' first child, the first option is the question text and the rest are choices. For example, a
    ''' value of 2 gives attValue 1, so the option at optionNumber 2 is the key.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV1(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

        'no v1 version, use v2 attributes - need to remove the child elements
        Choices.Clear()

        '"CorrectOption"
        Dim attValue As Integer
        iterator.Current.MoveToNextAttribute()
        ' Integer.Parse uses the current culture and throws on a non-numeric value.
        attValue = Integer.Parse(iterator.Current.Value, CultureInfo.CurrentCulture) - 1

        iterator.Current.MoveToParent()
        iterator.Current.MoveToFirstChild() 'moves to Options
        iterator = iterator.Current.SelectChildren(XPathNodeType.Element) 'moves to first child option

        Dim optionNumber As Integer
        Dim newChoice As ChoiceItem
        Dim correctIndex As Integer = -1

        Do While iterator.MoveNext() = True
            ' For each option, the second attribute is read as the body text.
            iterator.Current.MoveToFirstAttribute()
            'skip this one - already read it.
            iterator.Current.MoveToNextAttribute()

            '"Body"
            If optionNumber = 0 Then
                TextString1 = iterator.Current.Value
                TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)
            Else
                ' Blank choices are skipped, so correctIndex records a position in Choices rather
                ' than the option number. For example, if option 1 is blank and option 2 is the
                ' key, correctIndex is 0. If the key itself is blank, no choice is marked.
                If iterator.Current.Value.Trim <> String.Empty Then
                    newChoice = New ChoiceItem
                    newChoice.TextString = iterator.Current.Value
                    newChoice.TextRtf = LegacyTextToRtf(newChoice.TextString, textFont, textColor)
                    If optionNumber - 1 = attValue Then correctIndex = Choices.Count
                    Choices.Add(newChoice) 'we ignore the first record because it is the question text.
                End If
            End If

            ' Moves back to the option element so the iterator can go on to the next one.
            iterator.Current.MoveToParent()

            optionNumber += 1

        Loop

        ' Every choice is cleared first so that at most one is marked as the key.
        For optionNumber = 0 To Choices.Count - 1
            Choices(optionNumber).SelectedKey = False
        Next

        If correctIndex > -1 Then Choices(correctIndex).SelectedKey = True

        ' Defaults are added only when no non-blank choice was found, and in that case none of
        ' them is marked as the key.
        AddDefaultChoices()
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

    End Sub

    ''' <summary>
    ''' The images and the choice collection are replaced so that the clone doesn't hold the
    ''' source's objects, which each item's Dispose would release.
    ''' </summary>
    Friend Overrides Function Clone() As Object

        Dim myClone As ItemTrueFalse = CType(Me.MemberwiseClone, ItemTrueFalse)

        If PictureImage IsNot Nothing Then
            myClone.PictureImage = GetClonedImage(PictureImage)
        End If

        If OriginalPictureImage IsNot Nothing Then
            myClone.OriginalPictureImage = GetClonedImage(OriginalPictureImage)
        End If

        myClone.Choices = CType(Choices.Clone, ChoiceItemCollection)

        Return myClone

    End Function

#Region "   IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)

        ' Base Dispose runs in Finally, so it is reached even if disposing the choices throws.
        Try

            If Not Me.disposedValue Then
                If disposing Then
                    If _choices IsNot Nothing Then _choices.Dispose()
                End If
            End If

            Me.disposedValue = True

        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub
#End Region

End Class
