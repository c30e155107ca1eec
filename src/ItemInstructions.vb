Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A block of instructions: one rich text with a keep-together setting. It starts with the
''' default Instructions font.
''' </summary>
<Serializable()> Public Class ItemInstructions
    Inherits TestDesignItem

    Public Sub New()
        MyInternalName = "Instructions"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Instructions.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Instructions.Color
    End Sub

    ''' <summary>
    ''' An editor of another type updates only the base fields.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim objItem As UItemInstructions
        Try
            objItem = CType(objUTestItem, UItemInstructions)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub
        TextRtf1 = objItem.TextInstructions.Rtf
        TextString1 = objItem.TextInstructions.Text
        KeepTogether = objItem.CheckBoxKeepTogether.Checked
    End Sub

    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)
        Dim myList As New TCollection(Of String)
        myList.Add(TextString1)
        Return myList
    End Function

    Friend Overrides Sub ApplySpellingChangeAll(badWord As String, newWord As String)
        MyBase.ApplySpellingChangeAll(badWord, newWord)
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) > -1 Then
            TextRtf1 = SpellingUtilities.ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If
    End Sub

    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean
        Return StringUtilities.PreSearch(searchValue, searchOptions, TextString1)
    End Function

    ''' <summary>
    ''' The plain text is taken from the replaced RTF, so both stay in step.
    ''' </summary>
    Friend Overrides Function ReplaceAll(searchValue As String, replaceValue As String, searchOptions As RichTextBoxFinds) As Integer
        Dim myReplacementInfo As ReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)
        TextRtf1 = myReplacementInfo.RtfString
        TextString1 = myReplacementInfo.Text
        Return myReplacementInfo.NumberOfReplacements
    End Function

    Friend Overrides Function ItemHasPicture() As String
        Return "No"
    End Function

    ''' <summary>
    ''' The element name is the item kind that TestDoc reads back.
    ''' </summary>
    Protected Overridable ReadOnly Property ElementName As String
        Get
            Return "Instructions"
        End Get
    End Property

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement(ElementName)
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me)
    End Sub

    ''' <summary>
    ''' Older format: the text and the active flag are attributes; legacy text is plain and becomes
    ''' RTF in the given font and color.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)
        If iterator.Current.HasAttributes Then
            Dim myIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
            myIterator.Current.MoveToFirstAttribute()
            Do While myIterator.Current.MoveToNextAttribute
                Select Case myIterator.Current.Name
                    Case "Text"
                        TextString1 = myIterator.Current.Value
                        TextRtf1 = RichTextUtilities.LegacyTextToRtf(TextString1, textFont, textColor)
                    Case "IsActive"
                        IsActive = Boolean.Parse(myIterator.Current.Value)
                End Select
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Oldest format: the text is the second attribute of the first child of the element's first
    ''' child, as for the question text of the other V1 items.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV1(iterator As XPathNodeIterator, textFont As Font, textColor As Color)
        iterator.Current.MoveToParent()
        iterator.Current.MoveToFirstChild()
        iterator = iterator.Current.SelectChildren(XPathNodeType.Element)
        If iterator.MoveNext Then
            iterator.Current.MoveToFirstAttribute()
            iterator.Current.MoveToNextAttribute()
            TextString1 = iterator.Current.Value
            TextRtf1 = RichTextUtilities.LegacyTextToRtf(TextString1, textFont, textColor)
        End If
    End Sub

    ''' <summary>
    ''' Every field is a value or a string, so a shallow copy is independent.
    ''' </summary>
    Friend Overrides Function Clone() As Object
        Return Me.MemberwiseClone
    End Function

End Class
