' Models a list-type test question whose prompt lives in the inherited first text pair and whose
' entries are ChoiceItem objects, each holding plain text, rich text and a right-to-left flag.
' Update rebuilds the entries from an editing control and drops blank boxes. The spelling, search,
' replace and font methods then visit the prompt first and each entry in turn, keeping the plain
' and rich forms in step. WriteProperties and ReadProperties round-trip the item and its entries
' through XML, and OpenLegacyV2 imports an older attribute-based layout. Clone gives each copy its
' own images and entry collection, and Dispose releases the collection.
Imports ZallaLor.RalleFen.MyCollections

<Serializable()> _
Public Class ItemList

    Inherits TestQuestionItem1

    ''' <summary>
    ''' Holds the entries in display order. Update, ReadProperties and OpenLegacyV2 fill it, and
    ''' Clone gives the copy the result of the collection's own Clone.
    ''' </summary>
    Friend Property ListItems() As ListItemCollection

    Public Sub New()
        ' The backing field is created here so the members below can use ListItems without a null
        ' check; the active-item count starts from the application default, not from the
        ' collection size.
        _ListItems = New ListItemCollection
        Me.MyInternalName = "List"
        Me.IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        Me.NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.ListItemCount
    End Sub

    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim objUItemList As UItemList
        Dim objListItem As ChoiceItem
        ' A control of any other type leaves the entries untouched, after the base update has
        ' already run.
        Try
            objUItemList = CType(objUTestItem, UItemList)
        Catch ex As InvalidCastException
            Return
        End Try
        NumberOfActiveItems = objUItemList.ArrayItemsTextBox.Count

        ' Entries are rebuilt from scratch on each update, so boxes the user removed or reordered
        ' are reflected.
        ListItems.Clear()

        ' The active count follows the number of boxes, blank ones included, so it can exceed
        ' ListItems.Count: four boxes with one left empty give a count of 4 but only three
        ' entries.
        NumberOfActiveItems = objUItemList.ArrayItemsTextBox.Count
        For i As Integer = 0 To objUItemList.ArrayItemsTextBox.Count - 1
            Dim tmpString As String = CType(objUItemList.ArrayItemsTextBox(i), Keyoti.RapidSpell.AYTRichTextBox).Text
            ' Whitespace-only boxes are skipped, so the stored entries stay contiguous even when
            ' the user leaves gaps between boxes.
            If tmpString.Trim <> String.Empty Then
                objListItem = New ChoiceItem
                objListItem.TextRtf = objUItemList.ArrayItemsTextBox(i).Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
                objListItem.TextString = CType(objUItemList.ArrayItemsTextBox(i), Keyoti.RapidSpell.AYTRichTextBox).Text
                ' Direction comes from the box's RightToLeft setting, converted to a Boolean and
                ' stored with the entry.
                objListItem.TextRtl = RichTextUtilities.RtlToBoolean(CType(objUItemList.ArrayItemsTextBox(i), System.Windows.Forms.Control).RightToLeft)
                ListItems.Add(objListItem)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the prompt followed by each entry's plain text, in the same order the spelling,
    ''' search and replace methods visit them.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        For i = 0 To ListItems.Count - 1
            myTextStrings.Add(ListItems.Item(i).TextString)     'Must add the Rtf versions although they are not used now
        Next
        Return myTextStrings
    End Function
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then       'Look for a String Match
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)     'Make change to Rtf first

            TextString1 = TextString1.Replace(badWord, newWord)      'so match will still exist
        End If
        ' Each entry is handled like the prompt: an ordinal, case-sensitive match on the plain
        ' text, with the rich text edited before the plain text.
        For i = 0 To ListItems.Count - 1
            If ListItems.Item(i).TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                ListItems.Item(i).TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, ListItems.Item(i).TextRtf)
                ListItems.Item(i).TextString = ListItems.Item(i).TextString.Replace(badWord, newWord)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Stops at the first match, checking the prompt before any entry, and looks only at plain
    ''' text, giving a quick yes/no answer before a full replace.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Boolean
        'Bring up each question and search all strings to see if a match is found
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) = True Then        'Question 1
            Return True
        End If
        For i = 0 To ListItems.Count - 1
            If StringUtilities.PreSearch(searchValue, searchOptions, ListItems.Item(i).TextString) = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Replacement runs on the rich text, and the plain text is then taken from the result, so both
    ''' forms stay consistent.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Integer
        Dim rInfo As New ReplacementInfo
        Try
            Dim result As Integer
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
            TextRtf1 = rInfo.RtfString
            TextString1 = rInfo.Text
            ' The total sums every field's count: 2 hits in the prompt and 1 in each of three
            ' entries return 5.
            result += rInfo.NumberOfReplacements
            For i = 0 To ListItems.Count - 1
                rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, ListItems.Item(i).TextRtf)
                ListItems.Item(i).TextRtf = rInfo.RtfString
                ListItems.Item(i).TextString = rInfo.Text
                result += rInfo.NumberOfReplacements
            Next
            Return result
        Finally
            rInfo = Nothing
        End Try
    End Function

    ''' <summary>
    ''' ApplyTo picks the target: "Questions" restyles only the prompt through the base class,
    ''' "Elements" restyles only the entries, and any other value changes nothing here.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        If myFontInfo.ApplyTo = "Questions" Then
            MyBase.ApplyFontChangeToText(myFontInfo)
        End If
        If myFontInfo.ApplyTo = "Elements" Then
            For Each myListItem As ChoiceItem In ListItems
                myListItem.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, myListItem.TextRtf, myListItem.TextString)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only the question picture counts for this item type; the answer is also cached in HasPicture
    ''' as the string "Yes" or "No".
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        Dim myHasPicture As String = "No"
        If PictureImage IsNot Nothing Then
            myHasPicture = "Yes"
        End If
        HasPicture = myHasPicture
        Return myHasPicture
    End Function
    ''' <summary>
    ''' A null writer is returned without writing anything; otherwise the item's own properties come
    ''' first, then the entries under a ListItems element, all inside one List element.
    ''' </summary>
    Friend Overrides Function WriteProperties(writer As Xml.XmlWriter) As Xml.XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("List", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = ListItems.WriteProperties(writer, "ListItems")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)

        ' Entries are read after the item's own properties, in the same order WriteProperties
        ' writes them.
        ListItems.ReadProperties(iterator, "ListItems")
        ' At least five rows stay active after loading: two saved entries give 5, seven give 7.
        If ListItems.Count < 5 Then
            NumberOfActiveItems = 5
        Else
            NumberOfActiveItems = ListItems.Count
        End If

        If PictureImage IsNot Nothing Then
            ' The loaded picture is cloned into OriginalPictureImage so later edits to
            ' PictureImage leave a separate copy behind.
            OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If
    End Sub

    ''' <summary>
    ''' Imports the older format, where the prompt, marks and active flag are attributes of the
    ''' first child element and the entries sit under a ListItems element; legacy plain text becomes
    ''' rich text in the given font and colour.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As Xml.XPath.XPathNodeIterator, textFont As Font, textColor As Color)
        Dim itemCount As Integer = 0
        Dim tmpString As String = String.Empty
        Dim objListItem As ChoiceItem
        If iterator.Current.HasAttributes Then
            'Work with the child elements (attributes)
            Dim iterChildren = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)
            ' Moving to the first attribute and then looping on MoveToNextAttribute means the loop
            ' body sees only the attributes after the first.
            iterChildren.Current.MoveToFirstAttribute()
            Do While iterChildren.Current.MoveToNextAttribute
                Select Case iterChildren.Current.Name
                    Case "Text"
                        TextString1 = iterChildren.Current.Value
                        TextRtf1 = RichTextUtilities.LegacyTextToRtf(TextString1, textFont, textColor)
                    Case "Marks"
                        ' CDec parses with the current culture, so the decimal separator must
                        ' match the running locale.
                        MarksValue = CDec(iterChildren.Current.Value)
                    Case "IsActive"
                        IsActive = Boolean.Parse(iterChildren.Current.Value)
                End Select
            Loop
        End If

        If iterator.Current.HasChildren Then
            Do While iterator.MoveNext
                tmpString = iterator.Current.Name
                Select Case tmpString
                    Case "ListItems"
                        Dim iterChildren = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)
                        While iterChildren.MoveNext
                            ' Each entry's text is the element's first attribute; MoveToParent
                            ' returns the navigator to the element so MoveNext can reach the next
                            ' sibling.
                            iterChildren.Current.MoveToFirstAttribute()
                            objListItem = New ChoiceItem
                            objListItem.TextString = iterChildren.Current.Value
                            objListItem.TextRtf = RichTextUtilities.LegacyTextToRtf(objListItem.TextString, textFont, textColor)
                            ListItems.Add(objListItem)
                            iterChildren.Current.MoveToParent()
                            itemCount += 1
                        End While
                    Case "QuestionImage"
                        ' The picture is stored as Base64 text in the element's value.
                        PictureImage = ImageUtilities.ImageFromBase64String(iterator.Current.Value)
                End Select
            Loop
        End If

        If PictureImage IsNot Nothing Then
            OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If

    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone copies references, so the images and the entry collection are replaced
        ' below, and disposing one instance does not touch the other's images.
        Dim objL = CType(Me.MemberwiseClone(), ItemList)
        If PictureImage IsNot Nothing Then
            objL.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        End If
        If OriginalPictureImage IsNot Nothing Then
            objL.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        End If
        objL.ListItems = CType(ListItems.Clone, ListItemCollection)
        Return objL
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' The flag keeps the entries from being released twice, while the base Dispose still
            ' runs on every call through the Finally block.
            If Not Me.disposedValue Then
                If disposing Then
                    ' Dispose of the managed and unmanaged resources associated with this control.
                    If _listItems IsNot Nothing Then _listItems.Dispose()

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
