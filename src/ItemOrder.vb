' Holds an ordering question: the inherited question text plus two parallel collections. ListItems
' holds the items to order (text, RTF, direction, optional image), and OrderItems holds the
' plain-text order entry for the item at the same index. Update and the legacy reader add to both
' together, and Randomize moves each item with its order entry as one unit. Spelling and replace
' work on the question and ListItems, while search also reads OrderItems, and XML writing and
' reading handle the two collections in turn. Clone and Dispose cover the pictures and both
' collections.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml.XPath
Imports Keyoti.RapidSpell

<Serializable()> _
Public Class ItemOrder
    Inherits TestQuestionItem1


#Region "Private Class Variables -------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Filled with ChoiceItem objects by Update and the legacy reader; index i pairs with
    ''' OrderItems(i).
    ''' </summary>
    Private _listItems As New ListItemCollection
    ''' <summary>
    ''' This class always adds to it alongside ListItems, keeping the two the same length; Randomize
    ''' reads OrderItems(i) for every ListItems index and relies on that.
    ''' </summary>
    Private _orderItems As New OrderItemCollection
#End Region 'Private Class Variables ---------------------------------------------------------------------------------------

#Region "Public Properties -------------------------------------------------------------------------------------------------"
    Friend Property ListItems() As ListItemCollection
        Get
            Return _listItems
        End Get
        Set(ByVal value As ListItemCollection)
            _listItems = value
        End Set
    End Property
    Friend Property OrderItems() As OrderItemCollection
        Get
            Return _orderItems
        End Get
        Set(ByVal value As OrderItemCollection)
            _orderItems = value
        End Set
    End Property
#End Region 'Public Properties ---------------------------------------------------------------------------------------------

