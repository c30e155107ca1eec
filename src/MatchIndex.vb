Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' The answer of one left entry of a matching question: the number of the right entry it
''' matches, kept as text (for example "3").
''' </summary>
<Serializable()>
Public Class MatchIndex
    Implements ICloneable, IWriteRead

    Public Property Index As String = String.Empty

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        myWriter.WriteStartElement("MatchIndex")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        If myIterator IsNot Nothing Then XmlUtilities.ReadProperties(myIterator, Me)
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class

''' <summary>
''' The number shown for one right entry of a matching question, kept as text. A left entry
''' matches the right entry whose Value equals its MatchIndex.Index.
''' </summary>
<Serializable()>
Public Class MatchValue
    Implements ICloneable, IWriteRead

    Public Property Value As String = String.Empty

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        myWriter.WriteStartElement("MatchValue")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        If myIterator IsNot Nothing Then XmlUtilities.ReadProperties(myIterator, Me)
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class

''' <summary>
''' A left entry (the prompt) of a matching question; it is kept and saved as a ChoiceItem.
''' </summary>
<Serializable()>
Public Class LeftMatchItem
    Inherits ChoiceItem
End Class

''' <summary>
''' A right entry (an answer, possibly with an image) of a matching question; it is kept and
''' saved as a ChoiceItem.
''' </summary>
<Serializable()>
Public Class RightMatchItem
    Inherits ChoiceItem
End Class
