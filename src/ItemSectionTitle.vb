' Models a section heading in a test design: rich title text plus its own border and padding
' settings. New starts from the application's default font, border and padding. Update copies the
' title, border and padding from the editor control, then writes those values back as the
' application defaults, so the next section title starts from them. The text operations act on the
' one title kept as TextString1 and TextRtf1. XML saving and loading handle border and padding as
' nested parts after the item's own properties.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.SpellingUtilities
Imports ZallaLor.RalleFen.StringUtilities
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.RichTextUtilities

<Serializable()> Public Class ItemSectionTitle
    Inherits TestDesignItem
#Region "   Public Properties"

    ''' <summary>
    ''' Set from the editor's IsActive flag in Update.
    ''' </summary>
    <Browsable(True)> Public Property UseLocalSettings As Boolean

    ''' <summary>
    ''' Replaced with Clone results in New and Clone, so the item never keeps the application's
    ''' default objects by reference.
    ''' </summary>
    Public Property Border As BorderProperties2 = New BorderProperties2

    Public Property Padding As PaddingProperties = New PaddingProperties

#End Region

#Region "   New Method"
    ''' <summary>
    ''' The font, border and padding are taken as Clone results rather than as the settings' own
    ''' objects.
    ''' </summary>
    Public Sub New()

        MyInternalName = "Section Title"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)

        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.SectionTitles.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.SectionTitles.Color

        KeepTogether = True
        HasKeepTogether = False
        HasText = True

        'defaults
        Border = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultSectionTitleProperties.Border.Clone, BorderProperties2)
        Padding = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultSectionTitleProperties.Padding.Clone, PaddingProperties)

    End Sub
#End Region

#Region "   Public Methods"

    ''' <summary>
    ''' If the control isn't a UItemSectionTitle, only the base update runs.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)

        MyBase.Update(objUTestItem)

        Dim objItem As UItemSectionTitle

        Try
            objItem = CType(objUTestItem, UItemSectionTitle)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        TextString1 = objItem.TextTitle.Text
        TextRtf1 = objItem.TextTitle.Rtf

        UseLocalSettings = objItem.MyProperties.IsActive

        ' Values are copied field by field into the existing Padding and Border objects, so the
        ' objects this item holds stay the same.
        Padding.PaddingBottom = objItem.MyProperties.STPadding.PaddingBottom
        Padding.PaddingLeft = objItem.MyProperties.STPadding.PaddingLeft
        Padding.PaddingRight = objItem.MyProperties.STPadding.PaddingRight
        Padding.PaddingTop = objItem.MyProperties.STPadding.PaddingTop

        Border.All = objItem.MyProperties.STBorderSides.MyBorderSides.All
        Border.Left = objItem.MyProperties.STBorderSides.MyBorderSides.Left
        Border.Right = objItem.MyProperties.STBorderSides.MyBorderSides.Right
        Border.Top = objItem.MyProperties.STBorderSides.MyBorderSides.Top
        Border.Bottom = objItem.MyProperties.STBorderSides.MyBorderSides.Bottom
        Border.LineWidth = objItem.MyProperties.STBorderSides.LineWidth
        Border.Color = objItem.MyProperties.STBorderSides.Color
        Border.Rounded = objItem.MyProperties.STBorderSides.Rounded

        'set defaults
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultSectionTitleProperties.Border = CType(Border.Clone, BorderProperties2)
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultSectionTitleProperties.Padding = CType(Padding.Clone, PaddingProperties)

    End Sub

    Friend Overrides Function GetAllTextStrings() As TCollection(Of String)

        Dim myList As New TCollection(Of String)

        myList.Add(TextString1)

        Return myList

    End Function

    ''' <summary>
    ''' The plain text is checked ordinally. Only when it contains the word are both the RTF and the
    ''' plain text rewritten.
    ''' </summary>
    Friend Overrides Sub ApplySpellingChangeAll(badWord As String, newWord As String)

        MyBase.ApplySpellingChangeAll(badWord, newWord)

        If TextString1.IndexOf(badWord, StringComparison.Ordinal) > -1 Then
            TextRtf1 = ApplyChangeAllToRtf(badWord, newWord, TextRtf1)
            TextString1 = TextString1.Replace(badWord, newWord)
        End If

    End Sub

    Friend Overrides Function PreSearch(searchValue As String, searchOptions As RichTextBoxFinds) As Boolean

        If StringUtilities.PreSearch(searchValue, searchOptions, TextString1) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Replaces in the RTF and takes the plain text from the result. The count returned covers the
    ''' title only.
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
    ''' A section title never carries a picture.
    ''' </summary>
    Friend Overrides Function ItemHasPicture() As String

        Return "No"

    End Function

    ''' <summary>
    ''' Border and Padding write their own XML inside the SectionTitle element, after the item's
    ''' properties, so they appear as its children.
    ''' </summary>
    Friend Overrides Function WriteProperties(myWriter As XmlWriter) As XmlWriter

        If myWriter IsNot Nothing Then
            myWriter.WriteStartElement("SectionTitle")
            myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
            myWriter = Border.WriteProperties(myWriter)
            myWriter = Padding.WriteProperties(myWriter)
            myWriter.WriteEndElement()
        End If

        Return myWriter

    End Function

    ''' <summary>
    ''' Border and Padding read from the same iterator as the item itself.
    ''' </summary>
    Friend Overrides Sub ReadProperties(myIterator As XPathNodeIterator)

        XmlUtilities.ReadProperties(myIterator, Me)

        Border.ReadProperties(myIterator)
        Padding.ReadProperties(myIterator)

    End Sub

    ''' <summary>
    ''' Only the Text and IsActive attributes are applied; StartNewPage is recognized but has no
    ''' effect here.
    ''' </summary>
    Friend Overrides Sub OpenLegacyV2(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

        Dim myName As String = String.Empty

        If iterator.Current.HasAttributes = True Then

            Dim myIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)

            myIterator.Current.MoveToFirstAttribute()
            Do While myIterator.Current.MoveToNextAttribute = True

                Select Case myIterator.Current.Name

                    Case "Text"
                        TextString1 = myIterator.Current.Value
                        TextRtf1 = LegacyTextToRtf(TextString1, textFont, textColor)

                    Case "StartNewPage"

                    Case "IsActive"
                        IsActive = Boolean.Parse(myIterator.Current.Value)

                End Select

            Loop

        End If

        If iterator.Current.HasChildren = True Then

            Do While iterator.MoveNext() = True
                myName = iterator.Current.Name

            Loop
        End If

    End Sub

    Friend Overrides Sub OpenLegacyV1(iterator As XPathNodeIterator, textFont As Font, textColor As Color)

    End Sub

    ''' <summary>
    ''' Border and Padding are replaced with their Clone results, since MemberwiseClone would leave
    ''' both items holding the same objects.
    ''' </summary>
    Friend Overrides Function Clone() As Object

        Dim myClone As ItemSectionTitle = CType(Me.MemberwiseClone, ItemSectionTitle)

        myClone.Border = CType(Border.Clone, BorderProperties2)
        myClone.Padding = CType(Padding.Clone, PaddingProperties)

        Return myClone

    End Function

#End Region

#Region "   IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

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
#End Region

End Class
