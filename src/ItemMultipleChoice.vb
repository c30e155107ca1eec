' Holds a multiple-choice question: the question text inherited from TestQuestionItem1 plus a
' collection of ChoiceItem answers. Each answer has plain text, RTF, text direction, a key flag,
' an active flag, a lock flag and an optional image. Update copies the editor control's boxes into
' Choices, and the spelling, search, font, randomizing and XML methods then work over
' TextString1/TextRtf1 and Choices. Plain text and RTF are kept as parallel copies, so each method
' that edits one also rewrites the other. The legacy readers rebuild Choices from older XML
' layouts, and Clone and Dispose deal with the pictures and the collection the item holds.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Globalization
Imports System.Xml.XPath
Imports Keyoti.RapidSpell

<Serializable()> _
Public Class ItemMultipleChoice
    Inherits TestQuestionItem1
#Region "Private Class Variables -------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Set from the editor's MyProperties.IsActive in Update.
    ''' </summary>
    Private _useLocalSettings As Boolean
    ''' <summary>
    ''' Starts at 2 until Update overwrites it.
    ''' </summary>
    Private _numberOfChoicesColumns As Integer = 2
    ''' <summary>
    ''' Starts as an empty collection, so Choices can be used before Update or ReadProperties fills
    ''' it; the setter can replace it, and Dispose disposes whichever collection is held at that
    ''' time.
    ''' </summary>
    Private _choices As New ChoiceItemCollection
#End Region 'Private Class Variables ---------------------------------------------------------------------------------------

#Region "Public Properties -------------------------------------------------------------------------------------------------"
    Public Property UseLocalSettings() As Boolean
        Get
            Return _useLocalSettings
        End Get
        Set(ByVal value As Boolean)
            _useLocalSettings = value
        End Set
    End Property
    Public Property NumberOfChoicesColumns() As Integer
        Get
            Return _numberOfChoicesColumns
        End Get
        Set(ByVal value As Integer)
            _numberOfChoicesColumns = value
        End Set
    End Property
    ''' <summary>
    ''' Friend, so only code in this assembly can swap the collection; Clone uses the setter to give
    ''' a copy its own collection.
    ''' </summary>
    Friend Property Choices() As ChoiceItemCollection
        Get
            Return _choices
        End Get
        Set(ByVal value As ChoiceItemCollection)
            _choices = value
        End Set
    End Property
#End Region 'Public Properties ---------------------------------------------------------------------------------------------

#Region "Constructors and Overrides ----------------------------------------------------------------------------------------"
    ''' <summary>
    ''' MyInternalName must be set first because it is the key used to look up IsEvaluationItem; the
    ''' starting number of active choices comes from the application's default item counts.
    ''' </summary>
    Public Sub New()
        MyInternalName = "Multiple Choice"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.MultipleChoiceItemCount
    End Sub
    ''' <summary>
    ''' The base update for the shared question fields runs first. If the control is not a
    ''' UItemMultipleChoice, the cast throws InvalidCastException and only those base fields are
    ''' updated.
    ''' </summary>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim myItem As UItemMultipleChoice
        Try
            myItem = CType(objUTestItem, UItemMultipleChoice)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        Me.UseLocalSettings = myItem.MyProperties.IsActive
        ' The stored value is one more than MCColumns, so an MCColumns of 1 gives 2 columns.
        Me.NumberOfChoicesColumns = CInt(myItem.MyProperties.MCColumns) + 1
        ' Choices is rebuilt from scratch on every Update, so no choice from an earlier call
        ' survives.
        Me.Choices.Clear()
        ' This counts every box, including the empty ones skipped below, so Choices can hold fewer
        ' items than NumberOfActiveItems. With four boxes and box 1 empty, Choices holds boxes 0,
        ' 2 and 3 at indexes 0, 1 and 2.
        Me.NumberOfActiveItems = myItem.ArrayItemsTextBox.Count
        For i As Integer = 0 To myItem.ArrayItemsTextBox.Count - 1
            ' A box with only whitespace and no image is dropped.
            If ItemHasText(myItem, i) OrElse ItemHasImage(myItem, i) Then
                Dim myChoiceItem As New ChoiceItem
                myChoiceItem.TextString = CType(myItem.ArrayItemsTextBox(i), AYTRichTextBox).Text
                myChoiceItem.TextRtf = myItem.ArrayItemsTextBox(i).Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
                myChoiceItem.TextRtl = RichTextUtilities.RtlToBoolean(CType(myItem.ArrayItemsTextBox(i), Control).RightToLeft)
                myChoiceItem.SelectedKey = myItem.ArrayButtonAnswer(i).IsChecked
                ' CInt of a Boolean gives -1 for True and 0 for False, so Active is -1 or 0 here.
                myChoiceItem.Active = CInt(myItem.ArrayButtonActive(i).IsChecked)
                myChoiceItem.Locked = myItem.ArrayButtonLocked(i).IsChecked
                If ItemHasImage(myItem, i) Then
                    ' The choice takes the values GetClonedImage returns, not the control's own
                    ' Image references.
                    myChoiceItem.Image = ImageUtilities.GetClonedImage(myItem.ChoiceImages(i).Image)
                    myChoiceItem.OriginalImage = ImageUtilities.GetClonedImage(myItem.ChoiceImages(i).OriginalImage)
                Else
                    myChoiceItem.Image = Nothing
                    myChoiceItem.OriginalImage = Nothing
                End If

                Me.Choices.Add(myChoiceItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' True when the box's plain text has any non-whitespace character; the RTF is not looked at.
    ''' </summary>
    Private Function ItemHasText(ByVal item As UItemMultipleChoice, ByVal index As Integer) As Boolean
        If CType(item.ArrayItemsTextBox(index), AYTRichTextBox).Text.Trim <> String.Empty Then
            Return True
        End If
        Return False
    End Function
    Private Function ItemHasImage(ByVal item As UItemMultipleChoice, ByVal index As Integer) As Boolean
        ' The bounds test comes first and AndAlso short-circuits, so having fewer image slots than
        ' text boxes is allowed: an index past the end just reports no image.
        If index <= item.ChoiceImages.Count - 1 AndAlso (item.ChoiceImages(index).Image IsNot Nothing) Then
            Return True
        End If
        Return False
    End Function
#End Region '---------------------------------------------------------------------------------------------------------------

#Region "Apply Spelling Changes --------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns the question text first, then each choice's plain text in collection order; empty
    ''' choice strings are included as they are.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As MyCollections.TCollection(Of String)
        Dim myTextList As New MyCollections.TCollection(Of String)

        myTextList.Add(Me.TextString1)
        For i As Integer = 0 To Me.Choices.Count - 1
            myTextList.Add(Me.Choices(i).TextString)
        Next i
        Return myTextList
    End Function
    ''' <summary>
    ''' After the base class handles its own fields, each string that holds badWord as an exact,
    ''' case-sensitive ordinal match has its RTF rewritten by SpellingUtilities and its plain text
    ''' by String.Replace, so the two copies stay in step.
    ''' </summary>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)

        ' The test is on plain text, so a string without the word keeps its RTF untouched.
        If Me.TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            Me.TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, Me.TextRtf1)
            Me.TextString1 = Me.TextString1.Replace(badWord, newWord)
        End If
        For i As Integer = 0 To Me.Choices.Count() - 1
            If Me.Choices(i).TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                Me.Choices(i).TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, Me.Choices(i).TextRtf)
                Me.Choices(i).TextString = Me.Choices(i).TextString.Replace(badWord, newWord)
            End If
        Next i
    End Sub
#End Region 'Apply Spelling Changes -----------------------------------------------------------------------------------------

#Region "Search and Replace ------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Stops at the first string StringUtilities.PreSearch reports as a match, checking the
    ''' question text before the choices; with no choices only the question text is tested.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Boolean
        If StringUtilities.PreSearch(searchValue, searchOptions, Me.TextString1) Then Return True

        For i As Integer = 0 To Choices.Count - 1
            If StringUtilities.PreSearch(searchValue, searchOptions, Me.Choices(i).TextString) Then Return True
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Replacement runs on the RTF, and both the new RTF and the plain Text from ReplacementInfo
    ''' are stored, so the plain text follows the replaced RTF. The return value sums the counts:
    ''' for example, 2 hits in the question and 1 in one choice give 3.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As System.Windows.Forms.RichTextBoxFinds) As Integer
        Dim myReplacementInfo As New ReplacementInfo
        Dim numberOfReplacements As Integer
        Try
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.TextRtf1)
            Me.TextRtf1 = myReplacementInfo.RtfString
            Me.TextString1 = myReplacementInfo.Text
            numberOfReplacements += myReplacementInfo.NumberOfReplacements
            For i As Integer = 0 To Choices.Count - 1
                myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, Me.Choices(i).TextRtf)
                Me.Choices(i).TextRtf = myReplacementInfo.RtfString
                Me.Choices(i).TextString = myReplacementInfo.Text
                numberOfReplacements += myReplacementInfo.NumberOfReplacements
            Next i
            Return numberOfReplacements
        Finally
            myReplacementInfo = Nothing
        End Try
    End Function
