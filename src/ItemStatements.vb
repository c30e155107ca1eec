Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A question of statements, each to be marked true or false.
''' </summary>
<Serializable()> Public Class ItemStatements
    Inherits TestQuestionItem1

    ''' <summary>
    ''' Each statement carries its text in RTF and plain form, its direction, and IsFalse as its
    ''' answer.
    ''' </summary>
    Friend Property StatementItems As New TCollection(Of StatementItem)

    Public Sub New()
        MyInternalName = "Statements"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' This is only the starting row count; Update and ReadProperties replace it.
        NumberOfActiveItems = RadFormWorkspace.AppSettings.DefaultItemCounts.StatementItemCount
    End Sub

    ''' <summary>
    ''' Each editor row with text gives one statement; blank rows are dropped.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base update runs first. A failed cast or Nothing leaves the existing statements
        ' untouched.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemStatements
        Try
            objItem = CType(objUTestItem, UItemStatements)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        ' This counts every editor row, blank ones included, so it can exceed
        ' StatementItems.Count.
        NumberOfActiveItems = objItem.ArrayItemsTextBox.Count
        StatementItems.Clear()
        For i As Integer = 0 To objItem.ArrayItemsTextBox.Count - 1
            Dim textBox As MyAytRichTextBox = objItem.ArrayItemsTextBox(i)
            ' Only the text decides whether a row is kept, so a blank row's true/false choice is
            ' discarded. Rows of spaces count as blank.
            If textBox.Text.Trim <> String.Empty Then
                Dim statement As New StatementItem
                statement.TextRtf = textBox.Rtf
                statement.TextString = textBox.Text
                statement.TextRtl = RichTextUtilities.RtlToBoolean(textBox.RightToLeft)
                ' The false button at the same row index sets the answer; when it is not checked,
                ' the statement is stored as true.
                statement.IsFalse = objItem.ArrayButtonFalse(i).IsChecked
                StatementItems.Add(statement)
            End If
        Next
    End Sub

    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        ' The question text comes first, then each statement in its current order.
        For Each statement As StatementItem In StatementItems
            myTextStrings.Add(statement.TextString)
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
        For Each statement As StatementItem In StatementItems
            If statement.TextString.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                statement.TextRtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, statement.TextRtf)
                statement.TextString = statement.TextString.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' The search stops at the first hit, starting with the question text.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        For Each statement As StatementItem In StatementItems
            If StringUtilities.PreSearch(searchValue, searchOptions, statement.TextString) Then Return True
        Next
        Return False
    End Function

    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' Replacement runs on the RTF and takes the plain text from the result. The count is
        ' summed over the question and every statement.
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim result As Integer = rInfo.NumberOfReplacements
        For Each statement As StatementItem In StatementItems
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, statement.TextRtf)
            statement.TextRtf = rInfo.RtfString
            statement.TextString = rInfo.Text
            result += rInfo.NumberOfReplacements
        Next
        Return result
    End Function

    ''' <summary>
    ''' Shuffles the statements; each keeps its true or false answer.
    ''' </summary>
    Friend Overrides Sub Randomize()
        ' The list box holds the statement objects themselves, so each one's IsFalse moves with it
        ' and no renumbering is needed.
        Dim myListBox As New ListBox
        For Each statement As StatementItem In StatementItems
            myListBox.Items.Add(statement)
        Next
        myListBox = Utilities.RandomizeObjects(myListBox)
        ' The collection is cleared and refilled rather than replaced, so the same collection
        ' object is kept.
        StatementItems.Clear()
        For Each statement As StatementItem In myListBox.Items
            StatementItems.Add(statement)
        Next
    End Sub

    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Any ApplyTo value other than these two leaves the item unchanged.
        If myFontInfo.ApplyTo = "Questions" Then MyBase.ApplyFontChangeToText(myFontInfo)
        If myFontInfo.ApplyTo = "Elements" Then
            For Each statement As StatementItem In StatementItems
                statement.TextRtf = RichTextUtilities.ApplyFontChange(myFontInfo, statement.TextRtf, statement.TextString)
            Next
        End If
    End Sub

    Friend Overrides Function ItemHasPicture() As String
        ' HasPicture is stored as well as returned. Only the question picture is checked.
        HasPicture = If(PictureImage IsNot Nothing, "Yes", "No")
        Return HasPicture
    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' The layout is a wrapper element, then the item properties, then the statements.
            ' ReadProperties reads them in this order.
            writer.WriteStartElement("Statements")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = StatementItems.WriteXml(writer, "StatementItems")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' At least five rows are shown, or one per saved statement when there are more.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        StatementItems.ReadXml(iterator, "StatementItems", "StatementItem")
        ' For example, 3 saved statements show 5 rows and 9 show 9.
        NumberOfActiveItems = Math.Max(5, StatementItems.Count)
        ' A separate clone is kept as the original so later changes to PictureImage leave it
        ' intact.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares reference members, so the images and the statement collection are
        ' replaced with clones.
        Dim copy As ItemStatements = CType(Me.MemberwiseClone(), ItemStatements)
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.StatementItems = CType(StatementItems.Clone, TCollection(Of StatementItem))
        Return copy
    End Function

    ''' <summary>
    ''' This flag lets repeated Dispose calls skip the statements after the first call; the base
    ''' Dispose still runs in Finally.
    ''' </summary>
    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue AndAlso disposing Then StatementItems.Dispose()
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