#Region "Constructors and Overrides ----------------------------------------------------------------------------------------"
    ''' <summary>
    ''' The name is set before it is used as the key for IsEvaluationItem; the starting count comes
    ''' from the default item counts.
    ''' </summary>
    Public Sub New()
        MyInternalName = "Order"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.OrderItemCount
    End Sub
    ''' <summary>
    ''' Base fields are updated first; a control of another type makes the cast throw, and then only
    ''' those fields change. Both collections are cleared and refilled together, one list entry and
    ''' one order entry for each non-empty box.
    ''' </summary>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim myItem As UItemOrder
        Try
            myItem = CType(objUTestItem, UItemOrder)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        Me.ListItems.Clear()
        Me.OrderItems.Clear()
        ' This counts every box, including the skipped ones, so ListItems can be shorter than
        ' NumberOfActiveItems.
        Me.NumberOfActiveItems = myItem.ArrayItemsTextBox.Count
        For i As Integer = 0 To myItem.ArrayItemsTextBox.Count - 1
            If ItemHasText(myItem, i) OrElse ItemHasImage(myItem, i) Then
                Dim myListItem As New ChoiceItem
                myListItem.TextString = CType(myItem.ArrayItemsTextBox(i), AYTRichTextBox).Text
                myListItem.TextRtf = myItem.ArrayItemsTextBox(i).Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
                myListItem.TextRtl = RichTextUtilities.RtlToBoolean(CType(myItem.ArrayItemsTextBox(i), Control).RightToLeft)
                If ItemHasImage(myItem, i) Then
                    myListItem.Image = ImageUtilities.GetClonedImage(myItem.ItemImages(i).Image)
                    myListItem.OriginalImage = ImageUtilities.GetClonedImage(myItem.ItemImages(i).OriginalImage)
                Else
                    myListItem.Image = Nothing
                    myListItem.OriginalImage = Nothing
                End If

                Me.ListItems.Add(myListItem)
                ' The order entry is plain text from the order box at the same index; it gets no
                ' RTF.
                Dim myOrderItem As New ChoiceItem
                myOrderItem.TextString = myItem.ArrayOrderTextBox(i).Text
                myOrderItem.TextRtl = RichTextUtilities.RtlToBoolean(myItem.ArrayOrderTextBox(i).RightToLeft)
                Me.OrderItems.Add(myOrderItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' True when the item box's plain text has a non-whitespace character; the order box is not
    ''' checked.
    ''' </summary>
    Private Function ItemHasText(ByVal item As UItemOrder, ByVal index As Integer) As Boolean
        If CType(item.ArrayItemsTextBox(index), AYTRichTextBox).Text.Trim <> String.Empty Then
            Return True
        End If
        Return False
    End Function
    Private Function ItemHasImage(ByVal item As UItemOrder, ByVal index As Integer) As Boolean
        ' The bounds test comes first, so having fewer image slots than item boxes is allowed.
        If index <= item.ItemImages.Count - 1 AndAlso (item.ItemImages(index).Image IsNot Nothing) Then
            Return True
        End If
        Return False
    End Function
#End Region '---------------------------------------------------------------------------------------------------------------

#Region "Apply Spelling Changes --------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns the question text, then each list item's plain text; order entries are not included.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As MyCollections.TCollection(Of String)
        Dim myTextList As New MyCollections.TCollection(Of String)

        myTextList.Add(Me.TextString1)
        For i As Integer = 0 To Me.ListItems.Count - 1
            myTextList.Add(Me.ListItems(i).TextString)
        Next i
        Return myTextList
    End Function
    ''' <summary>
    ''' After the base class, any string holding badWord as an exact ordinal match has its RTF and
    ''' plain text rewritten together; order entries are left unchanged.
    ''' </summary>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)

        If Me.TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            Me.TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, Me.TextRtf1)
            Me.TextString1 = Me.TextString1.Replace(badWord, newWord)
        End If
        For i As Integer = 0 To Me.ListItems.Count() - 1
            If Me.ListItems(i).TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                Me.ListItems(i).TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, Me.ListItems(i).TextRtf)
                Me.ListItems(i).TextString = Me.ListItems(i).TextString.Replace(badWord, newWord)
            End If
        Next i
    End Sub
#End Region 'Apply Spelling Changes -----------------------------------------------------------------------------------------

#Region "Search and Replace ------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns True at the first match, checking the question, then every order entry, then every
    ''' list item.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Boolean
        If StringUtilities.PreSearch(searchValue, searchOptions, Me.TextString1) Then Return True

        For i As Integer = 0 To Me.OrderItems.Count - 1
            If StringUtilities.PreSearch(searchValue, searchOptions, Me.OrderItems(i).TextString) Then Return True
        Next i
        For i As Integer = 0 To Me.ListItems.Count - 1
            If StringUtilities.PreSearch(searchValue, searchOptions, Me.ListItems(i).TextString) Then Return True
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Replaces in the question RTF and in each list item's RTF, storing both the new RTF and its
    ''' plain text. The counts are summed: 1, 0 and 2 over a question and two items give 3.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Integer
        Dim myReplacementInfo As New ReplacementInfo
        Dim numberOfReplacements As Integer
        Try
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.TextRtf1)
            Me.TextRtf1 = myReplacementInfo.RtfString
            Me.TextString1 = myReplacementInfo.Text
            numberOfReplacements += myReplacementInfo.NumberOfReplacements
            For i As Integer = 0 To ListItems.Count - 1
                myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.ListItems(i).TextRtf)
                Me.ListItems(i).TextRtf = myReplacementInfo.RtfString
                Me.ListItems(i).TextString = myReplacementInfo.Text
                numberOfReplacements += myReplacementInfo.NumberOfReplacements
            Next i
            Return numberOfReplacements
        Finally
            myReplacementInfo = Nothing
        End Try
    End Function
#End Region 'Search and Replace -------------------------------------------------------------------------------------------


#Region "Randomization -----------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Each non-empty list item is packed with its order entry and images into a RandomOrderItem so
    ''' the pair moves as one. All slots are then cleared, and the packed items are put through
    ''' RandomizeObjects and written back from slot 0 in the returned order. Example: items A,
    ''' empty, C give two packed items that fill slots 0 and 1, and slot 2 stays empty. No slot is
    ''' locked here.
    ''' </summary>
    Friend Overrides Sub Randomize()
        Dim myListBox As New ListBox
        For i As Integer = 0 To Me.ListItems.Count - 1
            If Me.ListItems(i).TextString.Trim <> String.Empty OrElse Me.ListItems(i).Image IsNot Nothing Then
                Dim myItemToRandomize As New RandomOrderItem
                myItemToRandomize.TextItem = Me.ListItems(i).TextString
                myItemToRandomize.RichTextItem = Me.ListItems(i).TextRtf
                myItemToRandomize.OrderIndex = Me.OrderItems(i).TextString
                myItemToRandomize.Image = Me.ListItems(i).Image
                myItemToRandomize.OriginalImage = Me.ListItems(i).OriginalImage
                myListBox.Items.Add(myItemToRandomize)
            End If
        Next
        ' Every slot is cleared first, so slots past the number of packed items end up empty
        ' instead of keeping old content.
        For i As Integer = 0 To Me.ListItems.Count - 1
            Me.ListItems(i).TextString = String.Empty
            Me.ListItems(i).TextRtf = String.Empty
            Me.ListItems(i).Image = Nothing
            Me.ListItems(i).OriginalImage = Nothing
            Me.OrderItems(i).TextString = String.Empty
        Next
        myListBox = Utilities.RandomizeObjects(myListBox)
        For i As Integer = 0 To myListBox.Items.Count - 1
            Dim myItem As RandomOrderItem = CType(myListBox.Items(i), RandomOrderItem)
            Me.ListItems(i).TextString = myItem.TextItem
            Me.ListItems(i).TextRtf = myItem.RichTextItem
            Me.ListItems(i).Image = myItem.Image
            Me.ListItems(i).OriginalImage = myItem.OriginalImage
            Me.OrderItems(i).TextString = myItem.OrderIndex
        Next
        myListBox = Nothing
    End Sub