#End Region 'Search and Replace --------------------------------------------------------------------------------------------

#Region "Randomization -----------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Only unlocked choices that have text or an image take part. Clones of them are gathered and
    ''' put through Utilities.RandomizeObjects, every unlocked slot is cleared, and the clones are
    ''' written back from slot 0 in the returned order, skipping locked slots. Example: A, B
    ''' (locked), C, empty D gathers A and C; slots 0, 2 and 3 are cleared; the two clones fill
    ''' slots 0 and 2, and slot 3 stays empty.
    ''' </summary>
    Friend Overrides Sub Randomize()
        ' The ListBox serves only as the item list handed to RandomizeObjects; it is never shown.
        Dim myListBox As New ListBox
        For i As Integer = 0 To Me.Choices.Count - 1
            If Not Me.Choices(i).Locked AndAlso (Me.Choices(i).TextString.Trim <> String.Empty OrElse Me.Choices(i).Image IsNot Nothing) Then
                ' Clones are gathered because the originals in unlocked slots are cleared below.
                Dim myItemToRandomize As ChoiceItem = CType(Me.Choices(i).Clone, ChoiceItem)
                myListBox.Items.Add(myItemToRandomize)
            End If
        Next i
        myListBox = Utilities.RandomizeObjects(myListBox)
        For i As Integer = 0 To Me.Choices.Count - 1
            If Not Me.Choices(i).Locked Then
                Me.Choices(i).TextString = String.Empty
                Me.Choices(i).TextRtf = String.Empty
                Me.Choices(i).SelectedKey = False
                ' Cleared slots get Active 0 and no key; a refilled slot takes those values from
                ' its clone.
                Me.Choices(i).Active = 0
                Me.Choices(i).Image = Nothing
                Me.Choices(i).OriginalImage = Nothing
            End If
        Next i
        Dim index As Integer
        For i As Integer = 0 To myListBox.Items.Count - 1
            Dim myItem As ChoiceItem = CType(myListBox.Items(i), ChoiceItem)
            ' Locked slots are skipped. Every gathered item came from an unlocked slot, so there
            ' are at least as many unlocked slots as items and index stays inside Choices.
            Do While Me.Choices(index).Locked
                index += 1
            Loop
            Me.Choices(index) = CType(myItem.Clone, ChoiceItem)
            index += 1
        Next
        myListBox = Nothing
    End Sub
    ''' <summary>
    ''' Moves key choices to the front. Unlocked non-empty choices with SelectedKey set are gathered
    ''' first, then unlocked non-empty choices without it, each group in its existing order, and
    ''' they are written back over unlocked slots from slot 0. Example: A (key), B, C (locked), D
    ''' (key) gives A, D, C, B.
    ''' </summary>
    Friend Overrides Sub Reorder()
        Dim myListBox As New ListBox
        For i As Integer = 0 To Me.Choices.Count - 1
            If Me.Choices(i).TextString.Trim <> String.Empty OrElse Me.Choices(i).Image IsNot Nothing Then
                If Not Me.Choices(i).Locked Then
                    If Me.Choices(i).SelectedKey Then
                        Dim myItemToRandomize As ChoiceItem = CType(Me.Choices(i).Clone, ChoiceItem)
                        myListBox.Items.Add(myItemToRandomize)
                    End If
                End If
            End If
        Next i
        For i As Integer = 0 To Me.Choices.Count - 1
            If Me.Choices(i).TextString.Trim <> String.Empty OrElse Me.Choices(i).Image IsNot Nothing Then
                If Not Me.Choices(i).Locked Then
                    If Not Me.Choices(i).SelectedKey Then
                        Dim myItemToRandomize As ChoiceItem = CType(Me.Choices(i).Clone, ChoiceItem)
                        myListBox.Items.Add(myItemToRandomize)
                    End If
                End If
            End If
        Next i
        Dim index As Integer
        ' Items are written back from slot 0, skipping locked slots. Slots past the number
        ' of gathered items keep their previous contents.
        For i As Integer = 0 To myListBox.Items.Count - 1
            Dim myItem As ChoiceItem = CType(myListBox.Items(i), ChoiceItem)
            Do While Me.Choices(index).Locked
                index += 1
            Loop
            Me.Choices(index) = CType(myItem.Clone, ChoiceItem)
            index += 1
        Next
        myListBox = Nothing
    End Sub
#End Region 'Randomization -------------------------------------------------------------------------------------------------

#Region "Application Settings-Font Change ----------------------------------------------------------------------------------"
    ''' <summary>
    ''' Only the ApplyTo values "Questions" and "Elements" do anything: the first goes to the base
    ''' class for the question text, and the second rewrites each choice's RTF from its current RTF
    ''' and plain text.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each mc As ChoiceItem In Me.Choices
                mc.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, mc.TextRtf, mc.TextString)
            Next
        End If
    End Sub
#End Region 'Application Settings-Font Change ------------------------------------------------------------------------------

#Region "Write / Read Xml Properties ---------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns "Yes" when the question picture or any choice image is set, otherwise "No", and also
    ''' stores that string in HasPicture.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String
        Dim myHasPicture As String = "No"

        If Me.PictureImage IsNot Nothing Then myHasPicture = "Yes"
        For Each c As ChoiceItem In Me.Choices
            If c.Image IsNot Nothing Then myHasPicture = "Yes"
        Next
        Me.HasPicture = myHasPicture

        Return myHasPicture
    End Function
    ''' <summary>
    ''' A Nothing writer is returned as it is. Otherwise the element is opened, the item's
    ''' properties are written by XmlUtilities and the choices by the collection, and the element is
    ''' closed last so the choices sit inside it.
    ''' </summary>
    Friend Overrides Function WriteProperties(ByVal writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
        If writer Is Nothing Then Return writer

        writer.WriteStartElement("MultipleChoice", "http://www.zallalor.com")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        writer = Me.Choices.WriteProperties(writer)
        writer.WriteEndElement()
        Return writer
    End Function
    ''' <summary>
    ''' The item's own properties are read first, then the choices, from the same iterator.
    ''' </summary>
    Friend Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        Me.Choices.ReadProperties(iterator)
        ' NumberOfActiveItems is never below 4: three stored choices give 4, and six give 6.
        If Me.Choices.Count < 4 Then
            Me.NumberOfActiveItems = 4
        Else
            Me.NumberOfActiveItems = Me.Choices.Count
        End If
        ' OriginalPictureImage is rebuilt from the loaded picture.
        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
    End Sub
