Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The choices of a question, written inside one container element with a ChoiceItem element
''' for each entry.
''' </summary>
<Serializable()>
Public Class ChoiceItemCollection
    Inherits TCollection(Of ChoiceItem)

    ''' <summary>
    ''' The container name used when the caller gives none.
    ''' </summary>
    Protected Overridable ReadOnly Property ContainerName As String
        Get
            Return "Choices"
        End Get
    End Property

    Friend Function WriteProperties(writer As XmlWriter) As XmlWriter
        Return WriteProperties(writer, ContainerName)
    End Function

    Friend Function WriteProperties(writer As XmlWriter, name As String) As XmlWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement(name)
        For Each entry As ChoiceItem In Me
            writer = entry.WriteProperties(writer)
        Next
        writer.WriteEndElement()
        Return writer
    End Function

    Friend Sub ReadProperties(iterator As XPathNodeIterator)
        ReadProperties(iterator, ContainerName)
    End Sub

    ''' <summary>
    ''' Adds the entries saved under the name container; entries already in the list stay.
    ''' </summary>
    Friend Sub ReadProperties(iterator As XPathNodeIterator, name As String)
        If iterator Is Nothing Then Exit Sub
        Dim children As XPathNodeIterator = WriteReadCollections.GetChildElements(iterator, name)
        If children Is Nothing Then Exit Sub
        While children.MoveNext
            If children.Current.LocalName = "ChoiceItem" Then
                Dim entry As New ChoiceItem
                entry.ReadProperties(children.Clone)
                Me.Add(entry)
            End If
        End While
    End Sub

End Class

''' <summary>
''' The entries of a list, order or matching question: ChoiceItems saved under "ListItems".
''' </summary>
<Serializable()>
Public Class ListItemCollection
    Inherits ChoiceItemCollection

    Protected Overrides ReadOnly Property ContainerName As String
        Get
            Return "ListItems"
        End Get
    End Property
End Class

''' <summary>
''' The order text of each entry of an order question, saved under "OrderItems".
''' </summary>
<Serializable()>
Public Class OrderItemCollection
    Inherits ChoiceItemCollection

    Protected Overrides ReadOnly Property ContainerName As String
        Get
            Return "OrderItems"
        End Get
    End Property
End Class
