Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A question laid out as a table whose answer cells are to be filled in. The table is kept as
''' columns, rows and cells like a design table; answer cells are numbered 1, 2, 3 ... in cell
''' order.
''' </summary>
<Serializable()> Public Class ItemTableQuestion
    Inherits TestQuestionItem1

    ''' <summary>
    ''' These three collections are taken from the editor's data collections in Update and read back
    ''' from XML; cells carry the answer flag and number.
    ''' </summary>
    Friend Property Columns As New TCollection(Of TableDataColumn)
    Friend Property Rows As New TCollection(Of TableDataRow)
    Friend Property Cells As New TCollection(Of TableDataCell)

    Public Sub New()
        MyInternalName = "Table (Question)"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        ' The default font is cloned so changing this item's font leaves the shared default alone.
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Tables.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Tables.Color
    End Sub

    ''' <summary>
    ''' The answers in cell order, one entry per answer cell, for the answer sheet.
    ''' </summary>
    Friend ReadOnly Property ListItems As ListItemCollection
        Get
            ' A new collection is built on every read, so changes to it are not stored. For
            ' example, cells with answers at positions 2 and 5 give two entries in that order.
            Dim answers As New ListItemCollection
            For Each cell As TableDataCell In Cells
                If cell.IsAnswer Then answers.Add(New ChoiceItem With {.TextString = cell.Text, .TextRtf = cell.Rtf})
            Next
            Return answers
        End Get
    End Property

    ''' <summary>
    ''' Takes the table from the editor, as a design table does, and numbers the answer cells.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        ' The base update runs first. A failed cast or Nothing leaves the table unchanged.
        MyBase.Update(objUTestItem)
        Dim objItem As UItemTableQuestion
        Try
            objItem = CType(objUTestItem, UItemTableQuestion)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        ' The editor captures its column, row and cell data only when it already has cells;
        ' otherwise its collections are taken as they are.
        If objItem.DataCells.Count > 0 Then
            objItem.CaptureColumnData()
            objItem.CaptureRowData()
            objItem.CaptureCellData()
        End If
        ' The editor's collection objects are assigned here, not copies, so the item and the
        ' editor share them until something replaces them.
        Columns = objItem.DataColumns
        Rows = objItem.DataRows
        Cells = objItem.DataCells

        ' The counter starts at 0. For example, cells [answer, text, answer] get AnswerNumber 1, 0
        ' and 2.
        Dim answerNumber As Integer
        For Each cell As TableDataCell In Cells
            If cell.IsAnswer Then
                answerNumber += 1
                cell.AnswerNumber = answerNumber
            Else
                cell.AnswerNumber = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' The question text first, then one entry per cell in cell order.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myTextStrings As New TCollection(Of String)
        myTextStrings.Add(TextString1)
        ' Every cell is listed, answers included, after the question text.
        For Each cell As TableDataCell In Cells
            myTextStrings.Add(cell.Text)
        Next
        Return myTextStrings
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(ByVal badWord As String, ByVal newWord As String)
        ' The question text is changed only on an ordinal match. Each cell's RTF and text are then
        ' changed together so they stay in step.
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
        For Each cell As TableDataCell In Cells
            If cell.Text.IndexOf(badWord, StringComparison.Ordinal) <> -1 Then
                cell.Rtf = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, cell.Rtf)
                cell.Text = cell.Text.Replace(badWord, newWord)
            End If
        Next
    End Sub

    Friend Overrides Function PreSearch(ByVal searchValue As String, ByVal searchOptions As RichTextBoxFinds) As Boolean
        ' The search stops at the first hit, testing the question text first and then each cell.
        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) Then Return True
        For Each cell As TableDataCell In Cells
            If StringUtilities.PreSearch(searchValue, searchOptions, cell.Text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces in the question text and the cells, as a design table does.
    ''' </summary>
    Friend Overrides Function ReplaceAll(ByVal searchValue As String, ByVal replaceValue As String, ByVal searchOptions As RichTextBoxFinds) As Integer
        Dim rInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = rInfo.RtfString
        TextString1 = rInfo.Text
        Dim replacementNumber As Integer = rInfo.NumberOfReplacements
        For Each cell As TableDataCell In Cells
            ' Only cells where a replacement occurred are rewritten; other cells keep their RTF as
            ' it is.
            rInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, cell.Rtf)
            If rInfo.NumberOfReplacements > 0 Then
                cell.Rtf = rInfo.RtfString
                cell.Text = rInfo.Text
                replacementNumber += rInfo.NumberOfReplacements
            End If
        Next
        Return replacementNumber
    End Function

    ''' <summary>
    ''' Only a change of the Tables font touches the cells.
    ''' </summary>
    Friend Overrides Sub ApplyFontChangeToText(ByVal myFontInfo As FontInfo)
        ' The base method is not called here, so "Questions" and "Elements" changes leave this
        ' item as it is.
        If myFontInfo.ApplyTo = "Tables" Then
            For Each cell As TableDataCell In Cells
                cell.Rtf = RichTextUtilities.ApplyFontChange(myFontInfo, cell.Rtf, cell.Text)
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
            ' The layout is a wrapper element, then the item properties, then columns, rows and
            ' cells. ReadProperties reads them in this order under the child names Column,
            ' TableRow and TableCell.
            writer.WriteStartElement("TableQuestion")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Columns.WriteXml(writer, "Columns")
            writer = Rows.WriteXml(writer, "Rows")
            writer = Cells.WriteXml(writer, "Cells")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
        Columns.ReadXml(iterator, "Columns", "Column")
        Rows.ReadXml(iterator, "Rows", "TableRow")
        Cells.ReadXml(iterator, "Cells", "TableCell")
        ' A separate clone is kept as the original so later changes to PictureImage leave it
        ' intact.
        If PictureImage IsNot Nothing Then OriginalPictureImage = ImageUtilities.GetClonedImage(PictureImage)
    End Sub

    Friend Overrides Function Clone() As Object
        ' MemberwiseClone shares reference members, so the images and all three table collections
        ' are replaced with clones.
        Dim copy As ItemTableQuestion = CType(Me.MemberwiseClone(), ItemTableQuestion)
        If PictureImage IsNot Nothing Then copy.PictureImage = ImageUtilities.GetClonedImage(PictureImage)
        If OriginalPictureImage IsNot Nothing Then copy.OriginalPictureImage = ImageUtilities.GetClonedImage(OriginalPictureImage)
        copy.Columns = CType(Columns.Clone, TCollection(Of TableDataColumn))
        copy.Rows = CType(Rows.Clone, TCollection(Of TableDataRow))
        copy.Cells = CType(Cells.Clone, TCollection(Of TableDataCell))
        Return copy
    End Function

    ''' <summary>
    ''' This flag lets repeated Dispose calls skip the table collections after the first call.
    ''' </summary>
    Private disposedValue As Boolean
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not Me.disposedValue AndAlso disposing Then
                Columns.Dispose()
                Rows.Dispose()
                Cells.Dispose()
            End If
            Me.disposedValue = True
        Finally
            ' The base Dispose sits in Finally so it still runs if disposing a collection throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