#End Region 'Write / Read Xml Properties ----------------------------------------------------------------------------------

#Region "Open Legacy Files -------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Reads the older layout. Attributes named Text, Marks and IsActive set the question text,
    ''' marks and active flag, and other names are ignored; then child elements named Choices or
    ''' QuestionImage are handled and any others are skipped.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color)
        Dim index As Integer
        Dim elementName As String = String.Empty

        If iterator.Current.HasAttributes Then
            Dim iterator1 As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
            iterator1.Current.MoveToFirstAttribute()
            Do While (iterator1.Current.MoveToNextAttribute())
                Dim attributeName As String = iterator1.Current.Name
                Select Case attributeName
                    Case "Text"
                        Me.TextString1 = iterator1.Current.Value
                        ' Legacy text is plain, so RTF is built from it with the given font and
                        ' colour.
                        Me.TextRtf1 = RichTextUtilities.LegacyTextToRtf(Me.TextString1, textFont, textColor)
                    Case "Marks"
                        ' CDec and Boolean.Parse throw on values they cannot convert, leaving any
                        ' fields already assigned in place.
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
                    Case "Choices"
                        Dim iterator1 As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
                        ' Each child of Choices holds the text in its first attribute and the key
                        ' flag in the next; a choice whose text is blank is dropped and its key
                        ' flag is not read.
                        Do While iterator1.MoveNext()
                            iterator1.Current.MoveToFirstAttribute()
                            If iterator1.Current.Value.Trim <> String.Empty Then
                                Dim myChoiceItem As New ChoiceItem
                                myChoiceItem.TextString = iterator1.Current.Value
                                myChoiceItem.TextRtf = RichTextUtilities.LegacyTextToRtf(myChoiceItem.TextString, textFont, textColor)
                                iterator1.Current.MoveToNextAttribute()
                                myChoiceItem.SelectedKey = Boolean.Parse(iterator1.Current.Value)
                                Me.Choices.Add(myChoiceItem)
                            End If
                            ' Moves the navigator from the attribute back to its element so
                            ' iterator1 can advance to the next sibling.
                            iterator1.Current.MoveToParent()
                            index += 1
                        Loop
                    Case "QuestionImage"
                        ' The element's content is decoded from base64 into the question picture.
                        Me.PictureImage = ImageUtilities.ImageFromBase64String(iterator.Current.Value)
                End Select
            Loop
        End If
        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
    End Sub
    ''' <summary>
    ''' Reads the oldest layout. The attribute reached by one MoveToNextAttribute holds the 1-based
    ''' number of the correct choice, and the element children under the first child carry, in their
    ''' second attributes, the question text and then the choices.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV1(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color)
        iterator.Current.MoveToNextAttribute()
        ' Converted to a zero-based index with invariant digits, so "3" becomes 2; Integer.Parse
        ' throws on non-numeric text.
        Dim selectedItem As Integer = Integer.Parse(iterator.Current.Value, CultureInfo.InvariantCulture) - 1
        iterator.Current.MoveToParent()
        iterator.Current.MoveToFirstChild()
        iterator = iterator.Current.SelectChildren(XPathNodeType.Element)
        Dim index As Integer
        Do While iterator.MoveNext()
            iterator.Current.MoveToFirstAttribute()
            iterator.Current.MoveToNextAttribute()
            ' The first element is the question; every later one is a choice, and blank ones are
            ' dropped.
            If index = 0 Then
                Me.TextString1 = iterator.Current.Value
                Me.TextRtf1 = RichTextUtilities.LegacyTextToRtf(Me.TextString1, textFont, textColor)
            Else
                If iterator.Current.Value.Trim <> String.Empty Then
                    Dim myChoiceItem As New ChoiceItem
                    myChoiceItem.TextString = iterator.Current.Value
                    myChoiceItem.TextRtf = RichTextUtilities.LegacyTextToRtf(myChoiceItem.TextString, textFont, textColor)
                    Me.Choices.Add(myChoiceItem)
                End If
            End If
            iterator.Current.MoveToParent()
            index += 1
        Loop
        index = 0
        ' Every key is cleared, then only the choice at selectedItem is marked. The index counts
        ' kept choices, so a dropped blank before it shifts which text gets the key; a number of 0
        ' or one past the kept choices leaves no key.
        Do While index <= Me.Choices.Count - 1
            Me.Choices(index).SelectedKey = False
            index += 1
        Loop
        If selectedItem >= 0 AndAlso selectedItem < Me.Choices.Count Then Me.Choices(selectedItem).SelectedKey = True
        ' This method never sets PictureImage itself; a picture set earlier is copied into
        ' OriginalPictureImage.
        If Me.PictureImage IsNot Nothing Then Me.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
    End Sub
#End Region 'Open Legacy Files --------------------------------------------------------------------------------------------

#Region "Clone and Dispose -------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' MemberwiseClone gives a copy that shares every reference field. The pictures and Choices are
    ''' then replaced on the copy with the results of GetClonedImage and Choices.Clone, while other
    ''' reference fields stay shared.
    ''' </summary>
    Friend Overrides Function Clone() As Object
        Dim copy As ItemMultipleChoice = CType(Me.MemberwiseClone(), ItemMultipleChoice)
        If (Me.PictureImage IsNot Nothing) Then copy.PictureImage = ImageUtilities.GetClonedImage(Me.PictureImage)
        If (Me.OriginalPictureImage IsNot Nothing) Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(Me.OriginalPictureImage)
        copy.Choices = CType(Me.Choices.Clone(), ChoiceItemCollection)
        Return copy
    End Function
    Private disposedValue As Boolean
    ''' <summary>
    ''' disposedValue makes repeat calls skip the collection. MyBase.Dispose runs in Finally, so the
    ''' base class still disposes even when disposing the choices throws.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If _choices IsNot Nothing Then _choices.Dispose()
                End If
                Me.disposedValue = True
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region 'Clone and Dispose --------------------------------------------------------------------------------------------

End Class
