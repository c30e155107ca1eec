Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Settings for one table row, shown in a property grid and saved to XML as a "TableRow" element.
''' </summary>
<Serializable()>
Public Class TableDataRow
    Implements ICloneable, IWriteRead

    <Browsable(False)> Public Property Index As Integer

    <Browsable(True), Category("01Row"), DisplayName("Name"), Description("Sets the row name.")>
    Public Property Name As String = String.Empty

    ''' <summary>
    ''' Connects the cells of the row back to it.
    ''' </summary>
    <Browsable(False)> Public Property Identifier As String = String.Empty

    <Browsable(True), Category("01Row"), DisplayName("Title Row"), Description("Determines whether the row is a title row: one cell across the whole table.")>
    Public Property IsTitleRow As Boolean

    <Browsable(False)> Public Property Height As Integer = 30

    <Browsable(True), Category("01Row"), DisplayName("Text Alignment"), Description("Sets the alignment of text within the row cells.")>
    Public Property TextAlignment As Enumerations.TableAlignmentEnumeration = Enumerations.TableAlignmentEnumeration.Left

    <Browsable(True), Category("01Row"), DisplayName("Background Color"), Description("Specifies the background color for the row. Press the ellipsis button to display the color selection dialog.")>
    Public Property BackgroundColor As Color = Color.White

    ''' <summary>
    ''' Color is a structure and strings cannot be changed in place, so a shallow copy is
    ''' independent.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml
        myWriter.WriteStartElement("TableRow")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        Return myWriter
    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml
        If myIterator IsNot Nothing Then XmlUtilities.ReadProperties(myIterator, Me)
    End Sub
End Class
