Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' One word or phrase taken out of a fill-in-the-blanks text: the plain and RTF text, its
''' direction and its word position in the question text.
''' </summary>
<Serializable()>
Public Class WordItem
    Implements ICloneable, IWriteRead

    Public Property WordText As String = String.Empty
    Public Property WordRtf As String = String.Empty
    Public Property WordRtl As Boolean
    Public Property WordPosition As Integer

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        myWriter.WriteStartElement("WordItem")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        If myIterator IsNot Nothing Then XmlUtilities.ReadProperties(myIterator, Me)
    End Sub

    ''' <summary>
    ''' Strings cannot be changed in place, so a shallow copy gives an independent word.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class

''' <summary>
''' The removed words of a fill-in-the-blanks question, in text order.
''' </summary>
<Serializable()>
Public Class WordItemCollection
    Inherits TCollection(Of WordItem)
End Class
