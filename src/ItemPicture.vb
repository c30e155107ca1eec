' Models a picture item in a test design: an image with a caption, an alignment and a default
' caption font. Update copies the caption, the image and the alignment from its editor control.
' The spelling, search and replace-all methods each act on the single caption, kept as TextString1
' and TextRtf1 in step. Saving and loading go through XmlUtilities, and the older layout through
' OpenLegacyV2; both ReadProperties and OpenLegacyV2 end by deriving OriginalPictureImage from
' PictureImage.
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.ImageUtilities
Imports ZallaLor.RalleFen.SpellingUtilities
Imports ZallaLor.RalleFen.StringUtilities
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.RichTextUtilities

<Serializable()> Public Class ItemPicture
    Inherits TestDesignItem


    ''' <summary>
    ''' Defaults come from application settings. The font is cloned so that later changes to this
    ''' item's font don't alter the shared default.
    ''' </summary>
    Public Sub New()
        MyInternalName = "Picture"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.PictureCaptions.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.PictureCaptions.Color
        KeepTogether = True
        HasKeepTogether = False
        HasText = True
    End Sub


    ''' <summary>
    ''' If the control isn't a UItemPicture, the base update still runs and this item's own fields
    ''' stay unchanged.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)

        MyBase.Update(objUTestItem)

        Dim objItem As UItemPicture

        Try
            objItem = CType(objUTestItem, UItemPicture)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        TextString1 = objItem.TextCaption.Text
        TextRtf1 = objItem.TextCaption.Rtf

        ' The old images are disposed before the new ones are assigned. When the control has no
        ' image, both fields end up Nothing.
        If PictureImage IsNot Nothing Then PictureImage.Dispose()
        If OriginalPictureImage IsNot Nothing Then OriginalPictureImage.Dispose()
        If objItem.QuestionImage IsNot Nothing Then
            PictureImage = GetClonedImage(objItem.QuestionImage)
            ' Both images come from the control here, whereas the load paths derive the original
            ' from PictureImage.
            OriginalPictureImage = GetClonedImage(objItem.OriginalQuestionImage)
        Else
            PictureImage = Nothing
            OriginalPictureImage = Nothing
        End If

        PictureAlignment = objItem.RadDropDownListAlignmentQuestion.Text

    End Sub

    ''' <summary>
    ''' Spell checking sees only the caption.
    ''' </summary>
    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)

        Dim myList As New TCollection(Of String)

        myList.Add(TextString1)

        Return myList

    End Function

    Friend Overrides Sub ApplySpellingChangeAll(badWord As String, newWord As String)

        MyBase.ApplySpellingChangeAll(badWord, newWord)

        ' An ordinal, case-sensitive check on the plain text decides whether to touch the RTF at
        ' all. Both forms are then changed so they still match.
        If TextString1.IndexOf(badWord, StringComparison.Ordinal) > -1 Then
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If

    End Sub

    ''' <summary>
    ''' Matches only against the plain caption text.
    ''' </summary>
    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean

        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Replacement runs on the RTF, and the plain text is taken from the result, so both forms come
    ''' out matching. The count returned covers the single caption.
    ''' </summary>
    Friend Overrides Function ReplaceAll(searchValue As String, replaceValue As String, searchOptions As RichTextBoxFinds) As Integer

        Dim myReplacementInfo As New ReplacementInfo

        Try

            myReplacementInfo = StringUtilities.ReplaceAll(searchValue, replaceValue, searchOptions, TextRtf1)

            TextRtf1 = myReplacementInfo.RtfString
            TextString1 = myReplacementInfo.Text

            Return myReplacementInfo.NumberOfReplacements

        Finally

            myReplacementInfo = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Also stores the answer in HasPicture, so calling it refreshes that property as a side
    ''' effect.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String

        Dim myString As String = "No"

        If PictureImage IsNot Nothing Then myString = "Yes"

        HasPicture = myString

        Return myString

    End Function

    Friend Overrides Function WriteProperties(writer As XmlWriter) As XmlWriter

        If writer IsNot Nothing Then
            writer.WriteStartElement("Picture")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If

        Return writer

    End Function

    ''' <summary>
    ''' The image read from XML becomes the baseline OriginalPictureImage.
    ''' </summary>
    Friend Overrides Sub ReadProperties(iterator As XPathNodeIterator)

        XmlUtilities.ReadProperties(iterator, Me)

        'finally done
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

    End Sub

    ''' <summary>
    ''' The Text attribute gets an RTF form built from the font and color passed in. IsActive must
    ''' parse as a Boolean, or the load throws.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

        Dim myString As String = String.Empty

        If iterator.Current.HasAttributes = True Then

            Dim myIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)

            myIterator.Current.MoveToFirstAttribute()
            Do While myIterator.Current.MoveToNextAttribute = True

                Select Case myIterator.Current.Name

                    Case "Text"
                        TextString1 = myIterator.Current.Value
                        TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)

                    Case "IsActive"
                        IsActive = Boolean.Parse(myIterator.Current.Value)

                End Select

            Loop

        End If

        ' Picture and Image child elements are handled alike; if both appear, the later one is
        ' kept.
        If iterator.Current.HasChildren = True Then
            Do While iterator.MoveNext() = True

                myString = iterator.Current.Name

                Select Case myString

                    Case "Picture"
                        PictureImage = ImageFromBase64String(iterator.Current.Value)

                    Case "Image"
                        PictureImage = ImageFromBase64String(iterator.Current.Value)

                End Select

            Loop
        End If

        'finally done
        If PictureImage IsNot Nothing Then OriginalPictureImage = GetClonedImage(PictureImage)

    End Sub

    Friend Overrides Sub OpenLegacyV1(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

    End Sub

    ''' <summary>
    ''' The copy's image references are replaced through GetClonedImage so that the clone doesn't
    ''' keep the source's image objects.
    ''' </summary>
    Friend Overrides Function Clone() As Object

        Dim myClone As ItemPicture = CType(Me.MemberwiseClone, ItemPicture)

        If PictureImage IsNot Nothing Then
            myClone.PictureImage = GetClonedImage(PictureImage)
        End If

        If OriginalPictureImage IsNot Nothing Then
            myClone.OriginalPictureImage = GetClonedImage(OriginalPictureImage)
        End If

        Return myClone

    End Function

    Private disposedValue As Boolean 'To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)

        ' Base Dispose runs in Finally, so it is reached even if this level throws.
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

End Class
