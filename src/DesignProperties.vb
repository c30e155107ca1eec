Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The design defaults kept in the application settings: picture alignments, divider, section
''' title and text-block border settings, and the header, footer and title group that new
''' documents and answer sheets start from. Editing an item or a title group stores its values
''' back here.
''' </summary>
Public Class DesignProperties
    Implements IDisposable

    Public Property DefaultControlProperties As New DesignControlProperties
    Public Property DefaultDividerLineProperties As New DividerLineProperties
    Public Property DefaultSectionTitleProperties As New SectionTitleProperties
    Public Property DefaultTextBlockBorderProperties As New TextBlockBorderProperties
    Public Property DefaultDocumentHeaderProperties As New HeaderProperties
    Public Property DefaultDocumentFooterProperties As New FooterProperties
    Public Property DefaultDocumentTitleGroupProperties As New TitleGroupProperties
    Public Property DefaultAnswerSheetHeaderProperties As New HeaderProperties
    Public Property DefaultAnswerSheetFooterProperties As New FooterProperties
    Public Property DefaultAnswerSheetTitleGroupProperties As New TitleGroupProperties

    ''' <summary>
    ''' Everything goes inside one DesignProperties element. The section title and text-block border
    ''' defaults each get an element of their own, because both write a Border2 and a Padding
    ''' element beside their values.
    ''' </summary>
    Public Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement("DesignProperties")
        writer = DefaultControlProperties.WriteProperties(writer)
        writer = DefaultDividerLineProperties.WriteProperties(writer)
        writer.WriteStartElement("DefaultSectionTitleProperties")
        writer = DefaultSectionTitleProperties.WriteProperties(writer)
        writer.WriteEndElement()
        writer.WriteStartElement("DefaultTextBlockBorderProperties")
        writer = DefaultTextBlockBorderProperties.WriteProperties(writer)
        writer.WriteEndElement()
        writer = DefaultDocumentHeaderProperties.WriteProperties(writer, "DocumentHeader")
        writer = DefaultDocumentFooterProperties.WriteProperties(writer, "DocumentFooter")
        writer = DefaultDocumentTitleGroupProperties.WriteProperties(writer, "DocumentTitleGroup")
        writer = DefaultAnswerSheetHeaderProperties.WriteProperties(writer, "AnswerSheetHeader")
        writer = DefaultAnswerSheetFooterProperties.WriteProperties(writer, "AnswerSheetFooter")
        writer = DefaultAnswerSheetTitleGroupProperties.WriteProperties(writer, "AnswerSheetTitleGroup")
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Reads the DesignProperties element under the iterator's current element; without one every
    ''' default stays as it is.
    ''' </summary>
    Public Sub ReadProperties(iterator As XPathNodeIterator)
        Dim design As XPathNodeIterator = WriteReadCollections.GetChildElement(iterator, "DesignProperties")
        If design Is Nothing Then Exit Sub
        DefaultControlProperties.ReadProperties(design)
        DefaultDividerLineProperties.ReadProperties(design)
        DefaultSectionTitleProperties.ReadProperties(WriteReadCollections.GetChildElement(design, "DefaultSectionTitleProperties"))
        DefaultTextBlockBorderProperties.ReadProperties(WriteReadCollections.GetChildElement(design, "DefaultTextBlockBorderProperties"))
        DefaultDocumentHeaderProperties.ReadProperties(design, "DocumentHeader")
        DefaultDocumentFooterProperties.ReadProperties(design, "DocumentFooter")
        DefaultDocumentTitleGroupProperties.ReadProperties(design, "DocumentTitleGroup")
        DefaultAnswerSheetHeaderProperties.ReadProperties(design, "AnswerSheetHeader")
        DefaultAnswerSheetFooterProperties.ReadProperties(design, "AnswerSheetFooter")
        DefaultAnswerSheetTitleGroupProperties.ReadProperties(design, "AnswerSheetTitleGroup")
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue AndAlso disposing Then
            DefaultDocumentHeaderProperties.Dispose()
            DefaultDocumentFooterProperties.Dispose()
            DefaultDocumentTitleGroupProperties.Dispose()
            DefaultAnswerSheetHeaderProperties.Dispose()
            DefaultAnswerSheetFooterProperties.Dispose()
            DefaultAnswerSheetTitleGroupProperties.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