#End Region 'Randomization -------------------------------------------------------------------------------------------------

#Region "Application Settings-Font Change ----------------------------------------------------------------------------------"
    ''' <summary>
    ''' "Questions" goes to the base class and "Elements" rewrites each list item's RTF; order
    ''' entries are not touched, and other values do nothing.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each li As ChoiceItem In Me.ListItems
                li.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, li.TextRtf, li.TextString)
            Next
        End If
    End Sub
#End Region 'Application Settings-Font Change ------------------------------------------------------------------------------

#Region "Write / Read Xml Properties ---------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Only the question picture decides the result; the string is also stored in HasPicture.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        Dim myHasPicture As String = "No"

        If Me.PictureImage IsNot Nothing Then myHasPicture = "Yes"
        Me.HasPicture = myHasPicture

        Return myHasPicture
    End Function
    ''' <summary>
    ''' A Nothing writer is returned unchanged. Otherwise the item properties, then the list items
    ''' under the name ListItems, then the order entries are written inside one element, which is
    ''' closed last.
    ''' </summary>
    Friend Overrides Function WriteProperties(ByVal writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
        If writer Is Nothing Then Return writer

        writer.WriteStartElement("Order", "http://www.zallalor.com")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        writer = Me.ListItems.WriteProperties(writer, "ListItems")
        writer = Me.OrderItems.WriteProperties(writer)
        writer.WriteEndElement()
        Return writer
    End Function
    ''' <summary>
    ''' The list items are read under the same ListItems name used when writing, and the order
    ''' entries are read after them.
    ''' </summary>
    Friend Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        Me.ListItems.ReadProperties(iterator, "ListItems")
        Me.OrderItems.ReadProperties(iterator)
        ' NumberOfActiveItems is at least 5: three items give 5, and seven give 7.
        If Me.ListItems.Count < 5 Then
            Me.NumberOfActiveItems = 5
        Else
            Me.NumberOfActiveItems = Me.ListItems.Count
        End If
        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
    End Sub
#End Region 'Write / Read Xml Properties ----------------------------------------------------------------------------------

#Region "Open Legacy Files -------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Reads the older layout. Attributes named Text, Marks and IsActive set the question fields.
    ''' Under OrderItems, each child adds one order entry from its first attribute and one list item
    ''' from the next, so the two collections grow together; no blank entries are dropped here.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color)
        Dim index As Integer = 0
        Dim elementName As String = String.Empty

        If iterator.Current.HasAttributes Then
            Dim iterator1 As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
            iterator1.Current.MoveToFirstAttribute()
            Do While (iterator1.Current.MoveToNextAttribute())
                Dim attributeName As String = iterator1.Current.Name
                Select Case attributeName
                    Case "Text"
                        Me.TextString1 = iterator1.Current.Value
                        Me.TextRtf1 = RichTextUtilities.LegacyTextToRtf(Me.TextString1, textFont, textColor)
                    Case "Marks"
                        Me.MarksValue = CDec(iterator1.Current.Value)
                    Case "IsActive"
                        Me.IsActive = Boolean.Parse(iterator1.Current.Value)
                End Select
            Loop
        End If
        If iterator.Current.HasChildren Then
            Do While iterator.MoveNext()
                elementName = iterator.Current.Name
                Select Case elementName
                    Case "OrderItems"
                        Dim iterator1 As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
                        Do While iterator1.MoveNext()
                            Dim myOrderItem As New ChoiceItem
                            iterator1.Current.MoveToFirstAttribute()
                            myOrderItem.TextString = iterator1.Current.Value
                            Me.OrderItems.Add(myOrderItem)

                            iterator1.Current.MoveToNextAttribute()
                            Dim myListItem As New ChoiceItem
                            myListItem.TextString = iterator1.Current.Value
                            ' Legacy list text is plain, so RTF is built from it with the given
                            ' font and colour; the order entry stays plain text.
                            myListItem.TextRtf = RichTextUtilities.LegacyTextToRtf(myListItem.TextString, textFont, textColor)
                            Me.ListItems.Add(myListItem)
                            iterator1.Current.MoveToParent()

                            index += 1
                        Loop
                    Case "QuestionImage"
                        ' The element's content is decoded from base64 into the question picture.
                        Me.PictureImage = ImageUtilities.ImageFromBase64String(iterator.Current.Value)
                End Select
            Loop
        End If
        ' OriginalPictureImage is rebuilt from whatever picture is set at this point.
        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
    End Sub
#End Region 'Open Legacy Files --------------------------------------------------------------------------------------------

#Region "Clone and Dispose -------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' The copy gets cloned pictures and collections in place of the references MemberwiseClone
    ''' shares with the original.
    ''' </summary>
    Friend Overrides Function Clone() As Object
        Dim copy As ItemOrder = CType(Me.MemberwiseClone(), ItemOrder)
        If (Me.PictureImage IsNot Nothing) Then copy.PictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
        If (Me.OriginalPictureImage IsNot Nothing) Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.OriginalPictureImage)
        copy.ListItems = CType(Me.ListItems.Clone(), ListItemCollection)
        copy.OrderItems = CType(Me.OrderItems.Clone(), OrderItemCollection)
        Return copy
    End Function
    Private disposedValue As Boolean
    ''' <summary>
    ''' Both collections are disposed only on the first call; the base disposal runs in Finally even
    ''' if disposing one of them throws.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If _listItems IsNot Nothing Then _listItems.Dispose()
                    If _orderItems IsNot Nothing Then _orderItems.Dispose()
                End If
                Me.disposedValue = True
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region 'Clone and Dispose --------------------------------------------------------------------------------------------

End Class
