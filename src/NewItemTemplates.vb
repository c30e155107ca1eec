Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.RichTextUtilities
Imports ZallaLor.RalleFen.StringUtilities
Imports ZallaLor.RalleFen.SpellingUtilities
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.ImageUtilities
Imports Telerik.WinControls.UI


<Serializable>
Public Class ItemTableDesign
    Inherits TestDesignItem

#Region "Properties"

    Friend Property Columns As TCollection(Of TableDataColumn) = New TCollection(Of TableDataColumn)
    Friend Property Rows As TCollection(Of TableDataRow) = New TCollection(Of TableDataRow)
    Friend Property Cells As TCollection(Of TableDataCell) = New TCollection(Of TableDataCell)

    ''' <summary>
    ''' A new table starts at two columns by two rows.
    ''' </summary>
    Public Property ColumnCount As Integer = 2
    Public Property RowCount As Integer = 2

#End Region
#Region "Constructors"

    Public Sub New()
        MyInternalName = "Table (Design)"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' Cloned so the item holds its own Font instance instead of the one in the default
        ' settings.
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Tables.Font.Clone(), Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Tables.Color
        KeepTogether = True
        HasKeepTogether = False
    End Sub

#End Region
#Region "Methods"

    ''' <summary>
    ''' Updates the object from the User controls.
    ''' </summary>
    ''' <param name="objUTestItem">The object UTest item.</param>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        ' The base update runs before the cast, so shared fields are updated even when the
        ' control turns out to be of another type.
        MyBase.Update(objUTestItem)

        Dim typedUTestItem As UItemTableDesign
        ' A control that is not a UItemTableDesign makes this return quietly, leaving the
        ' table data unchanged.
        Try
            typedUTestItem = CType(objUTestItem, UItemTableDesign)
        Catch err As InvalidCastException
            Exit Sub
        End Try

        ' Capture the columns, rows and cells from the typedUTestItem.DesignTable.
        If typedUTestItem.DataCells.Count > 0 Then
            typedUTestItem.CaptureColumnData()
            typedUTestItem.CaptureRowData()
            typedUTestItem.CaptureCellData()
        End If

        ' The control's collections are assigned directly, without the Clone calls used in
        ' Clone(). When DataCells is empty the capture step above is skipped and the
        ' collections are taken as they are.
        Columns = typedUTestItem.DataColumns
        Rows = typedUTestItem.DataRows
        Cells = typedUTestItem.DataCells

    End Sub

    ''' <summary>
    ''' Gets all text strings.
    ''' </summary>
    ''' <returns>TCollection(Of System.String).</returns>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        ' One entry per cell, in Cells order; the item's own TextString1 is not included.
        Dim myCollection As TCollection(Of String) = New TCollection(Of String)
        For Each curTableCell In Cells
            myCollection.Add(curTableCell.Text)
        Next
        Return myCollection
    End Function

    ''' <summary>
    ''' Applies a spelling change to the entire object.
    ''' </summary>
    ''' <param name="badWord">The bad word.</param>
    ''' <param name="newWord">The new word.</param>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        ' The plain text is the test and the RTF is the stored form; both are changed together
        ' so they keep holding the same words.
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If

        For Each curTableCell As TableDataCell In Cells
            ' Each cell is checked on its own plain text, so cells without the word keep their
            ' RTF untouched.
            If curTableCell.Text.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                curTableCell.Rtf = ApplyChangeAllToRtf(badWord, newWord, curTableCell.Rtf)
                curTableCell.Text = curTableCell.Text.Replace(badWord, newWord)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first match, checking TextString1 before the cells.
    ''' </summary>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True

        For Each curCell As TableDataCell In Cells
            If StringUtilities.PreSearch(searchValue, searchOptions, curCell.Text) Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Works on TextRtf1 and each cell's Rtf and rebuilds the plain text from the results; the
    ''' return value is the number of replacements made there.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        Dim myReplacementInfo As New ReplacementInfo
        Dim replacementNumber As Integer
        Try
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
            TextRtf1 = myReplacementInfo.RtfString
            TextString1 = myReplacementInfo.Text
            replacementNumber += myReplacementInfo.NumberOfReplacements

            For Each curCell As TableDataCell In Cells
                myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, curCell.Rtf)
                If myReplacementInfo.NumberOfReplacements > 0 Then
                    curCell.Rtf = myReplacementInfo.RtfString
                    curCell.Text = myReplacementInfo.Text
                    replacementNumber += myReplacementInfo.NumberOfReplacements
                End If
            Next
            ' The Finally block still runs before this value is returned.
            Return replacementNumber
        Finally
            myReplacementInfo = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Applies the font change to text.
    ''' </summary>
    ''' <param name="myFontInfo">My font information.</param>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' Only a font change aimed at "Tables" touches this item; any other ApplyTo value
        ' leaves the cells as they are.
        If myFontInfo.ApplyTo = "Tables" Then

            For Each tableCell In Cells
                tableCell.Rtf = ApplyFontChange(myFontInfo, tableCell.Rtf, tableCell.Text)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Items the has picture true false.
    ''' </summary>
    ''' <returns>String.</returns>
    ''' <remarks>Overrides the base type, since design items don't have pictures.</remarks>
    Friend Overrides Function ItemHasPicture() As String
        ' Design items carry no picture, so this is always "No".
        Return "No"
    End Function

    ''' <summary>
    ''' Writes the properties to the system.Xml.XmlWriter.
    ''' </summary>
    ''' <param name="writer">The writer.</param>
    ''' <returns>System.Xml.XmlWriter.</returns>
    Friend Overrides Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        ' With no writer, nothing is written and Nothing is returned.
        If writer Is Nothing Then Return Nothing

        ' Element order is Table start, the item's own properties, then Columns, Rows and
        ' Cells. ReadProperties reads these same container names, so a rename must be made in
        ' both places.
        writer.WriteStartElement("Table")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

        ' write the sub classes
        writer = Columns.WriteXml(writer, "Columns")
        writer = Rows.WriteXml(writer, "Rows")
        writer = Cells.WriteXml(writer, "Cells")

        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Reads the properties from the system.Xml.XPath.XPathNodeIterator.
    ''' </summary>
    ''' <param name="myIterator">My iterator.</param>
    Friend Overrides Sub ReadProperties(ByVal myIterator As XPathNodeIterator)
        Call XmlUtilities.ReadProperties(myIterator, Me)
        ' The second argument is the container name written by WriteProperties; the third is
        ' the child element name each entry is read from.
        Columns.ReadXml(myIterator, "Columns", "Column")
        Rows.ReadXml(myIterator, "Rows", "TableRow")
        Cells.ReadXml(myIterator, "Cells", "TableCell")
    End Sub

    ''' <summary>
    ''' Clones this object.
    ''' </summary>
    ''' <returns>Object.</returns>
    Friend Overrides Function Clone() As Object
        ' MemberwiseClone copies references, so each collection is replaced with its own
        ' clone; otherwise the copy and the original would share, and Dispose would dispose,
        ' the same collections.
        Dim myClone As ItemTableDesign = CType(Me.MemberwiseClone(), ItemTableDesign)
        myClone.Columns = CType(Me.Columns.Clone(), TCollection(Of TableDataColumn))
        myClone.Rows = CType(Me.Rows.Clone(), TCollection(Of TableDataRow))
        myClone.Cells = CType(Me.Cells.Clone(), TCollection(Of TableDataCell))
        Return myClone
    End Function

