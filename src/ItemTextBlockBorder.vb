Imports System.Xml

''' <summary>
''' A text block inside a border. It keeps its text, border and padding the way a section title
''' does, but starts from the Text Blocks font and the text-block border defaults, is edited in
''' UItemTextBlockBorder and is saved as "TextBlockBorder".
''' </summary>
<Serializable()> Public Class ItemTextBlockBorder
    Inherits ItemSectionTitle

    Public Sub New()
        MyInternalName = "Text Block with Border"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.TextBlocks.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.TextBlocks.Color
        Border = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultTextBlockBorderProperties.Border.Clone, BorderProperties2)
        Padding = CType(RadFormWorkspace.AppSettings.MyDesignProperties.DefaultTextBlockBorderProperties.Padding.Clone, PaddingProperties)
    End Sub

    ''' <summary>
    ''' Like a section title, the values entered become the defaults for the next new text block
    ''' with border.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim objItem As UItemTextBlockBorder
        Try
            objItem = CType(objUTestItem, UItemTextBlockBorder)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub

        TextString1 = objItem.TextBlock.Text
        TextRtf1 = objItem.TextBlock.Rtf
        UseLocalSettings = objItem.MyProperties.IsActive

        Padding.PaddingBottom = objItem.MyProperties.TBPadding.PaddingBottom
        Padding.PaddingLeft = objItem.MyProperties.TBPadding.PaddingLeft
        Padding.PaddingRight = objItem.MyProperties.TBPadding.PaddingRight
        Padding.PaddingTop = objItem.MyProperties.TBPadding.PaddingTop

        Border.All = objItem.MyProperties.TBBorderSides.MyBorderSides.All
        Border.Left = objItem.MyProperties.TBBorderSides.MyBorderSides.Left
        Border.Right = objItem.MyProperties.TBBorderSides.MyBorderSides.Right
        Border.Top = objItem.MyProperties.TBBorderSides.MyBorderSides.Top
        Border.Bottom = objItem.MyProperties.TBBorderSides.MyBorderSides.Bottom
        Border.LineWidth = objItem.MyProperties.TBBorderSides.LineWidth
        Border.Color = objItem.MyProperties.TBBorderSides.Color
        Border.Rounded = objItem.MyProperties.TBBorderSides.Rounded

        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultTextBlockBorderProperties.Border = CType(Border.Clone, BorderProperties2)
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultTextBlockBorderProperties.Padding = CType(Padding.Clone, PaddingProperties)
    End Sub

    Friend Overrides Function WriteProperties(myWriter As XmlWriter) As XmlWriter
        If myWriter IsNot Nothing Then
            myWriter.WriteStartElement("TextBlockBorder")
            myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
            myWriter = Border.WriteProperties(myWriter)
            myWriter = Padding.WriteProperties(myWriter)
            myWriter.WriteEndElement()
        End If
        Return myWriter
    End Function

End Class
