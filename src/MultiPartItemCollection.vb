Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The parts of a multi-part question, written inside one container element with a
''' MultiPartItem element for each part.
''' </summary>
<Serializable()>
Public Class MultiPartItemCollection
    Inherits TCollection(Of MultiPartItem)

    ''' <summary>
    ''' Writes a container element called name, with one MultiPartItem element per part in list
    ''' order; ReadProperties reads that shape back.
    ''' </summary>
    Friend Function WriteProperties(writer As XmlWriter, name As String) As XmlWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement(name)
        For Each part As MultiPartItem In Me
            ' Each part hands back the writer to carry on with, so the loop keeps the returned
            ' one.
            writer = part.WriteProperties(writer, "MultiPartItem")
        Next
        writer.WriteEndElement()
        Return writer
    End Function

    Friend Sub ReadProperties(iterator As XPathNodeIterator, name As String)
        If iterator Is Nothing Then Exit Sub
        Dim children As XPathNodeIterator = WriteReadCollections.GetChildElements(iterator, name)
        If children Is Nothing Then Exit Sub
        While children.MoveNext
            ' Children with any other name are skipped.
            If children.Current.LocalName = "MultiPartItem" Then
                Dim part As New MultiPartItem
                ' The clone gives the part its own cursor, so its reading cannot move the loop's
                ' iterator.
                part.ReadProperties(children.Clone)
                ' Parts are appended after any already in the list.
                Me.Add(part)
            End If
        End While
    End Sub

End Class