#End Region
#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The collections are disposed only when disposing is True. The flag is set either
        ' way, and the Finally block makes sure the base class is disposed even if a
        ' collection's Dispose throws.
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If Columns IsNot Nothing Then Columns.Dispose()
                    If Rows IsNot Nothing Then Rows.Dispose()
                    If Cells IsNot Nothing Then Cells.Dispose()
                End If
            End If

            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class

''' <summary>
''' A question whose answer is kept in TextString2 and TextRtf2, with an optional answer picture
''' and a number of extra lines.
''' </summary>
<Serializable>
Public Class ItemShortAnswer
    Inherits TestQuestionItem1

#Region "Properties"

    Public Property ExtraLines() As Integer
    Public Property AnswerPictureImage() As Image
    ''' <summary>
    ''' Marked XmlIgnore; after a load, ReadProperties rebuilds it as a copy of
    ''' AnswerPictureImage.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property OriginalAnswerPictureImage() As Image

    Private _answerPictureAlignment As String = "Top Left"
    Public Property AnswerPictureAlignment() As String
        Get
            Return _answerPictureAlignment
        End Get
        Set(ByVal value As String)
            _answerPictureAlignment = value
        End Set
    End Property
#End Region
#Region "Constructors"

    Public Sub New()
        MyInternalName = "Short Answer"

        ' New items start with the last alignment chosen in Update rather than the field's
        ' "Top Left" default.
        AnswerPictureAlignment = RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.AnswerPictureAlignment

        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

    End Sub

#End Region
#Region "Methods"

    ''' <summary>
    ''' Updates the object from the User controls.
    ''' </summary>
    ''' <param name="objUTestItem">The object UTest item.</param>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim typedUTestItem As UItemShortAnswer
        Try
            typedUTestItem = CType(objUTestItem, UItemShortAnswer)
        Catch err As InvalidCastException
            Exit Sub
        End Try


        TextString2 = typedUTestItem.TextAnswer.Text
        TextRtf2 = typedUTestItem.TextAnswer.Rtf

        ' Presence is tested on AnswerImage only; OriginalAnswerPictureImage is taken from the
        ' control's OriginalAnswerImage, not derived from AnswerImage.
        If AnswerPictureImage IsNot Nothing Then AnswerPictureImage.Dispose()
        If OriginalAnswerPictureImage IsNot Nothing Then OriginalAnswerPictureImage.Dispose()
        If typedUTestItem.AnswerImage IsNot Nothing Then

            ' Get the type clone
            AnswerPictureImage = GetClonedImage(typedUTestItem.AnswerImage)
            OriginalAnswerPictureImage = GetClonedImage(typedUTestItem.OriginalAnswerImage)

        Else
            AnswerPictureImage = Nothing
            OriginalAnswerPictureImage = Nothing
        End If

        AnswerPictureAlignment = typedUTestItem.RadDropDownListAlignmentAnswer.Text
        ' Side effect: the chosen alignment becomes the default that the constructor gives to
        ' the next new Short Answer item.
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.AnswerPictureAlignment = AnswerPictureAlignment
        ' If the control's value is fractional, Convert.ToInt32 rounds it to the nearest
        ' integer, with halves going to the even number (2.5 becomes 2).
        ExtraLines = Convert.ToInt32(typedUTestItem.IntegerInputExtraLines.Value)

    End Sub

    ''' <summary>
    ''' Gets all text strings.
    ''' </summary>
    ''' <returns>TCollection(Of System.String).</returns>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        ' Question text first, answer text second.
        Dim myCollection As New TCollection(Of String) From {TextString1, TextString2}
        Return myCollection
    End Function

    ''' <summary>
    ''' Applies the font change to text.
    ''' </summary>
    ''' <param name="myFontInfo">My font information.</param>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' The answer text follows the "Questions" font setting along with the question; no
        ' other category changes this item.
        If myFontInfo.ApplyTo = "Questions" Then

            ' Apply the font change to the question first using the base class implementation. This does TextString1 and TextRtf1.
            MyBase.ApplyFontChangeToText(myFontInfo)

            ' Apply the action to TextString2 and TextRtf2
            TextRtf2 = RichTextUtilities.ApplyFontChange(myFontInfo, TextRtf2, TextString2)

        End If


    End Sub

    ''' <summary>
    ''' Applys the spelling changes to text.
    ''' </summary>
    ''' <param name="badWord">The bad word.</param>
    ''' <param name="newWord">The new word.</param>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        ' Call the base class.
        MyBase.ApplySpellingChangeAll(badWord, newWord)

        ' Apply the question
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            ' Each field is rewritten only when its own plain text contains the word, so RTF
            ' without it is left as it was.
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If

        ' Apply the answer
        If TextString2.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf2 = ApplyChangeAllToRtf(badWord, newWord, TextRtf2)
            TextString2 = TextString2.Replace(badWord, newWord)
        End If
    End Sub

    ''' <summary>
    ''' Pres the search.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Boolean.</returns>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' The question is checked before the answer; the first hit ends the search.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString2) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Replaces all.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="replaceValue">The replace value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Integer.</returns>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        ' The total is the sum over question and answer; two hits in the question and one in
        ' the answer return 3.
        Dim myReplacementInfo As New ReplacementInfo
        Dim replacementNumber As Integer
        Try
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
            TextRtf1 = myReplacementInfo.RtfString
            TextString1 = myReplacementInfo.Text
            replacementNumber += myReplacementInfo.NumberOfReplacements

            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf2)
            TextRtf2 = myReplacementInfo.RtfString
            TextString2 = myReplacementInfo.Text
            replacementNumber += myReplacementInfo.NumberOfReplacements

            Return replacementNumber
        Finally
            myReplacementInfo = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Determines whether [has picture true false].
    ''' </summary>
    ''' <returns>System.String.</returns>
    Friend Overrides Function ItemHasPicture() As String
        ' Override the base class implementation. This has one more text box.
        Dim hasPictureValue As String = "No"

        ' "Yes" if either the question picture or the answer picture is present. The result is
        ' also stored in HasPicture, so calling this refreshes that property.
        If PictureImage IsNot Nothing Then
            hasPictureValue = "Yes"
        End If
        If AnswerPictureImage IsNot Nothing Then
            hasPictureValue = "Yes"
        End If

        HasPicture = hasPictureValue
        Return hasPictureValue
    End Function

    ''' <summary>
    ''' Writes the properties to the system.Xml.XmlWriter.
    ''' </summary>
    ''' <param name="writer">The writer.</param>
    ''' <returns>System.Xml.XmlWriter.</returns>
    Friend Overrides Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return Nothing

        writer.WriteStartElement("ShortAnswer")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Reads the properties from the system.Xml.XPath.XPathNodeIterator.
    ''' </summary>
    ''' <param name="iterator">The iterator.</param>
    Friend Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)

        ' Call the helper method.
        XmlUtilities.ReadProperties(iterator, Me)

        ' Set the original images.
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

        ' Original images are not stored separately, so they are rebuilt from the loaded
        ' pictures.
        If AnswerPictureImage IsNot Nothing Then OriginalAnswerPictureImage = GetClonedImage(AnswerPictureImage)

    End Sub

    ''' <summary>
    ''' Opens the legacy V2.
    ''' </summary>
    ''' <param name="iterator">My iterator.</param>
    ''' <param name="textFont">The text font.</param>
    ''' <param name="textColor">Color of the text.</param>
    Friend Overrides Sub OpenLegacyV2(ByVal iterator As XPathNodeIterator, ByVal textFont As Font, ByVal textColor As Color)
        ' Reads the V2 layout: attributes hold Text, Answer, Marks and IsActive, and a
        ' "QuestionImage" child holds the picture as Base64. "Lines" is ignored, and no answer
        ' picture is read.
        Dim curNodeName As String = String.Empty
        If iterator.Current.HasAttributes Then
            Dim childIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
            childIterator.Current.MoveToFirstAttribute()
            Do While childIterator.Current.MoveToNextAttribute
                Select Case childIterator.Current.Name
                    Case "Text"
                        TextString1 = childIterator.Current.Value
                        TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)
                    Case "Answer"
                        TextString2 = childIterator.Current.Value
                        TextRtf2 = LegacyTextToRtf(TextString2, textFont, textColor)
                    Case "Lines"
                        ' not applicable
                    Case "Marks"
                        ' CType from String to Decimal parses with the current culture and
                        ' throws InvalidCastException for text that is not a number.
                        MarksValue = CType(childIterator.Current.Value, Decimal)
                    Case "IsActive"
                        ' Boolean.Parse accepts only "True" or "False", ignoring case and
                        ' surrounding white space; any other value throws FormatException.
                        IsActive = Boolean.Parse(childIterator.Current.Value)
                End Select
            Loop

        End If
        If iterator.Current.HasChildren Then
            ' This advances the caller's iterator object, not a copy, so the caller sees it
            ' positioned past the nodes read here. Only "QuestionImage" children are used;
            ' other child names are skipped.
            Do While iterator.MoveNext
                curNodeName = iterator.Current.Name
                Select Case curNodeName
                    Case "QuestionImage"
                        PictureImage = ImageFromBase64String(iterator.Current.Value)
                End Select
            Loop
        End If

        ' Set the original images.
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)
    End Sub

    ''' <summary>
    ''' Opens the legacy V1.
    ''' </summary>
    ''' <param name="iterator">the iterator.</param>
    ''' <param name="textFont">The text font.</param>
    ''' <param name="textColor">Color of the text.</param>
    Friend Overrides Sub OpenLegacyV1(ByVal iterator As XPathNodeIterator, ByVal textFont As Font, ByVal textColor As Color)
        ' capture the answer text
        iterator.Current.MoveToNextAttribute()
        ' Positional read: the navigator is expected to sit on the attribute just before the
        ' answer attribute when this is called.
        TextString2 = iterator.Current.Value

        ' move to the <TestQuestion>
        iterator.Current.MoveToNextAttribute()
        iterator.Current.MoveToParent()
        iterator.Current.MoveToFirstChild()

        ' Localize the variables.
        iterator = iterator.Current.SelectChildren(XPathNodeType.Element)
        ' Children are matched by position, not by name: child 0 holds the question text,
        ' child 1 the lines value (ignored), and any later children are ignored.
        Dim nodeIndex As Integer
        Do While iterator.MoveNext

            ' The first attribute is stepped over; the value used is always the second
            ' attribute of each child.
            iterator.Current.MoveToFirstAttribute()
            iterator.Current.MoveToNextAttribute()

            Select Case nodeIndex
                Case 0
                    TextString1 = iterator.Current.Value
                    TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)
                Case 1
                    ' Lines not applicable
            End Select

            ' Returns Current from the attribute to the child element, so the next MoveNext
            ' continues among the sibling elements.
            iterator.Current.MoveToParent()

            nodeIndex += 1
        Loop

        ' set the original images
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)
    End Sub

    ''' <summary>
    ''' Clones this object.
    ''' </summary>
    ''' <returns>Object.</returns>
    Friend Overrides Function Clone() As Object
        ' The member-wise copy shares Image references, and Dispose disposes these images, so
        ' each non-null image gets its own copy for the clone.
        Dim myClone As ItemShortAnswer = CType(Me.MemberwiseClone, ItemShortAnswer)
        If PictureImage IsNot Nothing Then myClone.PictureImage = GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then myClone.OriginalPictureImage = GetClonedImage(OriginalPictureImage)
        If AnswerPictureImage IsNot Nothing Then myClone.AnswerPictureImage = GetClonedImage(AnswerPictureImage)
        If OriginalAnswerPictureImage IsNot Nothing Then myClone.OriginalAnswerPictureImage = GetClonedImage(OriginalAnswerPictureImage)
        Return myClone
    End Function

#End Region
#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Only the answer pictures are disposed and cleared here; the rest is left to
        ' MyBase.Dispose, which runs even if an image's Dispose throws.
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If AnswerPictureImage IsNot Nothing Then
                        AnswerPictureImage.Dispose()
                        AnswerPictureImage = Nothing
                    End If

                    If OriginalAnswerPictureImage IsNot Nothing Then
                        OriginalAnswerPictureImage.Dispose()
                        OriginalAnswerPictureImage = Nothing
                    End If
                End If
            End If

            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class

''' <summary>
''' Marks the point where question numbering restarts. It has no text and no picture, so search,
''' replace and spelling find nothing in it.
''' </summary>
<Serializable>
Public Class ItemNumbering
    Inherits TestDesignItem

#Region "Properties"
#End Region
#Region "Constructors"

    Public Sub New()
        MyInternalName = "Numbering Restart"

        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

        HasText = False
        IsNumberingRestart = True
        HasKeepTogether = False
    End Sub

#End Region
#Region "Methods"

    ''' <summary>
    ''' Updates the object from the User controls.
    ''' </summary>
    ''' <param name="objUTestItem">The object UTest item.</param>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        ' Call the base class.
        MyBase.Update(objUTestItem)

        Dim typedUTestItem As UItemNumbering
        Try
            typedUTestItem = CType(objUTestItem, UItemNumbering)
        Catch err As InvalidCastException
            Exit Sub
        End Try

        ' Update the control to the ItemNumbering object.
        NumberingRestartNumber = Convert.ToInt32(typedUTestItem.IntegerInputNumber.Value)
    End Sub

    ''' <summary>
    ''' Pres the search.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Boolean.</returns>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' There is no text to search, so this never matches, and ReplaceAll always reports 0.
        Return False
    End Function

    ''' <summary>
    ''' Replaces all.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="replaceValue">The replace value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Integer.</returns>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Determines whether [has picture true false].
    ''' </summary>
    ''' <returns>System.String.</returns>
    Friend Overrides Function ItemHasPicture() As String
        Return "No"
    End Function

    ''' <summary>
    ''' Writes the properties to the system.Xml.XmlWriter.
    ''' </summary>
    ''' <param name="writer">The writer.</param>
    ''' <returns>System.Xml.XmlWriter.</returns>
    Friend Overrides Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return Nothing
        ' Unlike the other items, no element is opened here: the element name
        ' "NumberingRestart" is handed to XmlUtilities.WriteProperties, whereas the others
        ' pass String.Empty and write their own start and end element around it.
        writer = XmlUtilities.WriteProperties(writer, Me, "NumberingRestart")
        Return writer
    End Function

    ''' <summary>
    ''' Reads the properties from the system.Xml.XPath.XPathNodeIterator.
    ''' </summary>
    ''' <param name="iterator">The iterator.</param>
    Friend Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        Call XmlUtilities.ReadProperties(iterator, Me)
    End Sub

    ''' <summary>
    ''' Clones this object.
    ''' </summary>
    ''' <returns>Object.</returns>
    Friend Overrides Function Clone() As Object
        ' This class holds no images or collections of its own, so the member-wise copy is
        ' returned as it is.
        Dim myClone As ItemNumbering = CType(Me.MemberwiseClone(), ItemNumbering)
        Return myClone
    End Function

