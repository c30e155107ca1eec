Imports System.Runtime.CompilerServices
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' A part of an item or of the settings that writes itself as one XML element and reads itself
''' back from an iterator whose Current is that element.
''' </summary>
Public Interface IWriteRead
    Function WriteXml(myWriter As XmlWriter) As XmlWriter
    Sub ReadXml(myIterator As XPathNodeIterator)
End Interface

''' <summary>
''' Writes and reads a TCollection of IWriteRead parts inside one container element.
''' </summary>
Public Module WriteReadCollections

    ''' <summary>
    ''' Writes the container element named name holding one element per entry, in list order. A
    ''' Nothing writer is returned as it is.
    ''' </summary>
    <Extension()>
    Public Function WriteXml(Of T As IWriteRead)(myCollection As TCollection(Of T), myWriter As XmlWriter, name As String) As XmlWriter
        If myWriter Is Nothing Then Return myWriter
        myWriter.WriteStartElement(name)
        For Each entry As T In myCollection
            myWriter = entry.WriteXml(myWriter)
        Next
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    ''' <summary>
    ''' Adds one new entry for every childName element of the name container under the iterator's
    ''' Current element. Entries already in the list stay; a missing container adds nothing.
    ''' </summary>
    <Extension()>
    Public Sub ReadXml(Of T As {IWriteRead, New})(myCollection As TCollection(Of T), myIterator As XPathNodeIterator, name As String, childName As String)
        If myIterator Is Nothing Then Exit Sub
        Dim children As XPathNodeIterator = GetChildElements(myIterator, name)
        If children Is Nothing Then Exit Sub
        While children.MoveNext
            If children.Current.LocalName = childName Then
                Dim entry As New T
                entry.ReadXml(children.Clone)
                myCollection.Add(entry)
            End If
        End While
    End Sub

    ''' <summary>
    ''' The element children of the name container under the iterator's Current element, or
    ''' Nothing when there is no such container.
    ''' </summary>
    Friend Function GetChildElements(myIterator As XPathNodeIterator, name As String) As XPathNodeIterator
        Dim container As XPathNodeIterator = GetChildElement(myIterator, name)
        If container Is Nothing Then Return Nothing
        Return container.Current.SelectChildren(XPathNodeType.Element)
    End Function

    ''' <summary>
    ''' An iterator whose Current is the first child element of the iterator's Current element
    ''' with the local name given, in whatever namespace, or Nothing when there is none.
    ''' </summary>
    Friend Function GetChildElement(myIterator As XPathNodeIterator, name As String) As XPathNodeIterator
        If myIterator Is Nothing Then Return Nothing
        Dim children As XPathNodeIterator = myIterator.Current.SelectChildren(XPathNodeType.Element)
        While children.MoveNext
            If children.Current.LocalName = name Then Return children
        End While
        Return Nothing
    End Function

End Module
