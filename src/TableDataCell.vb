Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' One table cell: its place (row and column, by index and by identifier), its text as plain
''' string and RTF, and how it is shown. Saved to XML as a "TableCell" element.
''' </summary>
<Serializable()>
Public Class TableDataCell
    Implements ICloneable, IWriteRead

    Public Property Index As Integer
    Public Property RowIndex As Integer
    Public Property ColumnIndex As Integer
    Public Property RowIdentifier As String = String.Empty
    Public Property ColumnIdentifier As String = String.Empty
    Public Property Text As String = String.Empty
    Public Property Rtf As String = String.Empty
    Public Property IsAnswer As Boolean
    ''' <summary>
    ''' Set on the single cell of a title row.
    ''' </summary>
    Public Property IsTitleRowCell As Boolean
    ''' <summary>
    ''' The number of an answer cell among the answer cells of its table, starting at 1.
    ''' </summary>
    Public Property AnswerNumber As Integer
    Public Property TextAlignment As Enumerations.TableAlignmentEnumeration = Enumerations.TableAlignmentEnumeration.Left
    Public Property BackgroundColor As Color = Color.White
    Public Property Height As Integer = 30

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        myWriter.WriteStartElement("TableCell")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        If myIterator IsNot Nothing Then XmlUtilities.ReadProperties(myIterator, Me)
    End Sub
End Class