#End Region
#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If

            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class

''' <summary>
''' A question with a diagram and its answer key. Each keeps three forms: the image as set, an
''' Original copy, and a Modified version where a missing counterpart is filled by a blank
''' image.
''' </summary>
<Serializable>
Public Class ItemDiagram
    Inherits TestQuestionItem1

#Region "Properties"

    ''' <summary>
    ''' The image diagram
    ''' </summary>
    Public Property ImageDiagram() As Image
    ''' <summary>
    ''' The image diagram key.
    ''' </summary>
    Public Property ImageDiagramKey() As Image
    ''' <summary>
    ''' The image diagram (with cleared background).
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property ModifiedImageDiagram() As Image
    ''' <summary>
    ''' The image diagram key (with cleared background).
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property ModifiedImageDiagramKey() As Image
    ''' <summary>
    ''' The original image diagram
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property OriginalImageDiagram() As Image
    ''' <summary>
    ''' The original image diagram key.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property OriginalImageDiagramKey() As Image
    ''' <summary>
    ''' Gets or sets the diagram alignment.
    ''' </summary>
    ''' <value>The diagram alignment.</value>
    Private _diagramAlignment As String = "Left"
    Public Property DiagramAlignment() As String
        Get
            Return _diagramAlignment
        End Get
        Set(ByVal value As String)
            _diagramAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' Decides whether the blank image made for a missing diagram or key is drawn with a
    ''' border.
    ''' </summary>
    Public Property Border() As Boolean

#End Region
#Region "Constructors"

    Public Sub New()
        MyInternalName = "Diagram"

        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

    End Sub

#End Region
#Region "Methods"

    ''' <summary>
    ''' Updates the object from the User controls.
    ''' </summary>
    ''' <param name="objUTestItem">The object UTest item.</param>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)

        Dim typedUTestItem As UItemDiagram
        Try
            typedUTestItem = CType(objUTestItem, UItemDiagram)
        Catch err As InvalidCastException
            Exit Sub
        End Try
        ' Border is read first because ModifyDiagramImages uses it to choose how blank images
        ' are drawn.
        Me.Border = typedUTestItem.CheckBoxBorder.Checked
        ' The originals come from the control's original images; ImageDiagram and
        ' ImageDiagramKey are set inside ModifyDiagramImages.
        OriginalImageDiagram = GetClonedImage(typedUTestItem.OriginalImageDiagram)
        OriginalImageDiagramKey = GetClonedImage(typedUTestItem.OriginalImageDiagramKey)
        ' Update the pictures
        ModifyDiagramImages(typedUTestItem.ImageDiagram, typedUTestItem.ImageDiagramKey, Me.Border)
        DiagramAlignment = typedUTestItem.RadDropDownListAlignmentDiagram.Text
    End Sub


    Private Shared Sub DisposeImageUnlessInput(ByVal oldImage As Image, ByVal diagramImage As Image, ByVal keyImage As Image)
        If oldImage IsNot Nothing AndAlso oldImage IsNot diagramImage AndAlso oldImage IsNot keyImage Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Modifies the diagram images.
    ''' </summary>
    ''' <param name="diagramImage">The diagram image.</param>
    ''' <param name="keyImage">The key image.</param>
    ''' <param name="withBorder">Whether blank images get a border.</param>
    Private Sub ModifyDiagramImages(ByVal diagramImage As Image, ByVal keyImage As Image, ByVal withBorder As Boolean)
        ' reset the pictures
        DisposeImageUnlessInput(ImageDiagram, diagramImage, keyImage)
        ImageDiagram = Nothing
        ' Together with the line above, all four images are cleared first, so a missing input
        ' leaves Nothing behind instead of an earlier picture.
        DisposeImageUnlessInput(ImageDiagramKey, diagramImage, keyImage)
        ImageDiagramKey = Nothing
        DisposeImageUnlessInput(ModifiedImageDiagram, diagramImage, keyImage)
        ModifiedImageDiagram = Nothing
        DisposeImageUnlessInput(ModifiedImageDiagramKey, diagramImage, keyImage)
        ModifiedImageDiagramKey = Nothing

        ' the diagram image exists
        If diagramImage IsNot Nothing Then
            ' Rule kept below: when either input exists, both Modified images are set, and a
            ' missing one becomes a blank image with the other's display width and height. For
            ' example, a diagram with no key gives a blank ModifiedImageDiagramKey the
            ' diagram's display size, while ImageDiagramKey itself stays Nothing.
            ImageDiagram = GetClonedImage(diagramImage)
            ModifiedImageDiagram = GetClonedImage(diagramImage)
            If keyImage IsNot Nothing Then
                ImageDiagramKey = GetClonedImage(keyImage)
                ModifiedImageDiagramKey = GetClonedImage(keyImage)
            Else
                '  the diagram image exists but the key image doesn't
                If withBorder Then
                    ModifiedImageDiagramKey = GetBlankImageWithBorder(GetImageDisplayWidth(ModifiedImageDiagram), GetImageDisplayHeight(ModifiedImageDiagram))
                Else
                    ModifiedImageDiagramKey = GetBlankImageNoBorder(GetImageDisplayWidth(ModifiedImageDiagram), GetImageDisplayHeight(ModifiedImageDiagram))
                End If
            End If
        Else
            ' Only the key image exists 
            If keyImage IsNot Nothing Then
                ImageDiagramKey = GetClonedImage(keyImage)
                ModifiedImageDiagramKey = GetClonedImage(keyImage)
                ' The key image exists, the diagram image doesn't
                If withBorder Then
                    ModifiedImageDiagram = GetBlankImageWithBorder(GetImageDisplayWidth(ModifiedImageDiagramKey), GetImageDisplayHeight(ModifiedImageDiagramKey))
                Else
                    ModifiedImageDiagram = GetBlankImageNoBorder(GetImageDisplayWidth(ModifiedImageDiagramKey), GetImageDisplayHeight(ModifiedImageDiagramKey))
                End If
            End If
            ' No else condition is necessary since there is nothing to do here.                              
        End If
    End Sub

    ''' <summary>
    ''' Gets all text strings.
    ''' </summary>
    ''' <returns>TCollection(Of System.String).</returns>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        ' Only the question text; the diagram has no text of its own.
        Dim myCollection As New TCollection(Of String) From {TextString1}
        Return myCollection
    End Function

    ''' <summary>
    ''' Applies the spelling change all.
    ''' </summary>
    ''' <param name="badWord">The bad word.</param>
    ''' <param name="newWord">The new word.</param>
    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
    End Sub

    ''' <summary>
    ''' Pres the search.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Boolean.</returns>
    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Replaces all.
    ''' </summary>
    ''' <param name="searchValue">The search value.</param>
    ''' <param name="replaceValue">The replace value.</param>
    ''' <param name="searchOptions">The search options.</param>
    ''' <returns>Integer.</returns>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        Dim myReplacementInfo As New ReplacementInfo
        Dim replacementNumber As Integer
        Try
            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
            TextRtf1 = myReplacementInfo.RtfString
            TextString1 = myReplacementInfo.Text
            replacementNumber += myReplacementInfo.NumberOfReplacements
            Return replacementNumber
        Finally
            myReplacementInfo = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Items has picture.
    ''' </summary>
    ''' <returns>String.</returns>
    Friend Overrides Function ItemHasPicture() As String
        ' Only PictureImage counts here; the diagram and key images do not make this "Yes".
        Dim hasPictureValue As String = "No"

        If PictureImage IsNot Nothing Then
            hasPictureValue = "Yes"
        End If

        HasPicture = hasPictureValue
        Return hasPictureValue
    End Function

    ''' <summary>
    ''' Writes the properties to the system.Xml.XmlWriter.
    ''' </summary>
    ''' <param name="writer">The writer.</param>
    ''' <returns>System.Xml.XmlWriter.</returns>
    Friend Overrides Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return Nothing

        writer.WriteStartElement("Diagram")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Reads the properties from the system.Xml.XPath.XPathNodeIterator.
    ''' </summary>
    ''' <param name="iterator">The iterator.</param>
    Friend Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        ' Call the helper method.
        XmlUtilities.ReadProperties(iterator, Me)

        ' Set the original images.
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)
        ' The Modified images are XmlIgnore, so after loading they are rebuilt from
        ' ImageDiagram, ImageDiagramKey and Border by the ModifyDiagramImages call below; the
        ' originals are set first from the loaded images.
        If ImageDiagram IsNot Nothing Then OriginalImageDiagram = GetClonedImage(ImageDiagram)
        If ImageDiagramKey IsNot Nothing Then OriginalImageDiagramKey = GetClonedImage(ImageDiagramKey)

        ' a resize is required.
        Dim loadedDiagram As Image = ImageDiagram
        Dim loadedDiagramKey As Image = ImageDiagramKey
        ModifyDiagramImages(ImageDiagram, ImageDiagramKey, Me.Border)
        If loadedDiagram IsNot Nothing Then loadedDiagram.Dispose()
        If loadedDiagramKey IsNot Nothing Then loadedDiagramKey.Dispose()


    End Sub

    ''' <summary>
    ''' Clones this object.
    ''' </summary>
    ''' <returns>Object.</returns>
    Friend Overrides Function Clone() As Object
        ' Each image listed below gets its own copy, so disposing one item does not dispose
        ' the listed images of the other.
        Dim myClone As ItemDiagram = CType(Me.MemberwiseClone, ItemDiagram)

        ' Set the images using a clone from *this object in memory*.
        If PictureImage IsNot Nothing Then myClone.PictureImage = GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then myClone.OriginalPictureImage = GetClonedImage(OriginalPictureImage)
        If ImageDiagramKey IsNot Nothing Then myClone.ImageDiagramKey = GetClonedImage(ImageDiagramKey)
        If ImageDiagram IsNot Nothing Then myClone.ImageDiagram = GetClonedImage(ImageDiagram)
        If OriginalImageDiagramKey IsNot Nothing Then myClone.OriginalImageDiagramKey = GetClonedImage(OriginalImageDiagramKey)
        If OriginalImageDiagram IsNot Nothing Then myClone.OriginalImageDiagram = GetClonedImage(OriginalImageDiagram)
        If ModifiedImageDiagram IsNot Nothing Then myClone.ModifiedImageDiagram = GetClonedImage(ModifiedImageDiagram)
        If ModifiedImageDiagramKey IsNot Nothing Then myClone.ModifiedImageDiagramKey = GetClonedImage(ModifiedImageDiagramKey)
        Return myClone
    End Function

#End Region
#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                    If ImageDiagram IsNot Nothing Then
                        ImageDiagram.Dispose()
                        ImageDiagram = Nothing
                    End If
                    If ImageDiagramKey IsNot Nothing Then
                        ImageDiagramKey.Dispose()
                        ImageDiagramKey = Nothing
                    End If
                    If OriginalImageDiagram IsNot Nothing Then
                        OriginalImageDiagram.Dispose()
                        OriginalImageDiagram = Nothing
                    End If

                    If OriginalImageDiagramKey IsNot Nothing Then
                        OriginalImageDiagramKey.Dispose()
                        OriginalImageDiagramKey = Nothing
                    End If
                    If ModifiedImageDiagram IsNot Nothing Then
                        ModifiedImageDiagram.Dispose()
                        ModifiedImageDiagram = Nothing
                    End If
                    If ModifiedImageDiagramKey IsNot Nothing Then
                        ModifiedImageDiagramKey.Dispose()
                        ModifiedImageDiagramKey = Nothing
                    End If


                End If
            End If

            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
